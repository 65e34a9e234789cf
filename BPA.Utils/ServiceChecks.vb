' Checks and corrects a Windows service's run state and startup mode against the desired values in
' a BPARule, reporting results by changing the rule. GetServiceStatus and SetServiceStatus both
' open the service through OpenService, which yields Nothing for a missing service. Both then read
' the startup mode back from the service's registry key through GetServiceStartMode.
' SetServiceStatus writes the startup mode with SetServiceAutoStartMode before starting or
' stopping the service. The four Boolean functions catch every exception and report failure by
' returning False with a message, in extendeddetails or in GetServiceStartMode's ByRef string.
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports BPA.Types
Imports BPA.Types.ENUMS

Public Module ServiceChecks
    ''' <summary>
    ''' Returns True only when the service exists, is in the required run state (when ServiceStatus
    ''' is running or stopped), and its registry start mode equals ServiceStartMode. The run state
    ''' is tested first, so a service that is both stopped and mis-configured reports only the
    ''' run-state failure. On a mismatch ActualValue receives the observed enum name, e.g. "Stopped"
    ''' or "Manual".
    ''' </summary>
    Function GetServiceStatus(ByRef bparule As BPARule) As Boolean
        ' Assumed fixable; only the not-installed path clears it, so a registry read failure or
        ' other exception still leaves the rule marked fixable.
        bparule.canbefixed = True
        Dim service As ServiceController = Nothing
        Try
            service = OpenService(bparule.ItemName)

            ' Test if service doesn't even exist or was otherwise not accessible.
            If service Is Nothing Then
                bparule.extendeddetails = "Service is not installed"
                bparule.canbefixed = False
                Return False
            End If

            ' Is the service in the desired status?
            Select Case bparule.ServiceStatus

                Case BPA.Types.ENUMS.ServiceStatus.running
                    If service.Status <> ServiceControllerStatus.Running Then
                        bparule.extendeddetails = "Service is not running"
                        bparule.ActualValue = service.Status.ToString
                        Return False
                    End If
                Case BPA.Types.ENUMS.ServiceStatus.stopped
                    If service.Status <> ServiceControllerStatus.Stopped Then
                        bparule.extendeddetails = "Service is not stopped"
                        bparule.ActualValue = service.Status.ToString
                        Return False
                    End If
                ' Any other desired status skips the run-state test, and only the startup mode is
                ' compared below.
                Case Else
                    Exit Select
            End Select

            ' Get the startup status and test if it's in the desired state.
            Dim extendeddetails As String = ""
            Dim result As ServiceStartup
            ' Thrown rather than returned so the Catch builds the message, e.g. "An error Occurred
            ' while evaluating the service: Could not query service startup: Failed to get service
            ' start mode: ...".
            If Not GetServiceStartMode(bparule, result, extendeddetails) Then
                Throw New Exception("Could not query service startup: " + extendeddetails)
            End If

            ' Branches on the observed mode, so each message names what the service is actually
            ' set to. For example, desired Manual with registry Start 2 and no delay gives
            ' ActualValue "Auto" and "Service is set to auto start".
            Select Case result
                Case BPA.Types.ENUMS.ServiceStartup.Auto
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.Auto Then
                        bparule.ActualValue = result.ToString
                        bparule.extendeddetails = "Service is set to auto start"
                        Return False
                    End If
                Case BPA.Types.ENUMS.ServiceStartup.AutoDelay
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.AutoDelay Then
                        bparule.ActualValue = result.ToString
                        bparule.extendeddetails = "Service is set to auto (delayed) start"
                        Return False
                    End If
                Case BPA.Types.ENUMS.ServiceStartup.Manual
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.Manual Then
                        bparule.ActualValue = result.ToString
                        bparule.extendeddetails = "Service is set to manual"
                        Return False
                    End If
                Case BPA.Types.ENUMS.ServiceStartup.Disabled
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.Disabled Then
                        bparule.ActualValue = result.ToString
                        bparule.extendeddetails = "Service is set to Disabled"
                        Return False
                    End If
                Case Else
                    bparule.extendeddetails = "Something rude happened"
                    Return False
            End Select

            Return True
        Catch ex As Exception
            bparule.extendeddetails = "An error Occurred while evaluating the service: " + ex.Message
            Return False
        Finally
            ' Runs on every exit path, including the early Returns; OpenService has already
            ' disposed the controller when it returned Nothing.
            If service IsNot Nothing Then service.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Brings the service to the rule's startup mode and then its run state; unlike
    ''' GetServiceStatus it never changes canbefixed or ActualValue.
    ''' </summary>
    Function SetServiceStatus(ByRef bparule As BPARule) As Boolean
        Dim service As ServiceController = Nothing
        Try
            ' Get the service.
            service = OpenService(bparule.ItemName)

            ' Test if service doesn't even exist or was otherwise not accessible.
            If service Is Nothing Then
                bparule.extendeddetails = "Service is not installed"
                Return False
            End If

            ' Set service startup status.
            If Not SetServiceAutoStartMode(bparule) Then
                ' SetServiceAutoStartMode has already put its own text in extendeddetails, so this
                ' prefixes it, giving "Could not set service startup: Failed to set service start
                ' mode: ...". The run state is left untouched.
                bparule.extendeddetails = "Could not set service startup: " + bparule.extendeddetails
                Return False
            End If

            ' required service status
            Select Case bparule.ServiceStatus
                Case BPA.Types.ENUMS.ServiceStatus.running
                    If service.Status <> ServiceControllerStatus.Running Then
                        ' Waits at most 30 seconds (TimeSpan takes hours, minutes, seconds);
                        ' WaitForStatus throws when that time runs out, which lands in the Catch.
                        ' A successful start returns True at once, skipping the start-mode
                        ' re-check below.
                        service.Start()
                        service.WaitForStatus(ServiceControllerStatus.Running, New TimeSpan(0, 0, 30))
                        If service.Status = ServiceControllerStatus.Running Then
                            Return True
                        Else
                            bparule.extendeddetails = "Service did not start in time, a timeout was hit"
                            Return False
                        End If
                    End If
                Case BPA.Types.ENUMS.ServiceStatus.stopped
                    If service.Status <> ServiceControllerStatus.Stopped Then
                        ' Same pattern as the start branch: stop, wait up to 30 seconds, return
                        ' early on success.
                        service.Stop()
                        service.WaitForStatus(ServiceControllerStatus.Stopped, New TimeSpan(0, 0, 30))
                        If service.Status = ServiceControllerStatus.Stopped Then
                            Return True
                        Else
                            bparule.extendeddetails = "Service did not stop in time, a timeout was hit"
                            Return False
                        End If
                    End If
                Case Else
                    Exit Select
            End Select

            ' Get the startup status and test if it's in the desired state.
            Dim extendeddetails As String = ""
            Dim result As ServiceStartup
            ' Reached only when the service was already in the wanted run state or no run state
            ' was requested; the registry is re-read to confirm the start mode that was just
            ' written.
            If Not GetServiceStartMode(bparule, result, extendeddetails) Then
                Throw New Exception("Could not query service startup: " + extendeddetails)
            End If

            Select Case result
                Case BPA.Types.ENUMS.ServiceStartup.Auto
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.Auto Then
                        bparule.extendeddetails = "Service is set to auto start"
                        Return False
                    End If
                Case BPA.Types.ENUMS.ServiceStartup.AutoDelay
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.AutoDelay Then
                        bparule.extendeddetails = "Service is set to auto (delayed) start"
                        Return False
                    End If
                Case BPA.Types.ENUMS.ServiceStartup.Manual
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.Manual Then
                        bparule.extendeddetails = "Service is set to manual"
                        Return False
                    End If
                Case BPA.Types.ENUMS.ServiceStartup.Disabled
                    If bparule.ServiceStartMode <> BPA.Types.ENUMS.ServiceStartup.Disabled Then
                        bparule.extendeddetails = "Service is set to Disabled"
                        Return False
                    End If
                Case Else
                    bparule.extendeddetails = "Something rude happened"
                    Return False
            End Select

            Return True
        Catch ex As Exception
            bparule.extendeddetails = "An error Occurred while evaluating the service: " + ex.Message
            Return False
        Finally
            If service IsNot Nothing Then service.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The controller for the service, or Nothing when it is missing or can't be opened.
    ''' Constructing a ServiceController does not check that the service exists; reading Status
    ''' throws InvalidOperationException then.
    ''' </summary>
    Private Function OpenService(ByVal scName As String) As ServiceController
        Dim service As New ServiceController(scName)
        Try
            ' The local is never used; the read exists only to trigger the lookup. Exception types
            ' other than InvalidOperationException are not caught here and reach the caller's
            ' Catch.
            Dim status As ServiceControllerStatus = service.Status
            Return service
        Catch ex As InvalidOperationException
            ' Disposed here because the caller receives Nothing and cannot release it.
            service.Dispose()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps the registry Start value to a ServiceStartup: 2 is Auto, or AutoDelay when
    ''' DelayedAutoStart is nonzero; 3 is Manual; 4 is Disabled. Only bparule.ItemName is read. The
    ''' result and any error text return through the ByRef parameters, and startmode is not assigned
    ''' when False is returned.
    ''' </summary>
    Public Function GetServiceStartMode(bparule As BPARule, ByRef startmode As ServiceStartup, ByRef extendeddetails As String) As Boolean
        Dim rootkey As RegistryKey = Nothing
        Dim subkey As RegistryKey = Nothing
        Try
            rootkey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
            ' If the service has no key, OpenSubKey returns Nothing and the GetValue below throws,
            ' so a missing key becomes a False result.
            subkey = rootkey.OpenSubKey("SYSTEM\CurrentControlSet\services\" & bparule.ItemName)
            ' A missing Start value yields Nothing, which CInt turns into 0, so it falls to Case
            ' Else like any value outside 2 to 4.
            Select Case CInt(subkey.GetValue("Start", Nothing))
                Case 2
                    ' A missing DelayedAutoStart defaults to False, so Start 2 alone reads as
                    ' Auto; a DWORD 1 converts to True.
                    If CBool(subkey.GetValue("DelayedAutoStart", False)) Then
                        startmode = ENUMS.ServiceStartup.AutoDelay
                    Else
                        startmode = ENUMS.ServiceStartup.Auto
                    End If
                    Return True
                Case 3
                    startmode = ENUMS.ServiceStartup.Manual
                    Return True
                Case 4
                    startmode = ENUMS.ServiceStartup.Disabled
                    Return True
                Case Else
                    Throw New Exception("Unexpected value in starttype")
            End Select
        Catch ex As Exception
            extendeddetails = "Failed to get service start mode: " + ex.Message
            Return False
        Finally
            If subkey IsNot Nothing Then subkey.Close()
            If rootkey IsNot Nothing Then rootkey.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes the desired mode as DWORDs: Start 2, 3 or 4, plus DelayedAutoStart 1 only for
    ''' AutoDelay and 0 otherwise. A missing key (Nothing subkey) or lack of write access is caught
    ''' and reported in extendeddetails with a False result.
    ''' </summary>
    Function SetServiceAutoStartMode(ByRef BPARule As BPARule) As Boolean
        Dim rootkey As RegistryKey = Nothing
        Dim subkey As RegistryKey = Nothing
        Try
            rootkey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
            ' Opened writable; a read-only key would make the SetValue calls throw.
            subkey = rootkey.OpenSubKey("SYSTEM\CurrentControlSet\services\" & BPARule.ItemName, True)
            Select Case BPARule.ServiceStartMode
                Case BPA.Types.ENUMS.ServiceStartup.Auto
                    ' Start is written before DelayedAutoStart, so if the second write fails the
                    ' first change has already been made.
                    subkey.SetValue("Start", 2, RegistryValueKind.DWord)
                    ' Resetting DelayedAutoStart keeps a leftover 1 from making
                    ' GetServiceStartMode read Start 2 back as AutoDelay.
                    subkey.SetValue("DelayedAutoStart", 0, RegistryValueKind.DWord)
                Case BPA.Types.ENUMS.ServiceStartup.AutoDelay
                    subkey.SetValue("Start", 2, RegistryValueKind.DWord)
                    subkey.SetValue("DelayedAutoStart", 1, RegistryValueKind.DWord)
                Case BPA.Types.ENUMS.ServiceStartup.Disabled
                    subkey.SetValue("Start", 4, RegistryValueKind.DWord)
                    subkey.SetValue("DelayedAutoStart", 0, RegistryValueKind.DWord)
                Case BPA.Types.ENUMS.ServiceStartup.Manual
                    subkey.SetValue("Start", 3, RegistryValueKind.DWord)
                    subkey.SetValue("DelayedAutoStart", 0, RegistryValueKind.DWord)
                Case Else
                    ' Any other desired mode throws before any value is written.
                    Throw New Exception("Unexpected value in starttype")
            End Select
            Return True
        Catch ex As Exception
            BPARule.extendeddetails = "Failed to set service start mode: " + ex.Message
            Return False
        Finally
            If subkey IsNot Nothing Then subkey.Close()
            If rootkey IsNot Nothing Then rootkey.Close()
        End Try
    End Function
End Module
