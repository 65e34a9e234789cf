Imports BPA.Types
Imports BPA.Types.ENUMS
Imports BPA.Utils

Public Class TranslationsValidatorsTests
    <Fact>
    Public Sub TranslationsNameEveryRuleTypeAndWhatItExpects()
        ' Enum.GetValues returns the members sorted by underlying value, so this list follows that
        ' order; adding or renumbering a BPARuleType member changes it.
        Assert.Equal({"Registry DWORD", "Registry String", "Registry Expand String", "File", "Service", "INI Setting", "Scheduled Task"},
                     [Enum].GetValues(GetType(BPARuleType)).Cast(Of BPARuleType).Select(Function(type) Translations.RuleTypeToString(New BPARule With {.type = type})))
        ' The output text depends on the type: a service gives its status name, a task gives
        ' Enabled or Disabled (an unset state is False, hence Disabled), and an INI rule gives its
        ' expected value.
        Assert.Equal("stopped", Translations.RuleTypeOutputToString(New BPARule With {.type = BPARuleType.Service, .ServiceStatus = ServiceStatus.stopped}))
        Assert.Equal("Enabled", Translations.RuleTypeOutputToString(New BPARule With {.type = BPARuleType.ScheduledTask, .ScheduledTaskState = True}))
        Assert.Equal("Disabled", Translations.RuleTypeOutputToString(New BPARule With {.type = BPARuleType.ScheduledTask}))
        Assert.Equal("On", Translations.RuleTypeOutputToString(New BPARule With {.type = BPARuleType.INISetting, .ExpectedValue = "On"}))
    End Sub

    <Fact>
    Public Sub ValidatorsAcceptOnlyRegistryPathsThatStartWithAHive()
        ' Both the short and the long hive names are accepted, and "hkcu" shows the hive match
        ' ignores case.
        For Each path As String In {"HKLM\Software", "hkcu\Software", "HKCR\.txt", "HKU\.DEFAULT", "HKEY_LOCAL_MACHINE\SYSTEM", "HKEY_CURRENT_USER\x", "HKEY_CLASSES_ROOT\x", "HKEY_USERS\x"}
            Assert.True(Validators.ValidateRegistryPath(path, Nothing), path)
        Next
        ' A path without a hive, an empty string and a file-system path must all be rejected.
        For Each path As String In {"Software\Demo", "", "C:\Windows"}
            Assert.False(Validators.ValidateRegistryPath(path, Nothing), path)
        Next
    End Sub
End Class
