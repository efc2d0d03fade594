' Stand-in for the Windows Task Scheduler library (TaskService, the root folder, Task,
' TaskDefinition, ExecAction), which cannot run without the Windows Task Scheduler. Registered
' tasks are kept in an XML file in the user's SNAP folder and are never executed.

Namespace Microsoft.Win32.TaskScheduler

    ''' <summary>
    ''' Reads and writes the registered tasks: ~/SNAP/ScheduledTasks.xml, the home folder being the
    ''' user's Personal folder (HOME under Mono).
    ''' </summary>
    Friend Module TaskStore
        Private ReadOnly _serializer As New XmlSerializer(GetType(List(Of Task)))

        Friend Function FilePath() As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "SNAP", "ScheduledTasks.xml")
        End Function

        Friend Function Load() As List(Of Task)
            Dim fileName As String = FilePath()
            If Not File.Exists(fileName) Then Return New List(Of Task)
            Try
                Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Return DirectCast(_serializer.Deserialize(fs), List(Of Task))
                End Using
            Catch ex As Exception
                Throw New IOException("Cannot read the scheduled tasks in " & fileName & ": " & ex.Message, ex)
            End Try
        End Function

        Friend Sub Save(tasks As List(Of Task))
            Dim fileName As String = FilePath()
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(fileName))
                Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                    _serializer.Serialize(fs, tasks)
                End Using
            Catch ex As Exception
                Throw New IOException("Cannot write the scheduled tasks to " & fileName & ": " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Task names compare without case, and a leading "\" (the root folder) is ignored.
        ''' </summary>
        Friend Function SameName(a As String, b As String) As Boolean
            Return String.Equals(a.TrimStart("\"c), b.TrimStart("\"c), StringComparison.OrdinalIgnoreCase)
        End Function
    End Module

    Public Class TaskService
        Implements IDisposable
        Public ReadOnly Property RootFolder As New TaskFolder()

        ''' <summary>
        ''' Each call reads or writes the file and closes it again, so nothing stays open to release.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Public Function NewTask() As TaskDefinition
            Return New TaskDefinition()
        End Function

        ''' <summary>
        ''' The registered task of that name, or Nothing.
        ''' </summary>
        Public Function GetTask(taskPath As String) As Task
            Return TaskStore.Load().Find(Function(t) SameName(t.Name, taskPath))
        End Function

        ''' <summary>
        ''' Every registered task whose name the filter matches. There is only the root folder, so
        ''' searchAllFolders changes nothing.
        ''' </summary>
        Public Function FindAllTasks(filter As Regex, Optional searchAllFolders As Boolean = True) As Task()
            Return TaskStore.Load().Where(Function(t) filter.IsMatch(t.Name)).ToArray()
        End Function
    End Class

    Public Class TaskFolder
        ''' <summary>
        ''' Stores the definition under the name, replacing a task of the same name.
        ''' </summary>
        Public Function RegisterTaskDefinition(taskPath As String, definition As TaskDefinition) As Task
            Dim tasks As List(Of Task) = TaskStore.Load()
            tasks.RemoveAll(Function(t) SameName(t.Name, taskPath))
            Dim task As New Task With {.Name = taskPath.TrimStart("\"c), .Definition = definition}
            tasks.Add(task)
            TaskStore.Save(tasks)
            Return task
        End Function

        ''' <summary>
        ''' A missing task throws FileNotFoundException only when exceptionOnNotFound is True.
        ''' </summary>
        Public Sub DeleteTask(name As String, Optional exceptionOnNotFound As Boolean = True)
            Dim tasks As List(Of Task) = TaskStore.Load()
            If tasks.RemoveAll(Function(t) SameName(t.Name, name)) > 0 Then
                TaskStore.Save(tasks)
            ElseIf exceptionOnNotFound Then
                Throw New FileNotFoundException("No scheduled task named " & name, name)
            End If
        End Sub
    End Class

    Public Class Task
        Public Property Name As String
        Public Property Definition As TaskDefinition
    End Class

    Public Class TaskDefinition
        Public Property Principal As New TaskPrincipal()
        Public Property RegistrationInfo As New TaskRegistrationInfo()
        Public Property Triggers As New List(Of Trigger)
        Public Property Actions As New List(Of ExecAction)
    End Class

    Public Class TaskPrincipal
        Public Property LogonType As TaskLogonType = TaskLogonType.InteractiveToken
    End Class

    Public Class TaskRegistrationInfo
        Public Property Description As String
    End Class

    Public Enum TaskLogonType
        InteractiveToken
    End Enum

    Public Class ExecAction
        Public Property Path As String
        Public Property Arguments As String
        Public Property WorkingDirectory As String

        Public Sub New()
        End Sub

        Public Sub New(path As String, arguments As String, workingDirectory As String)
            Me.Path = path
            Me.Arguments = arguments
            Me.WorkingDirectory = workingDirectory
        End Sub

        ''' <summary>
        ''' The program, then its arguments if there are any: "snap.exe /export ..." or "Group.bat".
        ''' </summary>
        Public Overrides Function ToString() As String
            If String.IsNullOrEmpty(Arguments) Then Return Path
            Return Path & " " & Arguments
        End Function
    End Class

End Namespace
