' Schedules a chosen job, either a Command or a MasterJob, as a Windows Task Scheduler task
' through the TaskScheduler library, in wizard form. Group boxes appear step by step: picking a
' job shows the frequency choices, picking Daily, Weekly or Monthly shows the timing panel and
' Next, and Next shows the name and description fields, which decide when Done appears. Control
' handlers copy each selection into the form's fields, and btnDone_Click builds triggers from
' those fields and passes them to Scheduler.CreateTask. The second constructor refills the
' controls from an existing TaskDetails and relies on those same handlers firing as it sets them.
Imports Microsoft.Win32.TaskScheduler

Partial Public Class frmScheduler2
    ''' <summary>
    ''' Holds the Tag of the selected list row, a Command or a MasterJob. It has no declared type,
    ''' so it is Object and the CreateTask call on it is late-bound.
    ''' </summary>
    Public cmd
    ''' <summary>
    ''' Created in LoadJobs and used by btnDone_Click to register the task.
    ''' </summary>
    Dim sched As Scheduler
    Dim freq As Scheduler.Frequency
    Dim months As MonthsOfTheYear
    Dim weeks As WhichWeek
    Dim days As DaysOfTheWeek
    ''' <summary>
    ''' Checked days of the month, 1 to 31, without the Last entry. Stays Nothing until monthlyDays
    ''' raises SelectedItemsChanged.
    ''' </summary>
    Dim dates As Integer()
    ''' <summary>
    ''' Set when the Last entry is checked and passed to MonthlyTrigger together with dates.
    ''' </summary>
    Dim runOnLastDay As Boolean = False
    Dim timeType As Scheduler.TimeTypes
    Dim everyMonth As Boolean = False

    ''' <summary>
    ''' Starts a new schedule with every later step hidden, so the user must pick a job and a
    ''' frequency before going on.
    ''' </summary>
    Sub New(ByVal jobs As ArrayList)
        InitializeComponent()
        GroupBox2.Visible = False
        GroupBox3.Visible = False
        GroupBox4.Visible = False
        btnDone.Visible = False
        btnNext2.Visible = False
        LoadJobs(jobs)
        PrepMonthlyBox()

        FixDTPs()
        ' btnDone_Click has no Handles clause, so each constructor attaches it exactly once.
        AddHandler btnDone.Click, AddressOf btnDone_Click
    End Sub

    ''' <summary>
    ''' Opens an existing task for editing. Because these controls' handlers are already wired by
    ''' InitializeComponent, setting Checked, Text and the flag values below also updates freq, cmd
    ''' and the group visibility.
    ''' </summary>
    Sub New(ByVal jobs As ArrayList, ByVal t As TaskDetails)
        InitializeComponent()

        LoadJobs(jobs)
        FixDTPs()

        txtName.Text = t.Name
        txtDesc.Text = t.Description
        lvJobs.Select()

        PrepMonthlyBox()

        ' Selects every row whose Tag has the same string form as the saved command. Selecting
        ' fires lvJobs_SelectedIndexChanged, which copies the first selected Tag into cmd. With no
        ' match, cmd stays Nothing.
        For index = 0 To lvJobs.Items.Count - 1 Step 1
            Dim item As ListViewItem = lvJobs.Items(index)
            If t.cmd.ToString() = item.Tag.ToString() Then
                lvJobs.Items(index).Selected = True
            End If
        Next

        ' Only the first trigger is read. A repeating weekly task is saved as one trigger per run
        ' time, so its interval and window are restored from the rep fields of t. Declared as
        ' Object, so DaysInterval, WeeksInterval and the other properties are resolved at run
        ' time.
        Dim trig As Object = t.Task.Definition.Triggers.Item(0)
        Select Case trig.TriggerType
            Case TaskTriggerType.Daily
                rbDaily.Select()
                rbDaily.Checked = True
                numRecurs.Text = trig.DaysInterval

            Case TaskTriggerType.Weekly
                rbWeekly.Select()
                rbWeekly.Checked = True
                numRecurs.Text = trig.WeeksInterval
                SelectDays(trig.DaysOfWeek)
                If t.repDesc IsNot Nothing Then
                    Me.chkRepitition.Checked = True
                    ' Calls the handler directly, so the interval and window controls are enabled
                    ' and dtpTime disabled even when setting Checked raised no event.
                    chkRepitition_CheckedChanged(Nothing)
                    If t.reptimeType = Scheduler.TimeTypes.Minute Then
                        Me.rbMinutes.Select()
                        Me.rbMinutes.Checked = True
                        ' CType from Double to Long rounds to the nearest whole number, with ties
                        ' going to the even number. A 90-minute interval saved as Hour reads back
                        ' as 1.5 hours and shows as 2.
                        Me.numInterval.Value = CType(t.repTimeInterval.TotalMinutes, Long)
                    Else
                        Me.rbHours.Select()
                        Me.rbHours.Checked = True
                        Me.numInterval.Value = CType(t.repTimeInterval.TotalHours, Long)
                    End If
                    Me.dtpRepStart.Value = t.repStartTime
                    Me.dtpRepEnd.Value = t.repEndTime
                End If

            Case TaskTriggerType.MonthlyDOW
                ' btnDone_Click reads the months, weeks and days fields, not these controls. Those
                ' fields are filled only by the checklists' SelectedIndexChanged handlers.
                Me.monthlyMonths.CheckedFlagValue = trig.MonthsOfYear
                Me.monthlyOnWeek.CheckedFlagValue = trig.WeeksOfMonth
                Me.monthlyOnDOW.CheckedFlagValue = trig.DaysOfWeek
                Me.rbMonthly.Select()
                Me.rbMonthly.Checked = True
                rbDays.Select()
                rbDays.Checked = True

            Case TaskTriggerType.Monthly
                Me.monthlyMonths.CheckedFlagValue = trig.MonthsOfYear
                For Each day As Integer In trig.DaysOfMonth
                    ' Day n sits at index n - 1 because PrepMonthlyBox adds 1 to 31 in order,
                    ' starting at index 0.
                    Me.monthlyDays.SetItemChecked(day - 1, True)
                Next
                runOnLastDay = trig.RunOnLastDayOfMonth
                If runOnLastDay Then
                    Me.monthlyDays.CheckItems(Function(o) o.Text = "Last", True)
                End If
                Me.rbMonthly.Select()
                Me.rbMonthly.Checked = True
                rbDates.Select()
                rbDates.Checked = True

        End Select

        ' The time of the first run comes from the first trigger's start boundary, converted
        ' through its string form.
        Me.dtpTime.Value = CDate(trig.StartBoundary.ToString())
        ' Moves the window end onto today while keeping its time of day. btnDone_Click uses only
        ' TimeOfDay from this picker.
        Me.dtpRepEnd.Value = Date.Today + Me.dtpRepEnd.Value.TimeOfDay

        ' Skips the Next step, so the name fields and Done are shown at once.
        btnNext2_Click(Nothing, Nothing)
        AddHandler btnDone.Click, AddressOf btnDone_Click
    End Sub
    Private Sub FixDTPs()
        Me.dtpTime.Value = Now()
        ' Default repetition window is 9:00 to 17:00 today.
        Me.dtpRepStart.Value = Date.Today + TimeSpan.FromHours(9)
        Me.dtpRepEnd.Value = Date.Today + TimeSpan.FromHours(17)
    End Sub

    Private Sub PrepMonthlyBox()
        ' Each flag list drops the final entry that InitializeFromTaskEnum adds, so only the
        ' remaining flags can be checked.
        monthlyMonths.InitializeFromTaskEnum(GetType(MonthsOfTheYear))
        monthlyMonths.Items.RemoveAt(monthlyMonths.Items.Count - 1)
        monthlyOnWeek.InitializeFromTaskEnum(GetType(WhichWeek))
        monthlyOnWeek.Items.RemoveAt(monthlyOnWeek.Items.Count - 1)
        monthlyOnDOW.InitializeFromTaskEnum(GetType(DaysOfTheWeek))
        monthlyOnDOW.Items.RemoveAt(monthlyOnDOW.Items.Count - 1)
        For i = 1 To 31 Step 1
            Dim item As New ListControlItem(i)
            item.Text = CStr(i)
            item.Value = i
            monthlyDays.Items.Add(item)
        Next

        ' The Last item's Value is the string "Last". monthlyDays_SelectedItemsChanged uses it to
        ' set runOnLastDay instead of adding a date.
        Dim lastItem As New ListControlItem("Last", Nothing)
        lastItem.Text = "Last"
        lastItem.Value = "Last"
        monthlyDays.Items.Add(lastItem)
    End Sub

    ''' <summary>
    ''' Checks one box per set flag. And leaves a nonzero Integer, which converts to True. For
    ''' example, days = 34 (Monday 2 + Friday 32) checks only chkMon and chkFri.
    ''' </summary>
    Private Sub SelectDays(ByVal days As Integer)
        ' 2^0 Sunday 
        ' 2^1 Monday
        ' 2^2 Tuesday
        ' 2^3 Wednesday
        ' 2^4 Thursday
        ' 2^5 Friday
        ' 2^6 Saturday
        chkSat.Checked = days And DaysOfTheWeek.Saturday
        chkFri.Checked = days And DaysOfTheWeek.Friday
        chkThurs.Checked = days And DaysOfTheWeek.Thursday
        chkWed.Checked = days And DaysOfTheWeek.Wednesday
        chkTues.Checked = days And DaysOfTheWeek.Tuesday
        chkMon.Checked = days And DaysOfTheWeek.Monday
        chkSun.Checked = days And DaysOfTheWeek.Sunday
    End Sub
    ''' <summary>
    ''' Each row starts with an empty first column, and its SubItems fill the columns after it. The
    ''' Tag keeps the job object that becomes cmd when the row is selected.
    ''' </summary>
    Private Sub LoadJobs(ByVal jobs As ArrayList)
        sched = New Scheduler
        sched.GetAllTasks()
        For Each cmd As Command In jobs
            Dim li As New ListViewItem

            li.SubItems.Add(cmd.Direction.ToString())
            li.SubItems.Add(cmd.DataType)
            li.SubItems.Add(cmd.Columns)
            li.SubItems.Add(cmd.FileName)
            li.Tag = cmd
            Me.lvJobs.Items.Add(li)
        Next

        For Each mj As MasterJob In MasterJob.GetAllJobs()
            Dim li As New ListViewItem
            ' Master jobs have no direction, type or file, so fixed labels and a dash placeholder
            ' fill those columns.
            li.SubItems.Add("MASTER")
            li.SubItems.Add("JOB")
            li.SubItems.Add(mj.Name)
            li.SubItems.Add("-----")
            li.Tag = mj
            Me.lvJobs.Items.Add(li)
        Next
    End Sub

    Private Sub lvJobs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvJobs.SelectedIndexChanged
        ' Deselecting every row leaves cmd at its last value. GroupBox2 is shown either way.
        If lvJobs.SelectedItems.Count > 0 Then
            cmd = lvJobs.SelectedItems.Item(0).Tag
        End If
        GroupBox2.Visible = True
    End Sub

    Private Sub rbDaily_CheckedChanged(ByVal e As EventArgs) Handles rbDaily.CheckedChanged
        If rbDaily.Checked = True Then
            panelWeekly.Visible = False
            panelMonthly.Visible = False
            panelRecurs.Visible = True
            lblRecurType.Text = "days"
            freq = Scheduler.Frequency.Daily
            dtpTime.Enabled = True
            GroupBox3.Visible = True
            btnNext2.Visible = True
        End If
    End Sub

    Private Sub rbWeekly_CheckedChanged(ByVal e As EventArgs) Handles rbWeekly.CheckedChanged
        If rbWeekly.Checked = True Then
            panelWeekly.Visible = True
            panelMonthly.Visible = False
            panelRecurs.Visible = True
            lblRecurType.Text = "weeks"
            freq = Scheduler.Frequency.Weekly
            ' Sets dtpTime's enabled state from the repetition checkbox, since a repeating weekly
            ' run ignores the single time.
            chkRepitition_CheckedChanged(Nothing)
            GroupBox3.Visible = True
            btnNext2.Visible = True
        End If
    End Sub

    Private Sub rbMonthly_CheckedChanged(ByVal e As EventArgs) Handles rbMonthly.CheckedChanged
        If rbMonthly.Checked = True Then
            panelWeekly.Visible = False
            panelMonthly.Visible = True
            panelRecurs.Visible = False
            lblRecurType.Text = "months"
            freq = Scheduler.Frequency.Monthly
            dtpTime.Enabled = True
            GroupBox3.Visible = True
            btnNext2.Visible = True
        End If
    End Sub

    Private Sub rbDates_CheckedChanged(ByVal e As EventArgs) Handles rbDates.CheckedChanged
        If rbDates.Checked = True Then
            monthlyOnWeek.Enabled = False
            monthlyOnDOW.Enabled = False
            monthlyDays.Enabled = True
        End If
    End Sub

    Private Sub rbDays_CheckedChanged(ByVal e As EventArgs) Handles rbDays.CheckedChanged
        If rbDays.Checked = True Then
            monthlyOnWeek.Enabled = True
            monthlyOnDOW.Enabled = True
            monthlyDays.Enabled = False
        End If
    End Sub

    Private Sub rbMinutes_CheckedChanged(ByVal e As EventArgs) Handles rbMinutes.CheckedChanged
        timeType = Scheduler.TimeTypes.Minute
    End Sub

    Private Sub rbHours_CheckedChanged(ByVal e As EventArgs) Handles rbHours.CheckedChanged
        timeType = Scheduler.TimeTypes.Hour
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Registers the chosen job with one trigger per run time: with repetition (weekly only) every
    ''' numInterval minutes or hours from dtpRepStart to dtpRepEnd, otherwise dtpTime alone. An
    ''' edited job's old task is replaced, since CreateTask first deletes the parts of its hash.
    ''' </summary>
    Private Sub btnDone_Click(sender As Object, e As EventArgs)
        ' Example with 30 minutes from 9:00 to 17:00: the loop adds 9:00, 9:30 and so on through
        ' 17:00, which is 17 times. Because the loop tests at the bottom, one time is always
        ' added. An end before the start yields only the start, and the Ticks > 0 test ends the
        ' loop when the interval is zero.
        Dim times As New List(Of DateTime)
        Dim repDetails As TaskDetails = Nothing
        If freq = Scheduler.Frequency.Weekly AndAlso chkRepitition.Checked Then
            Dim interval As TimeSpan = If(timeType = Scheduler.TimeTypes.Minute, TimeSpan.FromMinutes(numInterval.Value), TimeSpan.FromHours(numInterval.Value))
            Dim repStart As DateTime = Date.Today + dtpRepStart.Value.TimeOfDay
            Dim repEnd As DateTime = Date.Today + dtpRepEnd.Value.TimeOfDay
            Dim runAt As DateTime = repStart
            Do
                times.Add(runAt)
                runAt += interval
            Loop While interval.Ticks > 0 AndAlso runAt <= repEnd
            ' The fifth description field, read back by Scheduler.ParseDescriptionFields:
            ' "00:30:00 Minute 12/1/2014 9:00:00 AM 12/1/2014 5:00:00 PM".
            repDetails = New TaskDetails
            repDetails.repDesc = interval.ToString() & " " & timeType.ToString() & " " & repStart.ToString() & " " & repEnd.ToString()
        Else
            times.Add(dtpTime.Value)
        End If

        ' Stays 0 when no day box is checked.
        Dim weekDays As DaysOfTheWeek = 0
        If chkSun.Checked Then weekDays = weekDays Or DaysOfTheWeek.Sunday
        If chkMon.Checked Then weekDays = weekDays Or DaysOfTheWeek.Monday
        If chkTues.Checked Then weekDays = weekDays Or DaysOfTheWeek.Tuesday
        If chkWed.Checked Then weekDays = weekDays Or DaysOfTheWeek.Wednesday
        If chkThurs.Checked Then weekDays = weekDays Or DaysOfTheWeek.Thursday
        If chkFri.Checked Then weekDays = weekDays Or DaysOfTheWeek.Friday
        If chkSat.Checked Then weekDays = weekDays Or DaysOfTheWeek.Saturday

        Dim trigs As New List(Of Trigger)
        For Each runAt As DateTime In times
            Dim trig As Trigger
            Select Case freq
                Case Scheduler.Frequency.Daily
                    trig = New DailyTrigger(numRecurs.Value)
                Case Scheduler.Frequency.Weekly
                    trig = New WeeklyTrigger(weekDays, numRecurs.Value)
                ' When rbDays is checked, the trigger uses the months, weeks and days flag fields.
                ' Otherwise it uses the dates list, the months and the Last flag.
                Case Else
                    If rbDays.Checked Then
                        trig = New MonthlyDOWTrigger(days, months, weeks)
                    Else
                        trig = New MonthlyTrigger(dates, months, runOnLastDay)
                    End If
            End Select
            ' Every trigger in the list is built the same way and differs only in its start
            ' boundary.
            trig.StartBoundary = runAt
            trigs.Add(trig)
        Next

        Try
            ' cmd is a Command or a MasterJob; the matching CreateTask overload is picked at run time.
            sched.CreateTask(cmd, trigs, txtName.Text, txtDesc.Text, repDetails)
        Catch ex As Exception
            ' On failure the form stays open, so the user can change the settings and press Done
            ' again.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub monthlyMonths_SelectedIndexChanged(sender As Object, e As EventArgs) Handles monthlyMonths.SelectedIndexChanged
        Me.months = CType(Me.monthlyMonths.CheckedFlagValue, MonthsOfTheYear)
    End Sub

    Private Sub monthlyOnWeek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles monthlyOnWeek.SelectedIndexChanged
        Me.weeks = CType(Me.monthlyOnWeek.CheckedFlagValue, WhichWeek)
    End Sub

    Private Sub monthlyOnDOW_SelectedIndexChanged(sender As Object, e As EventArgs) Handles monthlyOnDOW.SelectedIndexChanged
        Me.days = CType(Me.monthlyOnDOW.CheckedFlagValue, DaysOfTheWeek)
    End Sub

    ''' <summary>
    ''' Rebuilds dates from scratch on each change. For example, checking 1, 15 and Last gives dates
    ''' {1, 15} and sets runOnLastDay to True.
    ''' </summary>
    Private Sub monthlyDays_SelectedItemsChanged(sender As Object, e As EventArgs) Handles monthlyDays.SelectedItemsChanged
        Dim daysList As New List(Of Integer)(31)
        runOnLastDay = False
        For index = 0 To Me.monthlyDays.SelectedItems.Length - 1 Step 1
            If CType(monthlyDays.SelectedItems(index), TextValueItem(Of Object)).Value.ToString() = "Last" Then
                runOnLastDay = True
            Else
                daysList.Add(CType(monthlyDays.SelectedItems(index), TextValueItem(Of Object)).Value)
            End If
        Next
        Me.dates = daysList.ToArray()
    End Sub

    ''' <summary>
    ''' Enables or disables the repetition controls as a group and does the opposite for the single
    ''' start time.
    ''' </summary>
    Private Sub chkRepitition_CheckedChanged(sender As Object) Handles chkRepitition.CheckedChanged
        numInterval.Enabled = chkRepitition.Checked
        rbMinutes.Enabled = chkRepitition.Checked
        rbHours.Enabled = chkRepitition.Checked
        dtpRepStart.Enabled = chkRepitition.Checked
        dtpRepEnd.Enabled = chkRepitition.Checked
        dtpTime.Enabled = Not (chkRepitition.Checked)
    End Sub

    ''' <summary>
    ''' Reveals the last step, with name, description and Done, and hides Next so it is used only
    ''' once.
    ''' </summary>
    Private Sub btnNext2_Click(sender As Object, e As EventArgs) Handles btnNext2.Click
        GroupBox4.Visible = True
        btnNext2.Visible = False
    End Sub

    ''' <summary>
    ''' Done is shown only while both the name and the description are non-empty.
    ''' txtDesc_TextChanged applies the same rule, so editing either box updates it.
    ''' </summary>
    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        If txtName.Text.Length > 0 AndAlso txtDesc.Text.Length > 0 Then
            btnDone.Visible = True
        Else
            btnDone.Visible = False
        End If
    End Sub

    Private Sub txtDesc_TextChanged(sender As Object, e As EventArgs) Handles txtDesc.TextChanged
        If txtName.Text.Length > 0 AndAlso txtDesc.Text.Length > 0 Then
            btnDone.Visible = True
        Else
            btnDone.Visible = False
        End If
    End Sub

    Private Sub rbDaily_CheckedChanged(sender As Object) Handles rbDaily.CheckedChanged

    End Sub

    Private Sub rbWeekly_CheckedChanged(sender As Object) Handles rbWeekly.CheckedChanged

    End Sub

    Private Sub rbMonthly_CheckedChanged(sender As Object) Handles rbMonthly.CheckedChanged

    End Sub

    Private Sub rbDays_CheckedChanged(sender As Object) Handles rbDays.CheckedChanged

    End Sub

    Private Sub rbDates_CheckedChanged(sender As Object) Handles rbDates.CheckedChanged

    End Sub

    Private Sub rbMinutes_CheckedChanged(sender As Object) Handles rbMinutes.CheckedChanged

    End Sub

    Private Sub rbHours_CheckedChanged(sender As Object) Handles rbHours.CheckedChanged

    End Sub
End Class
