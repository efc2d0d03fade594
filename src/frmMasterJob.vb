Public Class frmMasterJob
    ''' <summary>
    ''' -1 means a new set; any other value is the index of the set being edited, which is replaced
    ''' on save.
    ''' </summary>
    Public edittingIndex As Integer = -1

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal mj As MasterJob)
        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        txtName.Text = mj.Name
        chkClean.Checked = mj.doCleanUp
        ' Each stored command string is rebuilt into a Command and kept in the row's Tag, which
        ' Done reads back when saving.
        For Each cmd As String In mj._cmdList
            Dim c As Command = New Command(cmd)
            Dim item As New ListViewItem(New String() {c.Direction.ToString, c.DataType, c.Columns, c.FileName})
            item.Tag = c
            lvAdded.Items.Add(item)

        Next
    End Sub

    Private Sub frmMasterJob_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadJobs()
    End Sub

    ''' <summary>
    ''' The caller must set Me.Tag to a collection of Command before the form loads.
    ''' </summary>
    Private Sub LoadJobs()
        'Adding directions each with appropriate variables

        For Each c As Command In Me.Tag
            Dim item As New ListViewItem(New String() {c.Direction.ToString, c.DataType, c.Columns, c.FileName})
            item.Tag = c
            lvJobs.Items.Add(item)
        Next

    End Sub

    Private Sub btnRemoveColumn_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveColumn.Click
        If lvAdded.SelectedItems.Count > 0 Then
            ' After removal the next item moves into index i, so the selection stays at that
            ' position, or moves to the last item.
            Dim i As Integer = lvAdded.SelectedItems(0).Index
            lvAdded.Items.RemoveAt(i)
            If i < lvAdded.Items.Count - 1 Then
                lvAdded.Items(i).Selected = True
            Else
                If lvAdded.Items.Count > 0 Then
                    lvAdded.Items(lvAdded.Items.Count - 1).Selected = True
                End If
            End If
        End If
    End Sub

    Private Sub btnAddColumn_Click(sender As System.Object, e As System.EventArgs) Handles btnAddColumn.Click

        If lvJobs.SelectedItems.Count > 0 Then

            Dim lvi As ListViewItem = lvJobs.SelectedItems(0)
            Dim cm As Command = lvi.Tag
            Dim found As Boolean = False

            'Checking to see if the column has already been used
            For Each x As ListViewItem In lvAdded.Items
                ' A job can be added only once; matching compares the command text, since an edited
                ' group's rows hold Commands rebuilt from its stored strings.
                If x.Tag.ToString = cm.ToString Then
                    found = True
                    Exit For
                End If
            Next
            'If the column hasn't been used yet then add it to the selected columns.
            If Not found Then
                ' A ListViewItem cannot belong to two lists, so a new item carrying the same Tag is
                ' added (Mono draws a clone's sub-items on the original's row).
                Dim newItem As New ListViewItem(New String() {cm.Direction.ToString, cm.DataType, cm.Columns, cm.FileName})
                newItem.Tag = cm
                lvAdded.Items.Add(newItem)
            End If
        End If


    End Sub

    Private Sub btnColumnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnColumnUp.Click
        If lvAdded.SelectedItems.Count > 0 Then
            Dim i As Integer = lvAdded.SelectedItems(0).Index
            ' The first item cannot move up.
            If i > 0 Then
                Dim it As ListViewItem = lvAdded.Items(i)
                lvAdded.Items.RemoveAt(i)
                lvAdded.Items.Insert(i - 1, it)
                lvAdded.Select()
            End If
        End If
    End Sub

    Private Sub btnColumnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnColumnDown.Click
        If lvAdded.SelectedItems.Count > 0 Then
            Dim i As Integer = lvAdded.SelectedItems(0).Index
            ' The last item cannot move down.
            If i < lvAdded.Items.Count - 1 Then
                Dim it As ListViewItem = lvAdded.Items(i)
                lvAdded.Items.RemoveAt(i)
                lvAdded.Items.Insert(i + 1, it)
                lvAdded.Select()
            End If
        End If
    End Sub

    Private Sub btnDone_Click(sender As System.Object, e As System.EventArgs) Handles btnDone.Click
        'Double check everything is kosher
        If lvAdded.Items.Count < 2 Then
            MsgBox("Add at least two jobs")
            Return
        End If
        If String.IsNullOrEmpty(txtName.Text) Then
            MsgBox("Enter a name for the job set")
            Return

        End If


        'Check to see if the name already exists, then if we are editing something remove the
        'old job. The set being edited may keep its own name.
        For Each job As MasterJob In MasterJob.GetAllJobs()
            If job.Name = txtName.Text AndAlso MasterJob.GetAllJobs().IndexOf(job) <> edittingIndex Then
                MsgBox("A job with that name already exists")
                Return
            End If
        Next
        If edittingIndex > -1 Then
            MasterJob.RemoveJobAt(edittingIndex)
        End If


        'Save the job
        Dim mj As New MasterJob(txtName.Text)
        mj.doCleanUp = chkClean.Checked

        ' The list order becomes the run order of the set.
        For Each lvi As ListViewItem In lvAdded.Items
            mj.AddCommand(lvi.Tag)
        Next
        MasterJob.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()


    End Sub

End Class
