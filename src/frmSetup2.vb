' A settings and job-management form: it stores the login and website settings, keeps a list of
' jobs in Jobs.lst, shows the scheduled tasks and master jobs built from those jobs, and runs a
' single job or a master job on a background worker behind a progress overlay. The job, task and
' master-job tabs stay hidden until username, password and website are all filled in, and saving
' the settings brings them back. alJobs holds the parsed jobs in the same order as the lvJobs rows
' and the file lines, so every handler turns the selected row index straight into an alJobs index.
' A run routes errors to the result box of its own tab through SetErrorDestination, and
' worker_RunWorkerCompleted reports success only if that box is still empty.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Imports System.Drawing


Public Class frmSetup2

    ''' <summary>
    ''' Command objects in file order; an index into this list must match a row index of lvJobs,
    ''' which UpdateList keeps true by rebuilding every row from this list.
    ''' </summary>
    Private WithEvents alJobs As New ArrayList
    ''' <summary>
    ''' Shared by single-job and master-job runs; the tabs stay disabled while it runs, so only one
    ''' run starts at a time.
    ''' </summary>
    Private WithEvents worker As New CustomBackgroundWorker
    ''' <summary>
    ''' Every ListViewItem that UpdateList creates is appended here on each rebuild.
    ''' </summary>
    Private alJobLines As New ArrayList
    ''' <summary>
    ''' Recreated as a new Scheduler before each use rather than kept between calls.
    ''' </summary>
    Private sched As Scheduler
    ''' <summary>
    ''' Overlay for the current run, created by RunJob or RunMasterJob and disposed in
    ''' worker_RunWorkerCompleted.
    ''' </summary>
    Private progress As userControlProgress

    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUsername.Text = mySettings.Username
        txtHost.Text = mySettings.Website
        ' The stored password bytes are decoded with the same Unicode encoding btnSave_Click uses
        ' to encode them, and only when a username is stored.
        If Not mySettings.Username Is Nothing Then
            txtPassword.Text = Encoding.Unicode.GetString(mySettings.Password)
        End If
        Dim tablePanel As New TableLayoutPanel
        tablePanel.Dock = DockStyle.Fill
        tablePanel.Padding = New Padding(5)
        tablePanel.TabStop = True
        Dim lbl As New Label
        lbl.Text = "Website"
        lbl.TextAlign = ContentAlignment.BottomLeft
        lbl.Font = New Font(lbl.Font, FontStyle.Bold)
        tablePanel.Controls.Add(lbl, 0, 0)
        ' txtHost moves from its designer parent into this table, because a control can have only
        ' one parent.
        tablePanel.Controls.Add(txtHost, 1, 0)
        Dim lblNote As New Label
        lblNote.Text = "Do not change from default (""ws.dataservice.example"") unless instructed"
        lblNote.Font = New Font(lblNote.Font, FontStyle.Italic)
        lblNote.Width = 400
        tablePanel.Controls.Add(lblNote, 0, 1)
        tablePanel.SetColumnSpan(lblNote, 2)

        acc.Add(tablePanel, "Advanced Setup")

        ' If any of the three connection fields is empty, the tabs that need a connection are
        ' removed; btnSave_Click puts them back once the settings are saved.
        If txtUsername.Text = "" OrElse txtPassword.Text = "" OrElse txtHost.Text = "" Then
            TabControl1.TabPages.Remove(tabJobs)
            TabControl1.TabPages.Remove(tabTools)
            TabControl1.TabPages.Remove(tabMasterJobs)
            TabControl1.TabPages.Remove(tabSched)
        Else
            LoadJobs()
            LoadTasks()
            LoadMasterJobs()
        End If

    End Sub

    ''' <summary>
    ''' Fills the checkbox's bounds with the yellow brush on a Graphics object created for the form;
    ''' the Using blocks dispose both the Graphics and the brush.
    ''' </summary>
    Private Sub paintOverride(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim chkBox As CheckBox = sender
        Using g As Graphics = CreateGraphics()
            Using sb As New SolidBrush(ScoutColors.Yellow)
                g.FillRectangle(sb, chkBox.Bounds)
            End Using
        End Using
    End Sub

#Region "Jobs"


    ''' <summary>
    ''' Rebuilds lvJobs from alJobs, then restores the selection. With 5 rows and row 4 deleted,
    ''' selIndex is 4 and the new count is 4, so 4 &lt; 3 fails and the new last row, index 3, is
    ''' selected. If nothing was selected, nothing is selected afterwards.
    ''' </summary>
    Private Sub UpdateList()
        Dim selIndex As Integer = -1
        If lvJobs.SelectedItems.Count > 0 Then
            selIndex = lvJobs.SelectedItems(0).Index
        End If
        lvJobs.Items.Clear()
        For Each cmd As Command In alJobs
            Dim lvi As New ListViewItem
            ' Each row is built with an empty first column, then Direction, then either FTP
            ' direction and host or data type and columns, then the file name.
            lvi.UseItemStyleForSubItems = False
            lvi.SubItems.Add(cmd.Direction.ToString)
            If cmd.Direction = Direction.FTP Then
                lvi.SubItems.Add(cmd.FtpDirection)
                lvi.SubItems.Add(cmd.FtpHost)
            Else
                lvi.SubItems.Add(cmd.DataType)
                lvi.SubItems.Add(cmd.Columns)
            End If
            lvi.SubItems.Add(cmd.FileName)
            alJobLines.Add(lvi)
            lvJobs.Items.Add(lvi)
        Next
        If selIndex <> -1 Then
            If selIndex < lvJobs.Items.Count - 1 Then
                lvJobs.SelectedIndices.Add(selIndex)
            Else
                'if selIndex = last item in list before deletion then select last item (same as item deleted)
                If lvJobs.Items.Count > 0 Then
                    lvJobs.SelectedIndices.Add(lvJobs.Items.Count - 1)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Parses Jobs.lst one line per job. Blank lines are skipped, and a line that Command cannot
    ''' parse is reported through SetError and dropped, so the remaining jobs still load.
    ''' </summary>
    Private Sub LoadJobs()
        Dim jobsFile As String = SettingsDirectory + "\Jobs.lst"
        If File.Exists(jobsFile) Then
            Dim reader As StreamReader = New StreamReader(jobsFile)
            Dim strline As String = reader.ReadLine
            While strline IsNot Nothing
                If strline <> "" Then
                    'create command from line of text and add it to list
                    Try
                        Dim cmd As Command = New Command(strline)
                        alJobs.Add(cmd)
                    Catch ex As Exception
                        SetError("Could not load job" + Chr(13) + Chr(10) + "'" + strline + "'", Errors.FileError, Nothing)
                    End Try
                End If
                strline = reader.ReadLine
            End While
            reader.Close()
        End If
        UpdateList()
        ' Called with no sender to set the Run, Edit and Delete buttons for the initial selection
        ' state.
        lvJobs_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes each job's ToString text on its own ASCII line, which is the form LoadJobs passes
    ''' back to New Command, so the file order follows alJobs.
    ''' </summary>
    Private Sub SaveJobs()
        Dim jobsFile As String = SettingsDirectory + "\Jobs.lst"
        If File.Exists(jobsFile) Then
            File.Delete(jobsFile)
        End If
        Dim writer As StreamWriter = New StreamWriter(jobsFile, False, Encoding.ASCII)

        For Each cmd As Command In alJobs
            writer.WriteLine(cmd.ToString)
        Next
        writer.Close()
    End Sub

    ''' <summary>
    ''' OK adds the new job. Retry also adds and saves it, then opens a second dialog on that job.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim frm As frmJob2 = New frmJob2()
        Dim dr As DialogResult = frm.ShowDialog()
        If dr = Windows.Forms.DialogResult.OK Then
            alJobs.Add(frm.cmd)
            UpdateList()
            SaveJobs()
        ElseIf dr = Windows.Forms.DialogResult.Retry Then
            alJobs.Add(frm.cmd)
            UpdateList()
            SaveJobs()
            Dim frm2 As frmJob2 = New frmJob2(frm.cmd.ToString)
            ' The second dialog edits the job just added, as Edit does.
            If frm2.ShowDialog() = DialogResult.OK Then
                ' The job added above is the last entry, so Count - 1 replaces it in place.
                alJobs.Item(alJobs.Count - 1) = frm2.cmd
                SaveJobs()
                UpdateList()
            End If
        End If
    End Sub

    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        If lvJobs.SelectedItems.Count >= 1 Then
            ' Errors from the run are written to txtResult, which worker_RunWorkerCompleted then
            ' checks.
            SetErrorDestination(txtResult, True)
            Dim ind As Integer = lvJobs.SelectedItems(0).Index
            Dim cmd As Command = alJobs.Item(ind)
            RunJob(cmd)
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If lvJobs.SelectedItems.Count >= 1 Then
            Dim ind As Integer = lvJobs.SelectedItems(0).Index
            Dim cmd As Command = alJobs.Item(ind)
            Dim frm As New frmJob2(cmd.ToString)
            If frm.ShowDialog = DialogResult.OK Then
                ' The edited job replaces the old one at the same index, so its row position and
                ' file line stay the same.
                alJobs.Item(ind) = frm.cmd
                SaveJobs()
                UpdateList()
            End If
        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvJobs.SelectedItems.Count >= 1 Then
            Dim ind As Integer = lvJobs.SelectedItems(0).Index
            If MsgBox("Are you sure you wish to delete this job?" + Chr(13) + Chr(10) + "This will also delete any scheduled tasks for this job.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                sched = New Scheduler
                ' The task hash is taken from the job object, so the scheduled task must be
                ' deleted before the job is removed from alJobs.
                sched.DeleteTask(sched.GetTaskHash(alJobs(ind)), 1, False)
                alJobs.RemoveAt(ind)
                SaveJobs()
                UpdateList()
                ' Reloaded because the list of tasks may have changed with the job's deletion.
                LoadTasks()
            End If
        End If
    End Sub

    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        ' Runs the Tools-tab test so both buttons share one code path, then shows the result that
        ' test left in lblToolResult.
        btnTestConnection2_Click(Nothing, Nothing)
        MsgBox(lblToolResult.Text)
    End Sub

    Private Sub btnTestConnection2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection2.Click
        lblToolResult.Text = ""
        SetErrorDestination(lblToolResult, True)
        ' Uses the values currently in the text boxes, not the saved settings, so unsaved
        ' credentials can be tested.
        Dim conn As New Connector(txtHost.Text, txtUsername.Text, txtPassword.Text, 120, Nothing, Nothing)
        conn.RunTest()
        ' An empty label means no error was written to it during RunTest.
        If lblToolResult.Text = "" Then
            lblToolResult.Text = "Connection Successful."
        End If
    End Sub

    Private Sub btnCheckQuota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckQuota.Click
        Dim conn As New Connector
        ' The first table of the quota DataSet is turned by Output.BuildTable into the label's
        ' text.
        lblToolResult.Text = Output.BuildTable((conn.GetQuota().Tables(0)))
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            mySettings.Username = txtUsername.Text
            mySettings.Password = Encoding.Unicode.GetBytes(txtPassword.Text)
            mySettings.Website = txtHost.Text
            mySettings.Save()
            ' Runs only when the tabs were removed at load. Inserting each one at index 0 in
            ' reverse gives the order Jobs, Master Jobs, Scheduler, Tools, and only then are the
            ' lists loaded.
            If Not TabControl1.TabPages.Contains(tabJobs) Then
                TabControl1.TabPages.Insert(0, tabTools)
                TabControl1.TabPages.Insert(0, tabSched)
                TabControl1.TabPages.Insert(0, tabMasterJobs)
                TabControl1.TabPages.Insert(0, tabJobs)
                LoadJobs()
                LoadTasks()
                LoadMasterJobs()
            End If
            MsgBox("Settings successfully saved")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub lvJobs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvJobs.SelectedIndexChanged
        If lvJobs.SelectedItems.Count > 0 Then
            btnDelete.Enabled = True
            btnRun.Enabled = True
            btnEdit.Enabled = True
            ' Bounds check so that a row with no matching alJobs entry shows no command text.
            If lvJobs.SelectedItems(0).Index >= 0 AndAlso lvJobs.SelectedItems(0).Index < alJobs.Count Then
                Dim cmd As Command = CType(alJobs.Item(lvJobs.SelectedItems(0).Index), Command)
                txtCommand.Text = cmd.ToString
            End If
        Else
            btnDelete.Enabled = False
            btnRun.Enabled = False
            btnEdit.Enabled = False
        End If
    End Sub

#End Region

#Region "Tasks & Scheduler"

    Private Sub lvTasks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvTasks.SelectedIndexChanged
        If lvTasks.SelectedItems.Count > 0 Then
            btnSchedEdit.Enabled = True
            btnSchedDelete.Enabled = True
        Else
            btnSchedEdit.Enabled = False
            btnSchedDelete.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Lists only tasks whose name has a fourth underscore-separated field that parses as 1; a
    ''' field that fails to parse leaves num at 0, and that task is skipped.
    ''' </summary>
    Private Sub LoadTasks()
        lvTasks.Items.Clear()
        sched = New Scheduler
        Dim tasks As List(Of TaskDetails) = sched.GetAllTasks()
        ' tasks.Count is used as a Boolean here, so any nonzero count is treated as true.
        If Not tasks Is Nothing AndAlso tasks.Count Then
            For Each task As TaskDetails In tasks
                Dim split() As String = task.Task.Name.Split("_")
                Dim num As Integer
                Integer.TryParse(split(3), num)
                If num = 1 Then
                    Dim lvi As New ListViewItem
                    lvi.UseItemStyleForSubItems = False
                    lvi.SubItems.Add(task.Name)
                    lvi.SubItems.Add(task.Description)
                    ' The schedule text starts from the first trigger's string form.
                    Dim runsOn As String = task.Task.Definition.Triggers(0).ToString
                    If task.repTimeInterval.Ticks > 0 Then
                        ' The end time of day in the current culture, with or without a designator.
                        Dim endTime As String = task.repEndTime.ToLongTimeString
                        Dim time As Integer
                        ' Minute means minutes, anything else means hours. Assigning to
                        ' Integer rounds half to even, so 1.5 hours shows as 2 and 2.5 hours also
                        ' shows as 2.
                        If task.reptimeType = Scheduler.TimeTypes.Minute Then
                            time = task.repTimeInterval.TotalMinutes
                        Else
                            time = task.repTimeInterval.TotalHours
                        End If
                        ' With a 30-minute interval and type Minute this adds ", repeating every
                        ' 30 minute", and the next line adds "s" because 30 > 1; an interval of 1
                        ' stays singular.
                        runsOn += ", repeating every " & time & " " & task.reptimeType.ToString.ToLower
                        If time > 1 Then runsOn += "s"
                        runsOn += " until " & endTime
                    End If
                    lvi.SubItems.Add(runsOn)
                    ' The TaskDetails is kept in Tag so the edit and delete handlers can reach it.
                    lvi.Tag = task
                    lvTasks.Items.Add(lvi)
                End If
            Next
        End If
    End Sub

    Private Sub btnSchedAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchedAdd.Click
        ' The scheduler dialog gets the job list to choose from, and the task list is reloaded
        ' whatever the dialog's result.
        Dim frmScheduler As New frmScheduler2(alJobs)
        frmScheduler.ShowDialog()
        LoadTasks()
    End Sub

    Private Sub btnSchedEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchedEdit.Click
        If lvTasks.SelectedItems.Count > 0 Then
            Dim frmScheduler As New frmScheduler2(alJobs, lvTasks.SelectedItems(0).Tag)
            frmScheduler.ShowDialog()
            LoadTasks()
        End If
    End Sub

    Private Sub btnSchedDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchedDelete.Click
        If lvTasks.SelectedItems.Count > 0 Then
            If MsgBox("Are you sure you wish to delete this task?" + Chr(13) + Chr(10) + "Deleting this task will not delete the base job.", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                sched = New Scheduler
                ' Tag holds the TaskDetails set in LoadTasks; task and its cmd are late-bound
                ' here.
                Dim task = lvTasks.SelectedItems(0).Tag
                sched.DeleteTask(sched.GetTaskHash(task.cmd), 1, True)
                Dim jobObj = task.cmd
                ' A task for a master job also has a batch file named after the master job in
                ' BatchDirectory, which is deleted with it.
                If TypeOf (jobObj) Is MasterJob Then
                    Dim masterName As String = CType(jobObj, MasterJob).Name
                    File.Delete(BatchDirectory & masterName & ".bat")
                End If
                LoadTasks()
            End If
        End If
    End Sub

#End Region

#Region "MasterJobs"

    ''' <summary>
    ''' One row per master job: its name and a summary of its commands as "Direction DataType" pairs
    ''' joined by ", ".
    ''' </summary>
    Private Sub LoadMasterJobs()
        lvMJ.Items.Clear()
        Dim jobs As List(Of MasterJob) = MasterJob.GetAllJobs()
        If Not jobs Is Nothing AndAlso jobs.Count Then
            For Each mj As MasterJob In jobs
                Dim jobString As String = ""
                For Each str As String In mj.GetAllCommands
                    Dim cmd As Command = New Command(str)
                    jobString = jobString + cmd.Direction.ToString + " " + cmd.DataType + ", "
                Next
                ' Cuts the ", " that the loop leaves after the last pair.
                jobString = jobString.Substring(0, jobString.Length - 2)
                Dim lvi As New ListViewItem(New String() {mj.Name, jobString})
                lvMJ.Items.Add(lvi)
            Next
        End If
        ' Resets the Run, Edit and Delete buttons, because clearing the list dropped any
        ' selection.
        lvMJ_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub lvMJ_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvMJ.SelectedIndexChanged
        If lvMJ.SelectedItems.Count > 0 Then
            btnMJDelete.Enabled = True
            btnMJRun.Enabled = True
            btnMJEdit.Enabled = True
        Else
            btnMJDelete.Enabled = False
            btnMJRun.Enabled = False
            btnMJEdit.Enabled = False
        End If
    End Sub

    Private Sub btnMJDelete_Click(sender As Object, e As System.EventArgs) Handles btnMJDelete.Click
        If lvMJ.SelectedItems.Count >= 1 Then
            ' The row index is used as an index into the MasterJob store, which works because
            ' LoadMasterJobs adds the rows in GetAllJobs order.
            Dim ind As Integer = lvMJ.SelectedItems(0).Index
            If MsgBox("Are you sure you wish to delete this master job?" + Chr(13) + Chr(10) + "This will delete any scheduled tasks for it.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                sched = New Scheduler
                ' The task hash is taken from the master job, so the task is deleted before the
                ' job is removed.
                sched.DeleteTask(sched.GetTaskHash(MasterJob.GetJob(ind)), 1, True)
                MasterJob.RemoveJobAt(ind)
                LoadMasterJobs()
                LoadTasks()
            End If
        End If
    End Sub

    Private Sub btnMJRun_Click(sender As Object, e As System.EventArgs) Handles btnMJRun.Click
        If lvMJ.SelectedItems.Count >= 1 Then
            SetErrorDestination(txtMJResult, True)
            Dim ind As Integer = lvMJ.SelectedItems(0).Index
            Dim mj As MasterJob = MasterJob.GetJob(ind)
            RunMasterJob(mj)
        End If
    End Sub

    Private Sub btnMJAdd_Click(sender As Object, e As System.EventArgs) Handles btnMJAdd.Click
        Dim frm As New frmMasterJob()
        ' The form receives the job list through Tag so a master job can be built from existing
        ' jobs.
        frm.Tag = alJobs
        Dim dr = frm.ShowDialog
        If dr = DialogResult.OK Then
            LoadMasterJobs()
        End If

    End Sub

    Private Sub btnMJEdit_Click(sender As Object, e As System.EventArgs) Handles btnMJEdit.Click
        ' Reads the selected row without a check; the Edit button is only enabled while a row is
        ' selected.
        Dim frm As New frmMasterJob(MasterJob.GetJob(lvMJ.SelectedItems(0).Index))
        frm.Tag = alJobs
        ' Tells the form which stored master job it is editing.
        frm.edittingIndex = lvMJ.SelectedItems(0).Index
        Dim dr = frm.ShowDialog
        If dr = DialogResult.OK Then
            LoadMasterJobs()
        End If
    End Sub

#End Region

#Region "Job Threading"

    ''' <summary>
    ''' Centers the overlay on the form: for an 800x600 form and a 300x100 overlay it is placed at
    ''' (250, 250). Anchor None keeps it centered when the form is resized. The tabs stay disabled
    ''' until worker_RunWorkerCompleted re-enables them.
    ''' </summary>
    Private Sub RunJob(ByVal cmd As Command)
        progress = New userControlProgress(worker)
        Controls.Add(progress)
        progress.Location = New Point(CInt(Size.Width / 2 - progress.Size.Width / 2), CInt(Size.Height / 2 - progress.Size.Height / 2))
        progress.Anchor = AnchorStyles.None
        progress.BringToFront()
        TabControl1.Enabled = False
        worker.RunWorkerAsync(cmd)
    End Sub

    ''' <summary>
    ''' Same overlay and tab locking as RunJob, but the worker receives the MasterJob.
    ''' </summary>
    Private Sub RunMasterJob(ByVal mj As MasterJob)
        progress = New userControlProgress(worker)
        Controls.Add(progress)
        progress.Location = New Point(CInt(Size.Width / 2 - progress.Size.Width / 2), CInt(Size.Height / 2 - progress.Size.Height / 2))
        progress.Anchor = AnchorStyles.None
        progress.BringToFront()
        TabControl1.Enabled = False
        worker.RunWorkerAsync(mj)
    End Sub


    ''' <summary>
    ''' Runs on the worker thread and picks the work by argument type: a Command runs directly, a
    ''' PrintQueue executes, and anything else is treated late-bound as a master job.
    ''' </summary>
    Private Sub worker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles worker.DoWork
        worker.WorkerReportsProgress = True
        worker.WorkerSupportsCancellation = True

        Try
            If TypeOf (e.Argument) Is Command Then
                e.Argument.Run(worker)
            ElseIf TypeOf (e.Argument) Is PrintQueue Then
                e.Argument.Execute()
            Else
                ' The master job's commands are parsed from their text and run one after another
                ' on the same worker.
                For Each str As String In e.Argument.GetAllCommands
                    Dim cmd As Command = New Command(str)
                    cmd.Run(worker)
                Next
                ' With doCleanUp set, each command's output file and the .keys and .retry files
                ' for its data type in AppDirectory are deleted after all commands have run.
                If e.Argument.doCleanUp Then
                    For Each str As String In e.Argument.GetAllCommands
                        Dim cmd As Command = New Command(str)
                        File.Delete(cmd.FileName)
                        File.Delete(AppDirectory & cmd.DataType & ".keys")
                        File.Delete(AppDirectory & cmd.DataType & ".retry")
                    Next
                End If
            End If
        Catch ex As Exception
            ' Goes to the result box of the tab the job was run from, so that
            ' worker_RunWorkerCompleted does not report success.
            SetError(ex.Message, Errors.ImportError)
        Finally
            ' Signalled in Finally so that it is set whether the work succeeded or threw.
            worker.AutoResetEvent.Set()
        End Try

    End Sub

    Private Sub worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles worker.RunWorkerCompleted
        ' Disposing the overlay removes it from the form.
        progress.Dispose()
        ' The result box of the tab the job was run from: the Jobs or the Job Groups tab.
        Dim txtResult As Control = GetErrorDestination()
        TabControl1.Enabled = True
        ' An empty result box means no error was routed to it during the run.
        If txtResult.Text = "" Then
            txtResult.Text = "Job succeeded."
        Else
            MsgBox("Job completed. See result for more information.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub worker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles worker.ProgressChanged
        ' The worker's UserState becomes the overlay's status text, and its percentage becomes the
        ' progress value.
        progress.Status = e.UserState
        progress.Progress = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Shows the same overlay as RunJob and disables the tabs but starts no work, so nothing here
    ''' re-enables the tabs.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        progress = New userControlProgress(worker)
        Controls.Add(progress)
        progress.Location = New Point(CInt(Size.Width / 2 - progress.Size.Width / 2), CInt(Size.Height / 2 - progress.Size.Height / 2))
        progress.Anchor = AnchorStyles.None
        progress.BringToFront()
        TabControl1.Enabled = False
    End Sub

#End Region

    Private Sub panelResult_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelResult.Paint

    End Sub
End Class
