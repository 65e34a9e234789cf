' A dialog for creating or editing a registry-value rule. On load, when isEdit is set, the fields
' are filled from the caller's PassBackBPA and its UUID is kept; otherwise a new GUID is made.
' Save validates the fields, builds a fresh BPARule, puts it in PassBackBPA, sets hassaved and
' closes. Callers set isEdit and PassBackBPA before showing the form and read hassaved and
' PassBackBPA afterwards.
Imports BPA.Types
Imports BPA.Utils

Public Class AddRegistry
    Public currentUUID As String
    Public hassaved As Boolean = False
    Public PassBackBPA As BPARule
    Public isEdit As Boolean = False
    ''' <summary>
    ''' Returns False at the first failing check without showing any message to the user.
    ''' </summary>
    Private Function ValidateSave() As Boolean

        Dim errormsg As String = ""
        If Not Validators.ValidateRegistryPath(tePath.Text, errormsg) Then
            Return False
        End If

        If teName.Text.Length <= 0 Then
            Return False
        End If

        If teValueName.Text.Length <= 0 Then
            Return False
        End If

        If teExpectedValue.Text.Length <= 0 Then
            Return False
        End If

        ' SelectedIndex is -1 when no type has been chosen.
        If cbType.SelectedIndex < 0 Then
            Return False
        End If


        Return True
    End Function

    Private Sub sbSave_Click(sender As Object, e As EventArgs) Handles sbSave.Click

        If ValidateSave() Then

            Dim bpa As New BPARule

            ' Indices 0 to 2 follow the combo's item order; the load handler maps types back to
            ' the same indices, so the two must stay in step.
            Select Case cbType.SelectedIndex

                Case 0
                    bpa.type = ENUMS.BPARuleType.RegistryString
                Case 1
                    bpa.type = ENUMS.BPARuleType.RegistryExpandableString
                Case 2
                    bpa.type = ENUMS.BPARuleType.RegistryDword

            End Select

            bpa.ItemName = teValueName.Text
            bpa.Description = TeDescription.Text
            bpa.Name = teName.Text
            bpa.ExpectedValue = teExpectedValue.Text
            bpa.Path = tePath.Text
            ' Reusing currentUUID keeps an edited rule's identity; a new rule gets the GUID made
            ' at load.
            bpa.UUID = currentUUID
            PassBackBPA = bpa
            hassaved = True


            Me.Close()
        End If


    End Sub

    Private Sub AddRegistry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PassBackBPA must already be set when isEdit is True, or these reads fail.
        If isEdit Then
            currentUUID = PassBackBPA.UUID
            teName.Text = PassBackBPA.Name
            tePath.Text = PassBackBPA.Path
            TeDescription.Text = PassBackBPA.Description
            teValueName.Text = PassBackBPA.ItemName
            teExpectedValue.Text = PassBackBPA.ExpectedValue
            Select Case PassBackBPA.type

                Case ENUMS.BPARuleType.RegistryString
                    cbType.SelectedIndex = 0
                Case ENUMS.BPARuleType.RegistryExpandableString
                    cbType.SelectedIndex = 1
                Case ENUMS.BPARuleType.RegistryDword
                    cbType.SelectedIndex = 2

            End Select


        Else

            currentUUID = Guid.NewGuid.ToString
        End If


    End Sub

    ''' <summary>
    ''' Closing here leaves hassaved False, so the caller knows nothing was saved.
    ''' </summary>
    Private Sub sbCancel_Click(sender As Object, e As EventArgs) Handles sbCancel.Click
        Me.Close()
    End Sub
End Class
