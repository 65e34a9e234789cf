Imports BPA.Types

''' <summary>
''' Caller sets isEdit and PassBackBPA before showing, then reads hassaved and PassBackBPA after the
''' dialog closes.
''' </summary>
Public Class AddINI

    ''' <summary>
    ''' when true we will use a PassBackBPA item to edit
    ''' </summary>
    ''' <remarks></remarks>
    Public isEdit As Boolean = False

    Public currentUUID As String

    ''' <summary>
    ''' when the method is closed if this is true it means we need to add the item to the collection
    '''in the calling form, this value will have the BPARule to add since we have created it.
    ''' </summary>
    ''' <remarks></remarks>
    Public hassaved As Boolean = False
    Public PassBackBPA As BPARule

    ''' <summary>
    ''' Path and description may be empty; the other four fields are required.
    ''' </summary>
    Private Function validatesave() As Boolean
        If teName.Text.Length <= 0 Then Return False
        If teValueName.Text.Length <= 0 Then Return False
        If teINISection.Text.Length <= 0 Then Return False
        If teExpectedValue.Text.Length <= 0 Then Return False
        Return True
    End Function


    Private Sub AddINI_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        If isEdit Then
            ' Editing keeps the existing identifier, so PassBackBPA must be set whenever isEdit is
            ' true.
            currentUUID = PassBackBPA.UUID
            teName.Text = PassBackBPA.Name
            tePath.Text = PassBackBPA.Path
            TeDescription.Text = PassBackBPA.Description
            teINISection.Text = PassBackBPA.iniSection
            teValueName.Text = PassBackBPA.ItemName
            teExpectedValue.Text = PassBackBPA.ExpectedValue
        Else
            currentUUID = Guid.NewGuid.ToString
        End If

    End Sub

    Private Sub sbCancel_Click(sender As System.Object, e As System.EventArgs) Handles sbCancel.Click
        Me.Close()
    End Sub

    Private Sub sbSave_Click(sender As System.Object, e As System.EventArgs) Handles sbSave.Click
        ' A failed check leaves the dialog open with no message.
        If validatesave() Then
            Dim newBpa As New BPARule
            newBpa.type = ENUMS.BPARuleType.INISetting
            newBpa.ItemName = Me.teValueName.Text
            newBpa.Description = Me.TeDescription.Text
            newBpa.iniSection = Me.teINISection.Text
            newBpa.Name = Me.teName.Text
            newBpa.ExpectedValue = teExpectedValue.Text
            newBpa.Path = Me.tePath.Text
            'new uuid for a new rule, old one for an edit
            newBpa.UUID = currentUUID
            ' The passed-in rule is replaced, not changed, so cancelling leaves it as it was.
            PassBackBPA = newBpa
            hassaved = True
            Me.Close()
        End If

    End Sub
End Class
