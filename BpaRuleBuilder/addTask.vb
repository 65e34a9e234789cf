' Form for creating or editing a scheduled-task rule. The caller sets isEdit and PassBackBPA
' before showing it. On load, the fields are filled from that rule, or a fresh GUID is made for a
' new rule. Saving builds a rule into PassBackBPA and sets hassaved, so the caller can tell a save
' from a cancel.
Imports BPA.Types

Public Class addTask
    Public isEdit As Boolean = False
    Public currentUUID As String
    Public hassaved As Boolean = False
    Public PassBackBPA As BPA.Types.BPARule

    ''' <summary>
    ''' Name, value name and path must be non-empty; the description may be blank.
    ''' </summary>
    Private Function validatesave() As Boolean
        If teName.Text.Length <= 0 Then
            Return False
        End If

        If teValueName.Text.Length <= 0 Then
            Return False
        End If
        If tePath.Text.Length <= 0 Then
            Return False
        End If
        Return True
    End Function

    Private Sub addTask_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If isEdit Then
            ' The edited rule's UUID is reused, so the rebuilt rule keeps the same identity.
            currentUUID = PassBackBPA.UUID
            teName.Text = PassBackBPA.Name
            tePath.Text = PassBackBPA.Path
            TeDescription.Text = PassBackBPA.Description
            cbEnabled.Checked = PassBackBPA.ScheduledTaskState
            teValueName.Text = PassBackBPA.ItemName

        Else
            currentUUID = Guid.NewGuid.ToString
        End If
    End Sub

    Private Sub sbCancel_Click(sender As Object, e As EventArgs) Handles sbCancel.Click
        Me.Close()
    End Sub

    Private Sub sbSave_Click(sender As Object, e As EventArgs) Handles sbSave.Click
        ' If validation fails, the form stays open and shows no message.
        If Not validatesave() Then Exit Sub
        Dim myBPA = New BPA.Types.BPARule
        myBPA.type = BPA.Types.ENUMS.BPARuleType.ScheduledTask
        myBPA.ItemName = teValueName.Text
        myBPA.Description = TeDescription.Text
        myBPA.ScheduledTaskState = cbEnabled.Checked
        myBPA.Name = teName.Text
        myBPA.Path = tePath.Text
        myBPA.UUID = currentUUID
        ' PassBackBPA gets a new object rather than having the rule passed in changed in place.
        Me.PassBackBPA = myBPA
        Me.hassaved = True
        Me.Close()
    End Sub
End Class
