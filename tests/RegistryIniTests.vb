Imports Microsoft.Win32
Imports BPA.Types
Imports BPA.Types.ENUMS
Imports BPA.Utils

''' <summary>
''' Each test instance gets its own registry key under HKCU and its own temp INI path, both named by
''' a fresh GUID, so no test sees another's values. Dispose removes both when the test ends.
''' </summary>
Public Class RegistryIniTests
    Implements IDisposable

    ''' <summary>
    ''' The key path has no hive prefix. The Registry calls here use it relative to CurrentUser, and
    ''' RegRule adds "HKCU\" when it builds rules.
    ''' </summary>
    Private ReadOnly keypath As String = "Software\BPATests\" & Guid.NewGuid.ToString("N")
    Private ReadOnly inifile As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N") & ".ini")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Passing False for throwOnMissingSubKey lets Dispose run after tests that never created
        ' the key, such as the INI tests.
        Registry.CurrentUser.DeleteSubKeyTree(keypath, False)
        File.Delete(inifile)
    End Sub

    Private Function RegRule(ByVal type As BPARuleType, ByVal item As String, ByVal expected As String) As BPARule
        ' The value name serves as both the rule name and the item name, and the path uses the
        ' short HKCU hive spelling.
        Return NewRule(type, item, "HKCU\" & keypath, item, expected)
    End Function

    Private Function IniRule(ByVal section As String, ByVal key As String, ByVal expected As String) As BPARule
        ' The key doubles as the rule name and the item name. The section is set afterwards
        ' because NewRule takes no section argument.
        Dim rule As BPARule = NewRule(BPARuleType.INISetting, key, inifile, key, expected)
        rule.iniSection = section
        Return rule
    End Function

    <Fact>
    Public Sub RegistryRuleOfEachValueKindHolds()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(keypath)
            key.SetValue("Level", 1, RegistryValueKind.DWord)
            key.SetValue("Name", "demo", RegistryValueKind.String)
            key.SetValue("Dir", "%HOME%\bin", RegistryValueKind.ExpandString)
        End Using
        Dim named As BPARule = RegRule(BPARuleType.RegistryString, "Name", "demo")
        ' This rule uses the long HKEY_CURRENT_USER spelling, so both hive spellings are checked
        ' against the same key.
        named.Path = "HKEY_CURRENT_USER\" & keypath
        For Each rule As BPARule In {RegRule(BPARuleType.RegistryDword, "Level", "1"), named, RegRule(BPARuleType.RegistryExpandableString, "Dir", "%HOME%\bin")}
            ' Passing extendeddetails as the message makes a failed assert show why the check
            ' rejected the rule.
            Assert.True(Reg.GetRegvalue(rule), rule.extendeddetails)
        Next
    End Sub

    <Fact>
    Public Sub RegistryRuleFailsWithTheValueFoundOrWhatIsMissing()
        ' Level is stored as 0 while the rule expects "1", so the check must report the value it
        ' found as the text "0".
        Registry.CurrentUser.CreateSubKey(keypath).SetValue("Level", 0, RegistryValueKind.DWord)
        Dim differs As BPARule = RegRule(BPARuleType.RegistryDword, "Level", "1")
        Assert.False(Reg.GetRegvalue(differs))
        Assert.Equal("0", differs.ActualValue)
        Assert.Equal("The registry value is not the expected value", differs.extendeddetails)
        Assert.True(differs.canbefixed)
        ' The key exists but has no Name value, which gives the value-not-found case. Appending
        ' \Missing below makes the key itself absent.
        Dim novalue As BPARule = RegRule(BPARuleType.RegistryString, "Name", "demo")
        Assert.False(Reg.GetRegvalue(novalue))
        Assert.Equal("The registry value was not found", novalue.extendeddetails)
        Dim nokey As BPARule = RegRule(BPARuleType.RegistryString, "Name", "demo")
        nokey.Path &= "\Missing"
        Assert.False(Reg.GetRegvalue(nokey))
        Assert.Equal("The registry key was not found", nokey.extendeddetails)
        ' A missing key is still expected to leave the rule fixable.
        Assert.True(nokey.canbefixed)
    End Sub

    <Fact>
    Public Sub RegistryFixWritesTheValueKindOfItsTypeAndTheCheckThenPasses()
        ' No key is created beforehand, so the first SetRegValue call must create the key as well
        ' as the value.
        Dim rules As BPARule() = {RegRule(BPARuleType.RegistryDword, "Level", "1"), RegRule(BPARuleType.RegistryString, "Name", "demo"), RegRule(BPARuleType.RegistryExpandableString, "Dir", "%HOME%\bin")}
        Dim kinds As RegistryValueKind() = {RegistryValueKind.DWord, RegistryValueKind.String, RegistryValueKind.ExpandString}
        For i As Integer = 0 To 2
            Assert.True(Reg.SetRegValue(rules(i)), rules(i).extendeddetails)
            ' The fix must pick the value kind from the rule type (RegistryDword gives DWord, and
            ' so on) rather than write every value as a string.
            Assert.Equal(kinds(i), Registry.CurrentUser.OpenSubKey(keypath).GetValueKind(rules(i).ItemName))
            Assert.True(Reg.GetRegvalue(rules(i)), rules(i).extendeddetails)
        Next
    End Sub

    <Fact>
    Public Sub RegistryPathWithoutAHiveCanNotBeCheckedOrFixed()
        ' The bare key path starts with "Software" and has no hive. The check and the fix must
        ' both fail, and the rule must be marked not fixable.
        Dim rule As BPARule = NewRule(BPARuleType.RegistryString, "No hive", keypath, "Name", "demo")
        Assert.False(Reg.GetRegvalue(rule))
        Assert.False(rule.canbefixed)
        Assert.Contains("Unknown registry hive", rule.extendeddetails)
        Assert.False(Reg.SetRegValue(rule))
    End Sub

    <Fact>
    Public Sub IniRuleMatchesSectionAndKeyWithoutRegardToCase()
        ' The file uses LF line endings and spaces around one '='. The lookups below name the
        ' section and key in a different case than the file does.
        File.WriteAllText(inifile, "[General]" & vbLf & "Mode = Off" & vbLf & "[Other]" & vbLf & "mode=Keep" & vbLf)
        Assert.True(INI.GetINIValue(IniRule("general", "MODE", "Off")))
        ' Both sections hold a mode key, so finding "Keep" shows the lookup stays inside the named
        ' section.
        Assert.True(INI.GetINIValue(IniRule("OTHER", "Mode", "Keep")))
    End Sub

    <Fact>
    Public Sub IniRuleFailsWithTheValueFoundOrWhatIsMissing()
        ' The INI file has not been written yet, which gives the missing-file case; it is still
        ' expected to be fixable.
        Dim nofile As BPARule = IniRule("General", "Mode", "On")
        Assert.False(INI.GetINIValue(nofile))
        Assert.Equal("The INI file was not found", nofile.extendeddetails)
        Assert.True(nofile.canbefixed)
        File.WriteAllText(inifile, "[General]" & vbLf & "Mode=Off" & vbLf)
        Dim differs As BPARule = IniRule("General", "Mode", "On")
        Assert.False(INI.GetINIValue(differs))
        Assert.Equal("Off", differs.ActualValue)
        Assert.Equal("The INI value is not the expected value", differs.extendeddetails)
        Dim nokey As BPARule = IniRule("General", "Level", "1")
        Assert.False(INI.GetINIValue(nokey))
        Assert.Equal("The INI key was not found", nokey.extendeddetails)
        ' Section Other is absent from this file, so the section check fails before any key is
        ' looked up.
        Dim nosection As BPARule = IniRule("Other", "Mode", "On")
        Assert.False(INI.GetINIValue(nosection))
        Assert.Equal("The INI section was not found", nosection.extendeddetails)
    End Sub

    <Fact>
    Public Sub IniFixSetsTheKeyAndKeepsEveryOtherLine()
        ' The comment line, the blank line and the spaced "Mode = Off" are there to show that the
        ' rewrite keeps every untouched line.
        File.WriteAllText(inifile, "; settings" & vbLf & "[General]" & vbLf & "Mode = Off" & vbLf & "Level=2" & vbLf & vbLf & "[Other]" & vbLf & "Mode=Keep" & vbLf)
        ' The three rules cover an existing key in a section named in another case, a new key in
        ' an existing section, and a new section.
        For Each rule As BPARule In {IniRule("general", "Mode", "On"), IniRule("General", "New", "1"), IniRule("Added", "Key", "v")}
            Assert.True(INI.SetINIvalue(rule), rule.extendeddetails)
            Assert.True(INI.GetINIValue(rule), rule.extendeddetails)
        Next
        ' The edited line is rewritten without spaces. New=1 goes after Level=2 and before the
        ' blank line that ends General. The new section is appended at the end of the file.
        Assert.Equal({"; settings", "[General]", "Mode=On", "Level=2", "New=1", "", "[Other]", "Mode=Keep", "[Added]", "Key=v"}, File.ReadAllLines(inifile))
    End Sub

    <Fact>
    Public Sub IniFixCreatesAMissingFile()
        ' No file exists yet, so the fix must create it with the section header followed by the
        ' key.
        Assert.True(INI.SetINIvalue(IniRule("General", "Mode", "On")))
        Assert.Equal({"[General]", "Mode=On"}, File.ReadAllLines(inifile))
    End Sub
End Class
