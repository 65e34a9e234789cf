' Stand-in for the Windows service control manager behind System.ServiceProcess, which these machines
' lack (Mono's ServiceController is not implemented): BPAUtils builds against it where the OS is not
' Windows. A service exists when its key HKLM\SYSTEM\CurrentControlSet\services\<name> exists, the key
' where ServiceChecks reads and writes the startup mode; the run state is kept in that key's "Status"
' value (Running or Stopped, Stopped when absent), so a state set in one run is seen by the next.
Imports Microsoft.Win32

Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController
        Inherits ComponentModel.Component
        Private ReadOnly serviceName As String

        Public Sub New(ByVal name As String)
            serviceName = name
        End Sub

        ''' <summary>
        ''' Throws InvalidOperationException for a service that does not exist, as Windows does.
        ''' </summary>
        Private Function OpenServiceKey(ByVal writable As Boolean) As RegistryKey
            Dim rootkey As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
            Dim key As RegistryKey = rootkey.OpenSubKey("SYSTEM\CurrentControlSet\services\" & serviceName, writable)
            If key Is Nothing Then
                Throw New InvalidOperationException("Service " & serviceName & " was not found on computer '.'.")
            End If
            Return key
        End Function

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Using key As RegistryKey = OpenServiceKey(False)
                    Return [Enum].Parse(GetType(ServiceControllerStatus), key.GetValue("Status", "Stopped"))
                End Using
            End Get
        End Property

        Public Sub Start()
            SetStatus(ServiceControllerStatus.Running)
        End Sub

        Public Sub [Stop]()
            SetStatus(ServiceControllerStatus.Stopped)
        End Sub

        Private Sub SetStatus(ByVal value As ServiceControllerStatus)
            Using key As RegistryKey = OpenServiceKey(True)
                key.SetValue("Status", value.ToString, RegistryValueKind.String)
            End Using
        End Sub

        ''' <summary>
        ''' Start and Stop take effect at once here, so a service not yet in the wanted state never
        ''' gets there: that is a timeout, as on Windows.
        ''' </summary>
        Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus, ByVal timeout As TimeSpan)
            If Status <> desiredStatus Then
                Throw New TimeoutException("Time out has expired and the operation has not been completed.")
            End If
        End Sub
    End Class
End Namespace
