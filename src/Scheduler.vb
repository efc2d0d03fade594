Imports Microsoft.Win32.TaskScheduler
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.IO


''' <summary>
''' Registers jobs as Windows scheduled tasks named Scout_SNAP_&lt;hash&gt;_&lt;part&gt;, and stores
''' the job's fields in the task description, separated by _Delimiter.
''' </summary>
Public Class Scheduler

#Region "Constants and enums"
    ''' <summary>
    ''' The prefix has two underscores, so ParseDescriptionFields finds the hash at index 2 of the
    ''' name split on "_". The regex in GetAllTasks matches the same text, so change all three
    ''' together.
    ''' </summary>
    Private Const _TaskPrefix As String = "Scout_SNAP_"
    ''' <summary>
    ''' None of the given name, description, command text or repDesc may contain this sequence, or
    ''' ParseDescriptionFields will shift every field after it.
    ''' </summary>
    Private Const _Delimiter As String = "&&&&&"

    Public Enum Frequency
        Daily
        Weekly
        Monthly
    End Enum

    Public Enum TimeTypes
        Minute
        Hour
    End Enum
#End Region

    Public Sub New()

    End Sub

#Region "Public functions"
    Public Function GetAllTasks() As List(Of TaskDetails)

        Dim resultList As New List(Of TaskDetails)

        Dim ts As New TaskService() ' create object reference
        ' The search covers all folders and matches any task whose name contains the prefix.
        Dim regexp As Regex = New Regex("(Scout_SNAP_)") ' regular expression to find our tasks

        ' get all tasks
        Dim td As Task() = ts.FindAllTasks(regexp, True)

        ' Add TaskDetail object for each task found
        For Each t As Task In td

            ' Each part is a separate task, so a job split into three parts appears here three
            ' times.
            Dim td2 As TaskDetails = ParseDescriptionFields(t)
            resultList.Add(td2)
        Next

        ' With no matching tasks this returns Nothing rather than an empty list, so callers must
        ' check for Nothing.
        If resultList.Count > 0 Then
            Return resultList
        Else
            Return Nothing
        End If
    End Function


    Public Function GetTask(taskName As String) As Task

        Dim ts As New TaskService() ' create object reference

        ' get all tasks
        Dim t As Task = ts.GetTask(taskName)
        Return t
    End Function

    ''' <summary>
    ''' The same command text always gives the same hash, so re-creating a job replaces its tasks
    ''' instead of adding new ones.
    ''' </summary>
    Public Function GetTaskHash(cmd As Command) As String

        Dim obj As New CRC32
        Dim hash As String = obj.ComputeSignature(cmd.ToString)
        Return hash
    End Function

    Public Function GetTaskHash(mj As MasterJob) As String

        Dim obj As New CRC32
        Dim hash As String = obj.ComputeSignature(mj.Name)
        Return hash
    End Function


    Public Sub CreateTask(cmd As Command, trigs As List(Of Trigger), userGivenName As String, desc As String, _
                          Optional repDetails As TaskDetails = Nothing, Optional part As Integer = 1)
        Try


            ' get name
            Dim jName As String = GetTaskHash(cmd)


            ' If first task then remove all other tasks with this name
            If part = 1 Then
                ' Clears part 1 and every following part first, so a shorter trigger list leaves
                ' no stale higher-numbered parts behind.
                DeleteTask(jName, 1, True)
            End If


            ' Add the part to the jname
            ' This is because windows tasks have a limit on the number of triggers
            jName = _TaskPrefix & jName & "_" & part


            Dim ts As New TaskService() ' create object reference

            Dim td As TaskDefinition = ts.NewTask() ' create an empty task definition

            ' InteractiveToken runs the task only while the user is logged on.
            td.Principal.LogonType = TaskLogonType.InteractiveToken

            ' provide a description
            td.RegistrationInfo.Description = "Scout SNAP automated job task" & _Delimiter & userGivenName & _
                                            _Delimiter & desc & _Delimiter & cmd.ToString()

            ' add the repDetails if given in the description
            If Not repDetails Is Nothing Then
                ' Becomes the fifth field, which ParseDescriptionFields splits on spaces.
                td.RegistrationInfo.Description &= _Delimiter & repDetails.repDesc
            End If

            ' add up to 48 triggers
            For i As Integer = 0 To 47
                ' This empties the caller's trigs list. Each part takes at most 48 triggers from
                ' the front, keeping their order; 100 triggers become parts 1, 2 and 3 with 48, 48
                ' and 4.
                If trigs.Count() = 0 Then
                    Exit For
                Else
                    td.Triggers.Add(trigs(0))
                    trigs.RemoveAt(0)
                End If
            Next


            'Add the action with the correct working directory
            Dim param As String = cmd.ToString.Substring(9, Len(cmd.ToString) - 9)
            ' The working directory is whatever the current directory is when the task is created.
            Dim wdir As String = System.IO.Directory.GetCurrentDirectory()
            ' ParseDescriptionFields only treats a task as a Command when its action text starts
            ' with "snap.exe".
            Dim ea As New ExecAction("snap.exe", param, wdir)
            td.Actions.Add(ea)

            ' Add the task to this user's root folder in the Task Scheduler
            ts.RootFolder.RegisterTaskDefinition(jName, td)
            ts.Dispose()


            ' if there are more triggers, recurse
            If trigs.Count > 0 Then
                ' Recursion depth equals the number of parts, and part 1's cleanup runs only on
                ' the first call.
                Me.CreateTask(cmd, trigs, userGivenName, desc, repDetails, part + 1)
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' overload the create task to accept a masterjob object as well
    Public Sub CreateTask(mj As MasterJob, trigs As List(Of Trigger), userGivenName As String, desc As String, _
                          Optional repDetails As TaskDetails = Nothing, Optional part As Integer = 1)
        Try


            ' get name
            Dim jName As String = GetTaskHash(mj)


            ' If first task then remove all other tasks with this name
            If part = 1 Then
                ' The hash comes from mj.Name, so renaming a job gives it a new task name.
                DeleteTask(jName, 1, True)
            End If


            ' Add the part to the jname
            ' This is because windows tasks have a limit on the number of triggers
            jName = _TaskPrefix & jName & "_" & part


            Dim ts As New TaskService() ' create object reference

            Dim td As TaskDefinition = ts.NewTask() ' create an empty task definition

            td.Principal.LogonType = TaskLogonType.InteractiveToken

            ' provide a description
            td.RegistrationInfo.Description = "Scout SNAP automated job task" & _Delimiter & userGivenName & _
                                            _Delimiter & desc & _Delimiter & mj.Name

            ' add the repDetails if given in the description
            If Not repDetails Is Nothing Then
                td.RegistrationInfo.Description &= _Delimiter & repDetails.repDesc
            End If

            ' add up to 48 triggers
            For i As Integer = 0 To 47
                If trigs.Count() = 0 Then
                    Exit For
                Else
                    td.Triggers.Add(trigs(0))
                    trigs.RemoveAt(0)
                End If
            Next


            'Add the action with the correct working directory
            Dim batchfile As String = mj.MakeBatchFile()

            If batchfile Is Nothing Then
                Throw New Exception("Error creating batch file")
            End If

            ' ParseDescriptionFields takes the job name from the action text up to its first ".".
            Dim ea As New ExecAction(batchfile, Nothing, Main.BatchDirectory)
            td.Actions.Add(ea)

            ' Add the task to this user's root folder in the Task Scheduler
            ts.RootFolder.RegisterTaskDefinition(jName, td)
            ts.Dispose()


            ' if there are more triggers, recurse
            If trigs.Count > 0 Then
                Me.CreateTask(mj, trigs, userGivenName, desc, repDetails, part + 1)
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' This function takes the string contained in t.Definition.RegistrationInfo.Description
    ''' and extracts the name, description and command fields. The format is:
    ''' "Scout SNAP automated job task" & _Delimiter & "jobname" & _Delimiter & desc & _Delimiter & cmd.ToString()
    ''' </summary>
    ''' <param name="t"></param>
    ''' <remarks></remarks>
    Private Function ParseDescriptionFields(t As Task) As TaskDetails

        ' instantiate the returning object
        Dim td As New TaskDetails

        ' add the task object
        td.Task = t

        ' split the description on the delimeter
        ' The format is:
        ' "Scout SNAP automated job task" & _Delimiter & userGivenName & _Delimiter & desc & _Delimiter & cmd.ToString
        Dim splitres() As String = Split(t.Definition.RegistrationInfo.Description, _Delimiter)

        ' split the name of the tasks since we add _x to the end
        ' Format: Scout_SNAP_12235_1 (name_hash_part)
        Dim splitres2() As String = Split(t.Name, "_")

        ' set name
        td.Hash = splitres2(2)

        ' put 1 to get the user's given name
        td.Name = splitres(1)

        ' put 2 to get the user's given desc.
        td.Description = splitres(2)

        ' put 3 to get the command (the second part of the array is the second _ delim, so its the entire underlying command)
        Dim actionstr As String = t.Definition.Actions.Item(0).ToString
        If actionstr.ToLower.StartsWith("snap.exe") Then
            td.cmd = New Command(splitres(3))
        Else
            ' If the action text has no ".", IndexOf returns -1 and Substring throws.
            Dim jobname As String = actionstr.Substring(0, actionstr.IndexOf("."))
            td.cmd = MasterJob.GetJob(jobname)
        End If

        ' A fifth field exists only when repDetails was passed at creation.
        Dim repTest As Boolean = splitres.GetUpperBound(0) >= 4
        If repTest Then
            ' get the repdesc
            td.repDesc = splitres(4)

            ' Now split the repDesc into its parts to extract each piece
            Dim reptestArray() As String = splitres(4).Split(" "c)
            ' repDesc holds space-separated tokens: an interval, a TimeTypes name, then the start and
            ' the end, each as many tokens as the culture writes a date and time in (three for
            ' "date time designator", two without a designator). Each half is rejoined with spaces
            ' before parsing.
            td.repTimeInterval = TimeSpan.Parse(reptestArray(0))
            ' The name must match a TimeTypes member exactly, since Enum.Parse here is
            ' case-sensitive.
            td.reptimeType = CType([Enum].Parse(GetType(TimeTypes), reptestArray(1)), TimeTypes)
            Dim timeTokens As Integer = (reptestArray.Length - 2) \ 2
            td.repStartTime = DateTime.Parse(String.Join(" ", reptestArray, 2, timeTokens))
            td.repEndTime = DateTime.Parse(String.Join(" ", reptestArray, 2 + timeTokens, timeTokens))
        End If

        ' Return populated details object
        Return td

    End Function


    ''' <summary>
    ''' This checks only the single part named by hash and part.
    ''' </summary>
    Public Function TaskExists(hash As String, Optional part As Integer = 1)
        If GetTask(_TaskPrefix & hash & "_" & part) Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' This will delete the task given its hash ID
    ''' </summary>
    ''' <param name="hash"></param>
    Public Function DeleteTask(hash As String, Optional part As Integer = 1, Optional cascade As Boolean = False) As Boolean

        Dim ts As New TaskService()
        ' Passing False means a missing task is not an error, so deleting an absent part does
        ' nothing.
        ts.RootFolder.DeleteTask(_TaskPrefix & hash & "_" & part, False)
        ts.Dispose()

        ' recurse if cascading to delete all parts
        If cascade AndAlso TaskExists(hash, part + 1) Then
            DeleteTask(hash, part + 1, True)
        End If
    End Function
#End Region

End Class
