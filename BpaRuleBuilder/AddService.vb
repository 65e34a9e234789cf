' A dialog that creates or edits a service-type BPA rule. The caller sets isEdit and PassBackBPA
' before showing it. On load, an existing rule fills the text boxes and both combo boxes; a new
' rule gets a fresh GUID instead. Save validates the inputs, builds a new BPARule from the
' controls, stores it in PassBackBPA, sets hassaved and closes, so the caller reads those two
' fields afterwards.
Imports BPA.Types
Public Class AddService
    Public currentUUID As String
    Public hassaved As Boolean = False
    Public PassBackBPA As BPARule
    Public isEdit As Boolean = False
    ''' <summary>
    ''' Requires a name, a value name and a selection in both combo boxes; the description may be
    ''' empty.
    ''' </summary>
    Private Function ValidateSave() As Boolean
        If teName.Text.Length <= 0 Then Return False
        If (teValueName.Text.Length <= 0) Then Return False
        If CBEStartup.SelectedIndex < 0 Then Return False
        If CBEStatus.SelectedIndex < 0 Then Return False
        Return True
    End Function

    Private Sub AddService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If isEdit Then
            If PassBackBPA IsNot Nothing Then
                teName.Text = PassBackBPA.Name
                TeDescription.Text = PassBackBPA.Description
                teValueName.Text = PassBackBPA.ItemName
                currentUUID = PassBackBPA.UUID
                ' This index order must match the mapping in sbSave_Click: 0 Auto, 1 AutoDelay, 2
                ' Manual, 3 Disabled. An unrecognised mode leaves nothing selected, so validation
                ' blocks saving until one is chosen.
                Select Case PassBackBPA.ServiceStartMode
                    Case ENUMS.ServiceStartup.Auto
                        CBEStartup.SelectedIndex = 0
                    Case ENUMS.ServiceStartup.AutoDelay
                        CBEStartup.SelectedIndex = 1
                    Case ENUMS.ServiceStartup.Manual
                        CBEStartup.SelectedIndex = 2
                    Case ENUMS.ServiceStartup.Disabled
                        CBEStartup.SelectedIndex = 3
                    Case Else
                        CBEStartup.SelectedIndex = -1
                End Select

                ' Index 0 is running and 1 is stopped; any other status clears the selection.
                Select Case PassBackBPA.ServiceStatus
                    Case ENUMS.ServiceStatus.running
                        CBEStatus.SelectedIndex = 0
                    Case ENUMS.ServiceStatus.stopped
                        CBEStatus.SelectedIndex = 1
                    Case Else
                        CBEStatus.SelectedIndex = -1
                End Select
            End If
        Else
            ' When editing, the rule's existing UUID is kept instead, so the saved rule carries
            ' the same identifier.
            currentUUID = Guid.NewGuid.ToString
        End If

    End Sub

    Private Sub sbCancel_Click(sender As Object, e As EventArgs) Handles sbCancel.Click
        Me.Close()
    End Sub

    Private Sub sbSave_Click(sender As Object, e As EventArgs) Handles sbSave.Click
        If ValidateSave() Then
            ' A new object is built rather than changing PassBackBPA, so any property these
            ' controls do not hold is not carried over from an edited rule.
            Dim bparule As New BPARule
            bparule.Description = TeDescription.Text
            bparule.Name = teName.Text
            bparule.ItemName = teValueName.Text
            bparule.type = ENUMS.BPARuleType.Service
            Select Case CBEStartup.SelectedIndex
                Case 0
                    bparule.ServiceStartMode = ENUMS.ServiceStartup.Auto
                Case 1
                    bparule.ServiceStartMode = ENUMS.ServiceStartup.AutoDelay
                Case 2
                    bparule.ServiceStartMode = ENUMS.ServiceStartup.Manual
                Case 3
                    bparule.ServiceStartMode = ENUMS.ServiceStartup.Disabled
            End Select
            Select Case CBEStatus.SelectedIndex
                Case 0
                    bparule.ServiceStatus = ENUMS.ServiceStatus.running
                Case 1
                    bparule.ServiceStatus = ENUMS.ServiceStatus.stopped
            End Select

            bparule.UUID = currentUUID

            ' After Cancel or closing the window, hassaved stays False and PassBackBPA keeps
            ' whatever the caller passed in.
            Me.PassBackBPA = bparule
            hassaved = True
            Me.Close()
        End If
    End Sub
End Class
