Imports Microsoft.Win32
Imports BPA.Types

''' <summary>
''' Registry rules: Path is a key path that starts with its hive (HKLM, HKCU, HKCR, HKU or the
''' HKEY_ names), ItemName the value name, and ExpectedValue is compared with the value as strings.
''' </summary>
Public Module Reg
    Function GetRegvalue(ByRef bparule As BPARule) As Boolean
        ' A missing key or value can be written by the fix; a path that can't be opened can't.
        bparule.canbefixed = True
        Try
            Dim subkeypath As String = ""
            Using key As RegistryKey = OpenHive(bparule.Path, subkeypath).OpenSubKey(subkeypath)
                If key Is Nothing Then
                    bparule.extendeddetails = "The registry key was not found"
                    Return False
                End If
                ' An expandable string is read as stored, as the fix writes it.
                Dim value As Object = key.GetValue(bparule.ItemName, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
                If value Is Nothing Then
                    bparule.extendeddetails = "The registry value was not found"
                    Return False
                End If
                bparule.ActualValue = value.ToString
                If bparule.ActualValue <> bparule.ExpectedValue Then
                    bparule.extendeddetails = "The registry value is not the expected value"
                    Return False
                End If
            End Using
            Return True
        Catch ex As Exception
            bparule.extendeddetails = "An error Occurred while reading the registry: " + ex.Message
            bparule.canbefixed = False
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes ExpectedValue with the kind of the rule type, creating the key when it is missing.
    ''' </summary>
    Function SetRegValue(ByRef bparule As BPARule) As Boolean
        Try
            Dim subkeypath As String = ""
            Using key As RegistryKey = OpenHive(bparule.Path, subkeypath).CreateSubKey(subkeypath)
                Select Case bparule.type
                    Case ENUMS.BPARuleType.RegistryDword
                        key.SetValue(bparule.ItemName, CInt(bparule.ExpectedValue), RegistryValueKind.DWord)
                    Case ENUMS.BPARuleType.RegistryExpandableString
                        key.SetValue(bparule.ItemName, bparule.ExpectedValue, RegistryValueKind.ExpandString)
                    Case Else
                        key.SetValue(bparule.ItemName, bparule.ExpectedValue, RegistryValueKind.String)
                End Select
            End Using
            Return True
        Catch ex As Exception
            bparule.extendeddetails = "An error Occurred while writing the registry: " + ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the hive that starts path in its 64-bit view, as ServiceChecks does, and gives the rest
    ''' of the path in subkeypath.
    ''' </summary>
    Private Function OpenHive(ByVal path As String, ByRef subkeypath As String) As RegistryKey
        Dim parts() As String = path.Split(New Char() {"\"c}, 2)
        Dim hive As RegistryHive
        Select Case parts(0).ToUpper
            Case "HKLM", "HKEY_LOCAL_MACHINE"
                hive = RegistryHive.LocalMachine
            Case "HKCU", "HKEY_CURRENT_USER"
                hive = RegistryHive.CurrentUser
            Case "HKCR", "HKEY_CLASSES_ROOT"
                hive = RegistryHive.ClassesRoot
            Case "HKU", "HKEY_USERS"
                hive = RegistryHive.Users
            Case Else
                Throw New ArgumentException("Unknown registry hive: " & parts(0))
        End Select
        subkeypath = If(parts.Length > 1, parts(1), "")
        Return RegistryKey.OpenBaseKey(hive, RegistryView.Registry64)
    End Function
End Module
