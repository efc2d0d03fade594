''' <summary>
''' Schedules as the Scheduler tab makes them, through Scheduler and the task scheduler stand-in,
''' which keeps them in ~/SNAP (the tests' own home, see run-tests.sh).
''' </summary>
Public Class SchedulerTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so these are fresh for every test, while the task
    ''' list persists in ~/SNAP.
    ''' </summary>
    Private ReadOnly _sched As New Snap.Scheduler()
    Private ReadOnly _cmd As New Snap.Command("Snap.exe /export parts PartName out.csv ""#"" True 100")

    Public Sub New()
        Dim snapDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "SNAP")
        Directory.CreateDirectory(snapDir)
        ' Deleting ScheduledTasks.xml lets each test start with no schedules. BatchDirectory gets
        ' a trailing "/" because batch file names are appended to it directly.
        System.IO.File.Delete(Path.Combine(snapDir, "ScheduledTasks.xml"))
        Snap.Main.BatchDirectory = snapDir & "/"
    End Sub

    Private Shared Function Weekly(hour As Integer) As Trigger
        ' Every Monday and Wednesday, starting today at the given hour, so the trigger's text can
        ' be compared word for word.
        Return New WeeklyTrigger(DaysOfTheWeek.Monday Or DaysOfTheWeek.Wednesday, 1) With {.StartBoundary = Date.Today.AddHours(hour)}
    End Function

    <Fact>
    Public Sub AScheduleIsListedWithItsJobAndDeleted()
        _sched.CreateTask(_cmd, New List(Of Trigger) From {Weekly(9)}, "My export", "nightly export")
        Dim task = Assert.Single(_sched.GetAllTasks())
        Assert.Equal("My export", task.Name)
        Assert.Equal("nightly export", task.Description)
        Assert.Equal(_cmd.ToString(), task.cmd.ToString())
        ' No repetition was given to CreateTask, so the task carries no repetition description.
        Assert.Null(task.repDesc)
        Assert.Equal("At 9:00 AM every Monday, Wednesday of every week", task.Task.Definition.Triggers(0).ToString())

        _sched.DeleteTask(_sched.GetTaskHash(_cmd), 1, True)
        ' Once the last task is deleted, GetAllTasks returns Nothing rather than an empty list.
        Assert.Null(_sched.GetAllTasks())
    End Sub

    <Fact>
    Public Sub MoreThan48TriggersAreSplitIntoPartsAndReplacedWhenMadeAgain()
        Dim trigs As New List(Of Trigger)
        For i = 0 To 99
            trigs.Add(Weekly(0))
        Next
        _sched.CreateTask(_cmd, trigs, "Every few minutes", "parts")
        ' Each task part holds at most 48 triggers, so 100 triggers become parts of 48, 48 and 4.
        Assert.Equal({48, 48, 4}, _sched.GetAllTasks().Select(Function(t) t.Task.Definition.Triggers.Count).ToArray())

        _sched.CreateTask(_cmd, New List(Of Trigger) From {Weekly(9)}, "Every few minutes", "parts")
        ' Making the schedule again under the same name and command replaces all three parts with
        ' a single task.
        Assert.Single(_sched.GetAllTasks())
    End Sub

    <Theory>
    <InlineData("en-US", "5:00:00 PM")>
    <InlineData("de-DE", "17:00:00")>
    Public Sub TheRepetitionIsReadBackFromTheDescriptionAndListed(culture As String, endTime As String)
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        ' Culture is per thread and shapes how the dates in repDesc are written and parsed, so it
        ' is set here and restored in Finally.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Try
            Dim rep As New Snap.TaskDetails()
            ' repDesc holds the interval, the unit, and the start and end times, written in the
            ' current culture's date format.
            rep.repDesc = "00:30:00 Minute " & Date.Today.AddHours(9).ToString() & " " & Date.Today.AddHours(17).ToString()
            _sched.CreateTask(_cmd, New List(Of Trigger) From {Weekly(9)}, "Repeating", "every half hour", rep)
            Dim task = Assert.Single(_sched.GetAllTasks())
            Assert.Equal(TimeSpan.FromMinutes(30), task.repTimeInterval)
            Assert.Equal(Snap.Scheduler.TimeTypes.Minute, task.reptimeType)
            Assert.Equal(Date.Today.AddHours(9), task.repStartTime)
            Assert.Equal(Date.Today.AddHours(17), task.repEndTime)
            Assert.Equal("every half hour", task.Description)
            Using form As New Snap.frmSetup2()
                form.GetType().GetMethod("LoadTasks", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, Nothing)
                ' The fourth column ends with the end time in the culture's long time format:
                ' 5:00:00 PM for en-US and 17:00:00 for de-DE.
                Assert.EndsWith(", repeating every 30 minutes until " & endTime, form.lvTasks.Items(0).SubItems(3).Text)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub AJobGroupScheduleRunsItsBatchFile()
        Dim group As New Snap.MasterJob("Nightly")
        group.AddCommand(_cmd)
        group.AddCommand(New Snap.Command("Snap.exe /import parts PartName parts.csv ""#"" True 100"))
        ' Scheduling a MasterJob writes its batch file into BatchDirectory. The task's action is
        ' that batch file, and task.cmd is the very same group object.
        _sched.CreateTask(group, New List(Of Trigger) From {New DailyTrigger(2) With {.StartBoundary = Date.Today.AddHours(6)}}, "Group", "g")
        Assert.True(System.IO.File.Exists(Snap.Main.BatchDirectory & "Nightly.bat"))
        Dim task = Assert.Single(_sched.GetAllTasks())
        Assert.Same(group, task.cmd)
        Assert.Equal("Nightly.bat", task.Task.Definition.Actions(0).ToString())
    End Sub

    <Fact>
    Public Sub TheDialogSchedulesOneTriggerARunTimeOfTheRepetition()
        Using form As New Snap.frmScheduler2(New ArrayList From {_cmd})
            form.Show()
            form.lvJobs.Items(0).Selected = True
            form.rbWeekly.Checked = True
            form.chkMon.Checked = True
            form.chkWed.Checked = True
            form.chkRepitition.Checked = True
            form.rbMinutes.Checked = True
            form.numInterval.Value = 30
            form.dtpRepStart.Value = Date.Today.AddHours(9)
            form.dtpRepEnd.Value = Date.Today.AddHours(17)
            form.txtName.Text = "Half-hourly"
            form.txtDesc.Text = "export every half hour"
            ' The shared helper calls the form's private click handler by name.
            FiltersFormTests.Click(form, "btnDone_Click", EventArgs.Empty)
        End Using
        Dim task = Assert.Single(_sched.GetAllTasks())
        Assert.Equal(_cmd.ToString(), task.cmd.ToString())
        Dim trigs = task.Task.Definition.Triggers
        ' Repetition from 9:00 to 17:00 every 30 minutes gives one trigger per run time: 8 hours ×
        ' 2 = 16 steps, plus the start, makes 17. Trigger 1 is at 9:30 and trigger 16 is at 17:00.
        Assert.Equal(17, trigs.Count)
        Assert.Equal("At 9:30 AM every Monday, Wednesday of every week", trigs(1).ToString())
        Assert.Equal("At 5:00 PM every Monday, Wednesday of every week", trigs(16).ToString())
        Assert.Equal(TimeSpan.FromMinutes(30), task.repTimeInterval)
        Assert.Equal(Date.Today.AddHours(9), task.repStartTime)
        Assert.Equal(Date.Today.AddHours(17), task.repEndTime)
    End Sub
End Class
