''' <summary>
''' Turns a BPARule into display text: RuleTypeToString gives a label for the rule's type, and
''' RuleTypeOutputToString shows the expected value in the form that type uses.
''' </summary>
Public Class Translations
    ''' <summary>
    ''' Services show the desired run state's enum name, and scheduled tasks show "Enabled" or
    ''' "Disabled". Every other type falls back to ExpectedValue.ToString.
    ''' </summary>
    Public Shared Function RuleTypeOutputToString(ByVal bparule As BPA.Types.BPARule) As String
        Select Case bparule.type
            Case BPA.Types.ENUMS.BPARuleType.Service
                Return bparule.ServiceStatus.ToString
            Case BPA.Types.ENUMS.BPARuleType.ScheduledTask
                If bparule.ScheduledTaskState = True Then
                    Return "Enabled"
                Else
                    Return "Disabled"
                End If
            Case Else
                Return bparule.ExpectedValue.ToString
        End Select
    End Function
    ''' <summary>
    ''' Each listed BPARuleType gets a fixed label; any value not listed returns "Unknown".
    ''' </summary>
    Public Shared Function RuleTypeToString(ByVal bparule As BPA.Types.BPARule) As String
        Select Case bparule.type
            Case BPA.Types.ENUMS.BPARuleType.File
                Return "File"
            Case BPA.Types.ENUMS.BPARuleType.INISetting
                Return "INI Setting"
            Case BPA.Types.ENUMS.BPARuleType.RegistryDword
                Return "Registry DWORD"
            Case BPA.Types.ENUMS.BPARuleType.RegistryExpandableString
                Return "Registry Expand String"
            Case BPA.Types.ENUMS.BPARuleType.RegistryString
                Return "Registry String"
            Case BPA.Types.ENUMS.BPARuleType.ScheduledTask
                Return "Scheduled Task"
            Case BPA.Types.ENUMS.BPARuleType.Service
                Return "Service"
            Case Else
                Return "Unknown"
        End Select
    End Function
End Class
