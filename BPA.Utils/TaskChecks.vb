' Checks and sets whether a named Task Scheduler task is enabled. The rule's Path names the
' folder, ItemName the task and ScheduledTaskState the wanted enabled flag. Both functions find
' the task the same way inside a TaskService that the Using block disposes, and report problems
' through extendeddetails with a False result.
Imports BPA.Types
Imports Microsoft.Win32.TaskScheduler

Public Module TaskChecks
    ''' <summary>
    ''' Returns True only when the task is found and its Enabled flag equals ScheduledTaskState.
    ''' Only a state mismatch leaves canbefixed True; a missing folder, an empty folder or a missing
    ''' task clears it.
    ''' </summary>
    Function GetTaskStatus(ByRef bparule As BPARule) As Boolean
        bparule.canbefixed = True
        Using ts As TaskService = New TaskService
            Dim taskfolder As TaskFolder
            Try
                ' Any error opening the folder is treated like a folder that comes back Nothing.
                taskfolder = ts.GetFolder(bparule.Path)
            Catch ex As Exception
                taskfolder = Nothing
            End Try

            If taskfolder Is Nothing Then
                bparule.extendeddetails = "The Task Scheduler folder could not be found."
                bparule.canbefixed = False
                Return False
            End If

            If taskfolder.AllTasks.Count <= 0 Then
                bparule.extendeddetails = "There are no tasks in the specified folder."
                bparule.canbefixed = False
                Return False
            End If

            ' The first task whose Name matches decides the result; later tasks are not examined.
            For Each Task As Task In taskfolder.GetTasks
                If Task.Name = bparule.ItemName Then
                    If Task.Enabled = bparule.ScheduledTaskState Then
                        Return True
                    Else
                        ' ActualValue receives the Boolean Enabled flag itself.
                        bparule.ActualValue = Task.Enabled
                        bparule.extendeddetails = "The task is not in the desired state"
                        Return False
                    End If
                End If
            Next
            bparule.extendeddetails = "The task was not found."
            bparule.canbefixed = False
            Return False
        End Using
    End Function

    ''' <summary>
    ''' Sets Enabled on the first task with a matching name and returns True without reading the
    ''' flag back; unlike GetTaskStatus it never touches canbefixed.
    ''' </summary>
    Function SetTaskStatus(ByRef bparule As BPARule) As Boolean
        Using ts As TaskService = New TaskService
            Dim taskfolder As TaskFolder
            Try
                taskfolder = ts.GetFolder(bparule.Path)
            Catch ex As Exception
                taskfolder = Nothing
            End Try

            If taskfolder Is Nothing Then
                bparule.extendeddetails = "The Task Scheduler folder could not be found."
                Return False
            End If

            If taskfolder.AllTasks.Count <= 0 Then
                bparule.extendeddetails = "There are no tasks in the specified folder."
                Return False
            End If

            For Each Task As Task In taskfolder.GetTasks
                If Task.Name = bparule.ItemName Then
                    Task.Enabled = bparule.ScheduledTaskState
                    Return True
                End If
            Next
            bparule.extendeddetails = "The task was not found."
            Return False
        End Using
    End Function

End Module
