Imports System.ServiceProcess
Imports Microsoft.Win32
Imports BPA.Types
Imports BPA.Types.ENUMS
Imports BPA.Utils

''' <summary>
''' Each test instance registers a uniquely named service key under HKLM and builds a task tree in a
''' temp folder. BPA_TASKS_ROOT points the task checks at that folder, and Dispose removes the key
''' and the folder.
''' </summary>
Public Class ServiceTaskTests
    Implements IDisposable

    Private ReadOnly service As String = "bpatest" & Guid.NewGuid.ToString("N")
    Private ReadOnly servicekey As String = "SYSTEM\CurrentControlSet\services\" & service
    Private ReadOnly tasks As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' An installed service that starts by hand and is stopped, and a disabled task \Demo\Backup.
    ''' </summary>
    Public Sub New()
        ' The 64-bit registry view puts the key in the same place whatever the test process's
        ' bitness. A Start value of 3 is the manual start type, which the check reports as
        ' "Manual".
        Using key As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64).CreateSubKey(servicekey)
            key.SetValue("Start", 3, RegistryValueKind.DWord)
        End Using
        ' Folders in this tree hold one file per task, whose text is the task's enabled state.
        ' Backup holds "False", which the failing task check reports as its actual value.
        Environment.SetEnvironmentVariable("BPA_TASKS_ROOT", tasks)
        Directory.CreateDirectory(Path.Combine(tasks, "Demo"))
        ' Empty is a folder that holds no tasks, for the missing-task case.
        Directory.CreateDirectory(Path.Combine(tasks, "Empty"))
        File.WriteAllText(Path.Combine(tasks, "Demo", "Backup"), "False")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Passing False tolerates a key that was already removed.
        RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64).DeleteSubKeyTree(servicekey, False)
        Directory.Delete(tasks, True)
    End Sub

    Private Function ServiceRule(ByVal mode As ServiceStartup, ByVal status As ServiceStatus) As BPARule
        Dim rule As BPARule = NewRule(BPARuleType.Service, "Service", item:=service)
        rule.ServiceStartMode = mode
        rule.ServiceStatus = status
        Return rule
    End Function

    Private Function TaskRule(ByVal folder As String, ByVal task As String, ByVal enabled As Boolean) As BPARule
        ' The task name serves as both the rule name and the item name, and the folder such as
        ' "\Demo" becomes the path.
        Dim rule As BPARule = NewRule(BPARuleType.ScheduledTask, task, folder, task)
        rule.ScheduledTaskState = enabled
        Return rule
    End Function

    <Fact>
    Public Sub ServiceRuleHolds()
        Dim rule As BPARule = ServiceRule(ServiceStartup.Manual, ServiceStatus.stopped)
        ' Manual and stopped match the setup, so the check passes.
        Assert.True(ServiceChecks.GetServiceStatus(rule), rule.extendeddetails)
    End Sub

    <Fact>
    Public Sub ServiceRuleFailsOnItsRunState()
        ' The startup mode matches but the run state does not, so only the status is reported,
        ' with "Stopped" as the actual value.
        Dim rule As BPARule = ServiceRule(ServiceStartup.Manual, ServiceStatus.running)
        Assert.False(ServiceChecks.GetServiceStatus(rule))
        Assert.Equal("Service is not running", rule.extendeddetails)
        Assert.Equal("Stopped", rule.ActualValue)
    End Sub

    <Fact>
    Public Sub ServiceRuleFailsOnItsStartupMode()
        ' The run state matches but Auto differs from the installed manual start, so the mode is
        ' reported, with "Manual" as the actual value.
        Dim rule As BPARule = ServiceRule(ServiceStartup.Auto, ServiceStatus.stopped)
        Assert.False(ServiceChecks.GetServiceStatus(rule))
        Assert.Equal("Service is set to manual", rule.extendeddetails)
        Assert.Equal("Manual", rule.ActualValue)
    End Sub

    <Fact>
    Public Sub ServiceFixStartsOrStopsTheServiceAndSetsItsStartupMode()
        ' The first fix must start the service and set it to delayed auto start. The second must
        ' stop it and disable it. Each fix is confirmed by running the check again.
        Dim started As BPARule = ServiceRule(ServiceStartup.AutoDelay, ServiceStatus.running)
        Assert.True(ServiceChecks.SetServiceStatus(started), started.extendeddetails)
        ' The service's status is read through ServiceController directly, so the start is
        ' confirmed apart from GetServiceStatus.
        Assert.Equal(ServiceControllerStatus.Running, New ServiceController(service).Status)
        Assert.True(ServiceChecks.GetServiceStatus(started), started.extendeddetails)
        Dim stopped As BPARule = ServiceRule(ServiceStartup.Disabled, ServiceStatus.stopped)
        Assert.True(ServiceChecks.SetServiceStatus(stopped), stopped.extendeddetails)
        Assert.True(ServiceChecks.GetServiceStatus(stopped), stopped.extendeddetails)
    End Sub

    <Fact>
    Public Sub MissingServiceFailsAndItsFixFails()
        ' Appending to the unique name gives a service that is not installed.
        Dim rule As BPARule = NewRule(BPARuleType.Service, "Missing", item:=service & "missing")
        Assert.False(ServiceChecks.GetServiceStatus(rule))
        Assert.Equal("Service is not installed", rule.extendeddetails)
        Assert.False(ServiceChecks.SetServiceStatus(rule))
    End Sub

    <Fact>
    Public Sub TaskRuleHolds()
        Dim rule As BPARule = TaskRule("\Demo", "Backup", False)
        Assert.True(TaskChecks.GetTaskStatus(rule), rule.extendeddetails)
    End Sub

    <Fact>
    Public Sub TaskRuleFailsWithTheStateFound()
        ' The rule expects the task enabled, but its file says False, so the check fails and the
        ' rule stays fixable.
        Dim rule As BPARule = TaskRule("\Demo", "Backup", True)
        Assert.False(TaskChecks.GetTaskStatus(rule))
        Assert.Equal("False", rule.ActualValue)
        Assert.Equal("The task is not in the desired state", rule.extendeddetails)
        Assert.True(rule.canbefixed)
    End Sub

    <Fact>
    Public Sub TaskFixEnablesTheTaskAndTheCheckThenPasses()
        Dim rule As BPARule = TaskRule("\Demo", "Backup", True)
        Assert.True(TaskChecks.SetTaskStatus(rule))
        Assert.True(TaskChecks.GetTaskStatus(rule), rule.extendeddetails)
    End Sub

    <Fact>
    Public Sub MissingFolderOrTaskIsNotFixable()
        ' The three rules cover a missing folder, an empty folder and a missing task in an
        ' existing folder. None may be fixable, and the fix must return False for each.
        For Each rule As BPARule In {TaskRule("\Nowhere", "Backup", True), TaskRule("\Empty", "Backup", True), TaskRule("\Demo", "Gone", True)}
            Assert.False(TaskChecks.GetTaskStatus(rule))
            Assert.False(rule.canbefixed, rule.Path)
            Assert.False(TaskChecks.SetTaskStatus(rule))
        Next
    End Sub
End Class
