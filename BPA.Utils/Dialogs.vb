Public Module Dialogs
    ''' <summary>
    ''' Shows text in a message box titled title. level chooses the icon: 1 a warning, 2 an error,
    ''' any other an information icon. yesno asks Yes or No instead of OK, and defaultbutton is the
    ''' button that Enter presses; the callers' False and Nothing give a plain OK box.
    ''' </summary>
    Public Function RaiseMsgBox(ByVal title As String, ByVal text As String, ByVal level As Integer, ByVal yesno As Boolean, ByVal defaultbutton As MessageBoxDefaultButton) As DialogResult
        Dim icon As MessageBoxIcon = MessageBoxIcon.Information
        Select Case level
            Case 1
                icon = MessageBoxIcon.Warning
            Case 2
                icon = MessageBoxIcon.Error
        End Select
        Return MessageBox.Show(text, title, If(yesno, MessageBoxButtons.YesNo, MessageBoxButtons.OK), icon, defaultbutton)
    End Function
End Module
