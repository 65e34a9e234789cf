' Stand-in for the Windows Task Scheduler behind Microsoft.Win32.TaskScheduler (the TaskScheduler
' package), which finds no Task Scheduler on these machines: BPAUtils builds against it where the OS is
' not Windows. Task folders are directories below the folder that BPA_TASKS_ROOT names (bpa-tasks in
' the temporary folder when it is not set); a task is a file in its folder holding True when the task
' is enabled and False when it is disabled.
Imports System.IO

Namespace Global.Microsoft.Win32.TaskScheduler

    Public Class TaskService
        Implements IDisposable

        ''' <summary>
        ''' Takes a folder path such as \Microsoft\Windows; "\" is the root folder.
        ''' </summary>
        Public Function GetFolder(ByVal folderName As String) As TaskFolder
            Dim root As String = If(Environment.GetEnvironmentVariable("BPA_TASKS_ROOT"), Path.Combine(Path.GetTempPath, "bpa-tasks"))
            Dim folder As String = Path.Combine(root, folderName.Trim("\"c).Replace("\"c, Path.DirectorySeparatorChar))
            If Not Directory.Exists(folder) Then
                Throw New DirectoryNotFoundException("The task folder " & folderName & " does not exist.")
            End If
            Return New TaskFolder(folder)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TaskFolder
        Private ReadOnly folder As String

        Friend Sub New(ByVal folder As String)
            Me.folder = folder
        End Sub

        ''' <summary>
        ''' The tasks of this folder and of every folder below it.
        ''' </summary>
        Public ReadOnly Property AllTasks As Task()
            Get
                Return Array.ConvertAll(Directory.GetFiles(folder, "*", SearchOption.AllDirectories), Function(f) New Task(f))
            End Get
        End Property

        Public Function GetTasks() As Task()
            Return Array.ConvertAll(Directory.GetFiles(folder), Function(f) New Task(f))
        End Function
    End Class

    Public Class Task
        Private ReadOnly taskFile As String

        Friend Sub New(ByVal taskFile As String)
            Me.taskFile = taskFile
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileName(taskFile)
            End Get
        End Property

        Public Property Enabled As Boolean
            Get
                Return CBool(File.ReadAllText(taskFile).Trim)
            End Get
            Set(ByVal value As Boolean)
                File.WriteAllText(taskFile, value.ToString)
            End Set
        End Property
    End Class
End Namespace
