Imports System.Collections.Generic

Public Class Validators

    Public Shared Function ValidateRegistryPath(ByVal Path As String, ByRef errormsg As String) As Boolean
        Dim lstPre As New List(Of String)
        lstPre.Add("hkcu")
        lstPre.Add("hklm")
        lstPre.Add("hkcr")
        lstPre.Add("hku")
        lstPre.Add("hkey_current_user")
        lstPre.Add("hkey_local_machine")
        lstPre.Add("hkey_classes_root")
        lstPre.Add("hkey_users")
        ' An empty path returns False.
        If Path.Length > 0 Then
            ' Only the first segment is tested, case-insensitively, and it must be a whole hive
            ' name; the rest is not examined.
            For Each prefix As String In lstPre
                If Path.ToLower().Split("\"c)(0) = prefix Then
                    Return True
                End If
            Next
            Return False
        Else
            Return False
        End If
    End Function

End Class
