''' <summary>
''' A wizard dialog that builds or edits a single Command. It moves through grouped steps: the
''' action choice (gb1), then the data type, template or FTP direction (gb2), then either the column
''' list (gb3) or the FTP credentials (gbFTP), then the file name (gb4), and finally OK. Each Next
''' handler hides its own button and reveals the next group, and cmd is the shared state that every
''' step writes into. Most handlers refresh txtCommand with cmd.ToString so the preview follows each
''' edit. When a command string is passed in, the constructor replays the steps by calling the click
''' handlers directly with Nothing arguments. On OK, any master job command whose text equals the
''' original command is replaced with the new text.
''' </summary>
Public Class frmJob2

    ''' <summary>
    ''' Source of the data type lists, template list, template lookup and column definitions that
    ''' the steps bind to.
    ''' </summary>
    Dim con As New Connector
    ''' <summary>
    ''' The command under construction. Steps and text handlers write into it, and callers read it
    ''' after the dialog returns OK.
    ''' </summary>
    Public cmd As Command = Nothing
    ''' <summary>
    ''' A second parse of the constructor's string that is never edited, so OK can find the stored
    ''' text to replace. It stays Nothing for a new command.
    ''' </summary>
    Public oldCmd As Command = Nothing
    Dim dsDataTypes As DataSet = Nothing
    Dim dsColumns As DataSet = Nothing
    ''' <summary>
    ''' Web service client, created only on the Print path to fetch the printer list.
    ''' </summary>
    Dim oWS As SCOUT_Dump.Dump
    ''' <summary>
    ''' Row i holds a printer name in column 0 and "IP:port" in column 1. Only the Print step fills
    ''' it; the two lookup functions read it.
    ''' </summary>
    Private printerArray(,) As String
    ''' <summary>
    ''' Created here but placed on the form only when the Print step builds its printer group.
    ''' </summary>
    Private WithEvents cmbPrinters As New Ambiance_ComboBox

    '                             ========Initialiser=========
    Public Sub New()

        InitializeComponent()
        ' Later steps stay hidden until each Next button reveals them, so the form opens at the
        ' action choice.
        gb2.Visible = False
        gb3.Visible = False
        gb4.Visible = False
        btnFilters.Visible = False
        chkDoHeaders.Visible = False
        btnMatchHeaders.Visible = False

    End Sub

    ''' <summary>
    ''' Reopens an existing command for editing. It ticks the matching action, then replays each
    ''' step until it reaches the first value that is missing from the command, and leaves the rest
    ''' to the user.
    ''' </summary>
    Public Sub New(ByVal _cmd As String)

        Me.New()

        ' Two separate parses, so edits made to cmd leave oldCmd matching the original text.
        cmd = New Command(_cmd)
        oldCmd = New Command(_cmd)
        Select Case cmd.Direction
            Case Direction.Export
                rbExport.Select()
                rbExport.Checked = True
            Case Direction.Import
                rbImport.Select()
                rbImport.Checked = True
            Case Direction.Delete
                rbDelete.Select()
                rbDelete.Checked = True
            Case Direction.Print
                rbPrint.Select()
                rbPrint.Checked = True
            Case Direction.FTP
                rbFTP.Select()
                rbFTP.Checked = True
        End Select

        If cmd.Direction = Direction.FTP Then

            ' On the FTP path the data type combo holds Put/Get, so the saved FtpDirection is
            ' restored through it.
            btnNext1_Click(Nothing, Nothing)

            If String.IsNullOrEmpty(cmd.FtpDirection) = False Then
                cmbDataType.Text = cmd.FtpDirection
                btnNext2_Click(Nothing, Nothing)

                ' Credentials are replayed only when the username, the password bytes and the host
                ' are all present. Otherwise the form stops at the credential step.
                If String.IsNullOrEmpty(cmd.FtpUsername) = False AndAlso _
                    cmd.FtpPassword IsNot Nothing AndAlso String.IsNullOrEmpty(cmd.FtpHost) = False Then

                    txtUsername.Text = cmd.FtpUsername
                    ' The password is stored as UTF-16 bytes and decoded with the same encoding
                    ' that txtPassword_TextChanged and OK use to encode it.
                    txtPassword.Text = System.Text.Encoding.Unicode.GetString(cmd.FtpPassword)
                    txtHost.Text = cmd.FtpHost
                    ' Setting these text boxes fires their TextChanged handlers, which write the
                    ' values back into cmd.
                    txtRemDir.Text = cmd.FtpDirectory

                    btnFTPNext_3_Click(Nothing, Nothing)

                    If String.IsNullOrEmpty(cmd.FileName) = False Then
                        txtFileName.Text = cmd.FileName
                        btnNext4_Click(Nothing, Nothing)
                    End If

                End If
            End If

        Else

            ' btnNext1 keeps this parsed cmd because the checked radio button matches its
            ' direction.
            btnNext1_Click(Nothing, Nothing)

            If cmd.DataType IsNot Nothing AndAlso cmd.DataType <> "" Then
                cmbDataType.Text = cmd.DataType
                ' btnNext2 loads the column grid and resets lstUsed to the required columns, so
                ' the saved column list has to be put back afterwards.
                btnNext2_Click(Nothing, Nothing)

                If cmd.Columns IsNot Nothing AndAlso cmd.Columns <> "" Then
                    ' The required-only default is replaced with the saved order, exactly as the
                    ' comma split yields it.
                    lstUsed.Items.Clear()
                    For Each colName In cmd.Columns.Split(New Char() {","c})
                        lstUsed.Items.Add(colName)
                    Next
                    ' Each name is looked up in the grid that btnNext2 just filled. cmd.Columns is
                    ' not recomputed because it already holds the saved string.
                    cmd.ColumnTypes = ColumnTypesList()
                    btnNext3_Click(Nothing, Nothing)
                    ' For commands other than Print, printerArray was never filled, so the lookup
                    ' fails inside its Try and returns Nothing.
                    Dim printerName As String = PrinterIPToName(cmd.Printer)
                    ' Only a Print command needs a matching printer. If none is found the combo
                    ' stays empty, and OK will later ask for a selection.
                    If cmd.Direction = Direction.Print AndAlso printerName Is Nothing Then
                        MsgBox("Printer not found")
                    Else : cmbPrinters.Text = printerName
                    End If
                    If cmd.FileName IsNot Nothing AndAlso cmd.FileName <> "" Then
                        txtFileName.Text = cmd.FileName
                        ' The batch size is restored only together with the file name.
                        numBatchSize.Value = cmd.BatchSize
                        btnNext4_Click(Nothing, Nothing)
                    End If
                End If
            End If

        End If

    End Sub

    '                                                   ==========Click Events===========

    Private Sub btnNext1_Click(sender As System.Object, e As System.EventArgs) Handles btnNext1.Click

        ' The existing cmd is kept when the chosen action matches its direction, so replayed
        ' settings survive. Otherwise a fresh Command for that action is started.
        If rbExport.Checked Then
            If cmd Is Nothing OrElse cmd.Direction <> Direction.Export Then
                cmd = New Command(Direction.Export)
            End If
        ElseIf rbImport.Checked Then
            If cmd Is Nothing OrElse cmd.Direction <> Direction.Import Then
                cmd = New Command(Direction.Import)
            End If
        ElseIf rbDelete.Checked Then
            If cmd Is Nothing OrElse cmd.Direction <> Direction.Delete Then
                cmd = New Command(Direction.Delete)
            End If
        ElseIf rbPrint.Checked Then
            If cmd Is Nothing OrElse cmd.Direction <> Direction.Print Then
                cmd = New Command(Direction.Print)
            End If
        ElseIf rbFTP.Checked Then
            If cmd Is Nothing OrElse cmd.Direction <> Direction.FTP Then
                cmd = New Command(Direction.FTP)
            End If
        ElseIf rbTemplate.Checked Then
            ' Template is handled completely here. gb2 lists template names instead of data types
            ' and the method returns before the shared code below. Picking a template in btnNext2
            ' then rebuilds cmd from it.
            If cmd Is Nothing OrElse cmd.Direction <> Direction.FTP Then
                cmd = New Command(Direction.Template)
                btnNext1.Visible = False
                gb2.Visible = True
                gb1.Enabled = False
                dsDataTypes = con.GetTemplateList()
                ' Display and value both use the first column, so SelectedValue is the template
                ' name passed to GetTemplateByName.
                cmbDataType.DisplayMember = dsDataTypes.Tables(0).Columns(0).ColumnName
                cmbDataType.ValueMember = dsDataTypes.Tables(0).Columns(0).ColumnName
                cmbDataType.DataSource = dsDataTypes.Tables(0)
                Return
            End If
        Else
            ' Reached when no action radio button is checked.
            MsgBox("Please select an action first.")
            Return
        End If

        btnNext1.Visible = False
        gb2.Visible = True
        ' Disabling gb1 makes its radio buttons report Enabled as False. SetDirection uses that to
        ' refuse a second call.
        gb1.Enabled = False

        If cmd.Direction = Direction.FTP Then
            ' Put and Get are added only once, so running this handler again does not duplicate
            ' them.
            If cmbDataType.Items.Count = 0 Then
                cmbDataType.Items.Add("Put")
                cmbDataType.Items.Add("Get")
            End If
            gb2.Text = "FTP Direction"
            cmbDataType.SelectedIndex = 0
        Else
            ' Binding the table can raise SelectedIndexChanged. Because the sender is then the
            ' combo and gb3 is still hidden, that handler only refreshes the preview.
            dsDataTypes = con.GetDataTypes(cmd.Direction)
            cmbDataType.DataSource = dsDataTypes.Tables(0)
            cmbDataType.DisplayMember = dsDataTypes.Tables(0).Columns(0).ColumnName
            cmbDataType.ValueMember = dsDataTypes.Tables(0).Columns(0).ColumnName
        End If
        cmbDataType.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds cmd from a stored template and drives the form through the same steps as the
    ''' editing constructor. The direction is parsed from the template text by enum name, so a name
    ''' that is not a Direction member throws.
    ''' </summary>
    Private Sub MakeJobFromTemplate(ByVal template As SCOUT_Dump.JobTemplate)
        cmd = New Command(CType([Enum].Parse(GetType(Direction), template.direction), Direction))
        cmd.DataType = template.dataType
        ' Ticks the radio button whose name contains the direction name; for example, Import
        ' selects rbImport. Checking it clears rbTemplate in the same group, so btnNext1 sees a
        ' matching direction and keeps this cmd.
        For Each c As Control In gb1.Controls
            If TypeOf (c) Is Ambiance_RadioButton Then
                If DirectCast(c, Ambiance_RadioButton).Name.Contains(cmd.Direction.ToString) Then
                    DirectCast(c, Ambiance_RadioButton).Select()
                    DirectCast(c, Ambiance_RadioButton).Checked = True
                End If
            End If
        Next
        ' Runs step 1 again with the real direction, so gb2 is refilled with that direction's data
        ' types in place of the template list.
        btnNext1_Click(Nothing, Nothing)


        cmbDataType.Text = cmd.DataType
        btnNext2_Click(Nothing, Nothing)
        lstUsed.Items.Clear()
        For Each colName In template.columns.Split(New Char() {","c})
            If colName.EndsWith(",") Then colName = colName.Substring(0, colName.Length - 2)
            lstUsed.Items.Add(colName)
        Next
        ' Recomputed so that cmd matches the template's list now shown in lstUsed.
        cmd.Columns = ColumnList()
        cmd.ColumnTypes = ColumnTypesList()
        txtCommand.Text = cmd.ToString
        chkDoHeaders.Checked = template.doHeaders
        btnNext3_Click(Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' Branches on the direction: Template rebuilds the job, FTP opens the credential group, and
    ''' the data directions continue to the column step.
    ''' </summary>
    Private Sub btnNext2_Click(sender As System.Object, e As System.EventArgs) Handles btnNext2.Click
        Dim template As SCOUT_Dump.JobTemplate = Nothing
        If cmd.Direction = Direction.Template Then
            template = con.GetTemplateByName(cmbDataType.SelectedValue)
            MakeJobFromTemplate(template)
            Return
        ElseIf cmd.Direction = Direction.FTP Then
            btnNext2.Visible = False
            gbFTP.Visible = True
            gbFTP.BringToFront()
            ' SelectedItem is the string "Put" or "Get".
            cmd.FtpDirection = cmbDataType.SelectedItem
            Return
        End If

        cmd.DataType = cmbDataType.SelectedValue
        btnNext2.Visible = False
        gb3.Visible = True
        chkDoHeaders.Visible = True
        chkDoHeaders.Checked = cmd.HasHeaders
        ' During construction the form is not yet shown, so gb3.Visible reads False even after
        ' being set. Passing Nothing for both arguments makes the handler load the columns anyway.
        cmbDataType_SelectedIndexChanged(Nothing, Nothing)
        dgColumns.Focus()

        ' Export waits on the column step for the user. Import, Delete and Print call btnNext3 at
        ' once, which stops with a message if no required column was loaded.
        Select Case cmd.Direction
            Case Direction.Export
                chkDoHeaders.Text = "Export with headers"
            Case Direction.Import
                btnNext3_Click(Nothing, Nothing)
                lblBatchSize.Visible = True
                numBatchSize.Visible = True
            Case Direction.Delete
                ' Delete hides column editing, so the required columns loaded above are the ones
                ' used.
                Label2.Visible = False
                dgColumns.Visible = False
                btnAddColumn.Visible = False
                btnRemoveColumn.Visible = False
                btnNext3_Click(Nothing, Nothing)
                lblBatchSize.Visible = True
                numBatchSize.Visible = True
            Case Direction.Print
                btnNext3_Click(Nothing, Nothing)
                ' The form grows by 50 pixels and the command box moves down to make room for the
                ' printer group placed under gb4.
                Me.Height = Me.Height + 50
                gbCommand.Location = New Point(gbCommand.Location.X, gbCommand.Location.Y + 50)

                Dim printerGroup As New Ambiance_GroupBox
                printerGroup.Text = "Printers"
                printerGroup.Size = gb4.Size
                printerGroup.Location = New Point(gb4.Location.X, gb4.Location.Y + gb4.Size.Height)
                Me.Controls.Add(printerGroup)
                printerGroup.BringToFront()
                cmbPrinters.Name = "cmbPrinters"
                cmbPrinters.Size = New Size(241, 21)
                cmbPrinters.Location = txtFileName.Location
                printerGroup.Controls.Add(cmbPrinters)
                AddHandler cmbPrinters.SelectedValueChanged, AddressOf cmbPrinters_SelectedValueChanged
                oWS = New SCOUT_Dump.Dump
                oWS.PreAuthenticate = True
                ' Credentials come from the application settings and are set only when either
                ' value is non-empty.
                Dim uname As String = Main.mySettings.Username
                Dim password As String = Main.mySettings.UnencryptedPassword

                If uname <> "" OrElse password <> "" Then
                    oWS.Credentials = New System.Net.NetworkCredential(uname, password)
                End If

                ' Replaces the "localhost" part of the service URL with the configured website.
                oWS.Url = oWS.Url.Replace("localhost", Main.mySettings.Website)
                Dim printersDS As DataSet
                printersDS = oWS.GetPrinters

                ReDim printerArray(printersDS.Tables(0).Rows.Count, 2)

                ' Each printer's name is listed in the combo, while its "IP:port" key is kept at
                ' the same row index for both lookups.
                For i = 0 To printersDS.Tables(0).Rows.Count - 1
                    Dim printerRow As DataRow = printersDS.Tables(0).Rows(i)
                    printerArray(i, 0) = printerRow("PrinterName")
                    ' IP and port are joined with a colon. This string is what cmd.Printer stores
                    ' and what PrinterIPToName matches against.
                    printerArray(i, 1) = printerRow("PrinterIP") & ":" & printerRow("PrinterPort")
                    cmbPrinters.Items.Add(printerArray(i, 0))
                Next

        End Select


    End Sub

    Private Sub cmbPrinters_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbPrinters.SelectedValueChanged

        If cmd.Direction = Direction.Print Then
            ' The combo shows names, but the command stores the "IP:port" key of the selected
            ' printer.
            cmd.Printer = PrinterNameToIP(cmbPrinters.Text)
        End If

        txtCommand.Text = cmd.ToString
    End Sub

    ''' <summary>
    ''' Reveals the file step. The filters button appears only for Export.
    ''' </summary>
    Private Sub btnNext3_Click(sender As System.Object, e As System.EventArgs) Handles btnNext3.Click
        ' Exit if we haven't selected any columns
        If lstUsed.Items.Count < 1 Then
            MsgBox("Please add at least one column first.")
            Return
        End If

        btnNext3.Visible = False
        gb4.Visible = True
        If cmd.Direction = Direction.Export Then
            btnFilters.Visible = True
        End If

        txtFileName.Focus()

    End Sub

    ''' <summary>
    ''' The final step has nothing to validate, so it just enables OK.
    ''' </summary>
    Private Sub btnNext4_Click(sender As System.Object, e As System.EventArgs) Handles btnNext4.Click

        btnNext4.Visible = False
        OK_Button.Enabled = True
        OK_Button.Focus()

    End Sub

    ''' <summary>
    ''' Validates the file name, then either the FTP fields or the printer, writes the last values
    ''' into cmd and closes with OK. Close does not end the method, so the job update below still
    ''' runs after a successful close.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If String.IsNullOrEmpty(txtFileName.Text) Then
            MsgBox("Enter a filename")
            Return
        End If
        If cmd.Direction = Direction.FTP Then
            If String.IsNullOrEmpty(txtUsername.Text) Then
                MsgBox("Enter a username")
                Return
            ElseIf String.IsNullOrEmpty(txtPassword.Text) Then
                MsgBox("Enter a password")
                Return
            ElseIf String.IsNullOrEmpty(txtHost.Text) Then
                MsgBox("Enter a host")
                Return
            Else
                cmd.FtpHost = txtHost.Text
                ' A blank or whitespace-only remote directory is stored as ".".
                If String.IsNullOrEmpty(txtRemDir.Text.Trim) Then
                    cmd.FtpDirectory = "."
                Else
                    cmd.FtpDirectory = txtRemDir.Text
                End If
                cmd.FtpUsername = txtUsername.Text
                cmd.FtpPassword = System.Text.Encoding.Unicode.GetBytes(txtPassword.Text)
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Else
            If cmd.Direction = Direction.Print AndAlso String.IsNullOrEmpty(cmbPrinters.Text) Then
                MsgBox("Select a printer")
                Return
            Else
                Me.DialogResult = DialogResult.OK
                ' HasHeaders is copied from the check box only here, and only on the non-FTP path.
                cmd.HasHeaders = chkDoHeaders.Checked
                Me.Close()
            End If
        End If

        ' Every master job entry whose text equals the original command exactly is replaced with
        ' the new text, so editing one command updates every job that uses it.
        If oldCmd IsNot Nothing Then
            For Each mJob In MasterJob.GetAllJobs
                Dim cmdArray = mJob.GetAllCommands()
                For i = 0 To cmdArray.Count - 1
                    If cmdArray(i) = oldCmd.ToString Then
                        mJob.ReplaceCommandAt(i, cmd.ToString)
                    End If
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Linear search from printer name to its "IP:port" key. It returns Nothing when no name
    ''' matches.
    ''' </summary>
    Public Function PrinterNameToIP(ByVal printer As String)
        For i As Integer = 0 To printerArray.GetUpperBound(0) Step 1
            If printer = printerArray(i, 0) Then
                Return printerArray(i, 1)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Reverse lookup from the "IP:port" key to the name. The Try turns any failure, such as an
    ''' unfilled array, into Nothing.
    ''' </summary>
    Public Function PrinterIPToName(ByVal ip As String)
        Try
            For i As Integer = 0 To printerArray.GetUpperBound(0) Step 1
                If ip = printerArray(i, 1) Then
                    Return printerArray(i, 0)
                End If
            Next
        Catch ex As Exception
            Return Nothing
        End Try
        Return Nothing
    End Function

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads the column grid for a newly chosen data type, or records Put/Get while the FTP group
    ''' is showing. Template mode is ignored because its combo holds template names.
    ''' </summary>
    Private Sub cmbDataType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDataType.SelectedIndexChanged

        If cmd.Direction <> Direction.Template Then
            ' Asks before discarding columns only when the column step is showing, a type was
            ' already chosen, the selection differs and columns exist. Answering No returns with
            ' cmd unchanged.
            If (gb3.Visible AndAlso cmd.DataType IsNot Nothing AndAlso cmd.DataType <> cmbDataType.SelectedValue AndAlso cmd.Columns IsNot Nothing AndAlso cmd.Columns <> "") AndAlso MsgBox("Changing the data type will reset the column list." & vbNewLine & "Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Return
            End If

            ' Runs when the column step is on screen, or when btnNext2 forces it by passing
            ' Nothing for both arguments.
            If gb3.Visible OrElse (sender Is Nothing And e Is Nothing) Then

                cmd.DataType = cmbDataType.SelectedValue
                ' The grid's first column is the name and its second is the type read by
                ' ColumnTypesList. Its "required" column drives the defaults below.
                dsColumns = con.GetColumns(cmd.Direction, cmd.DataType)
                dgColumns.DataSource = dsColumns.Tables(0)

                ' Add required columns to the ListBox
                lstUsed.Items.Clear()
                For Each dr As DataRow In dsColumns.Tables(0).Rows
                    ' A column counts as required when its "required" text contains "yes" in any
                    ' case, for example "Yes".
                    If dr("required").ToString.ToLower.IndexOf("yes") <> -1 Then
                        lstUsed.Items.Add(dr(0))
                    End If
                Next

                ' Only updated when the step is visible. During a forced load from the
                ' constructor, the caller sets the saved columns itself.
                If gb3.Visible Then
                    cmd.Columns = ColumnList()
                    cmd.ColumnTypes = ColumnTypesList()
                End If

            ElseIf gbFTP.Visible Then

                ' The FTP path stores "Put" or "Get".
                cmd.FtpDirection = cmbDataType.SelectedItem

            End If
            txtCommand.Text = cmd.ToString()
        End If


    End Sub

    ''' <summary>
    ''' Adds the selected grid columns that are not already listed. They are inserted at the
    ''' selected list position, or appended when nothing is selected.
    ''' </summary>
    Private Sub btnAddColumn_Click(sender As System.Object, e As System.EventArgs) Handles btnAddColumn.Click
        Dim selectedRow As Integer = -1

        If lstUsed.SelectedIndex <> -1 Then
            selectedRow = lstUsed.SelectedIndex
        End If

        ' exit if no rows selected
        If dgColumns.SelectedRows.Count < 1 Then
            Return
        End If

        ' Check which of the selected columns aren't already in the listBox
        Dim addRows As ArrayList = New ArrayList
        Dim duplicate As Boolean = False
        For x As Integer = 0 To dgColumns.SelectedRows.Count - 1

            For y As Integer = 0 To lstUsed.Items.Count - 1
                ' Compares the grid row's name cell with the text of each list entry.
                If dgColumns.SelectedRows(x).Cells(0).Value = lstUsed.Items(y).ToString Then
                    duplicate = True
                End If
            Next

            If Not duplicate Then
                addRows.Add(dgColumns.SelectedRows(x).Index)
            End If
            duplicate = False

        Next
        ' Sorting by grid row index gives grid order when appending. When inserting, each item
        ' goes to the same index, so rows 2 and 5 inserted at position 1 end up as 5 then 2.
        addRows.Sort()

        ' Add selected columns
        For Each index As Integer In addRows
            If selectedRow < 0 Then
                lstUsed.Items.Add(dgColumns.Rows(index).Cells(0).Value)
            Else
                lstUsed.Items.Insert(selectedRow, dgColumns.Rows(index).Cells(0).Value)
            End If
        Next

        ' Both strings are rebuilt from the list after each edit so cmd always follows lstUsed.
        cmd.Columns = ColumnList()
        cmd.ColumnTypes = ColumnTypesList()
        txtCommand.Text = cmd.ToString()

    End Sub

    ''' <summary>
    ''' Removes the selected entry. A required column can be removed only while another copy of the
    ''' same name stays in the list.
    ''' </summary>
    Private Sub btnRemoveColumn_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveColumn.Click

        Dim selectedRow As Integer = lstUsed.SelectedIndex

        If lstUsed.SelectedIndex <> -1 Then

            ' Finds the grid row for the selected name. Single quotes are doubled for the
            ' DataTable filter, so a name like it's becomes 'it''s'.
            Dim drArray() As DataRow = dsColumns.Tables(0).Select(dsColumns.Tables(0).Columns(0).ColumnName & "='" & lstUsed.Items(lstUsed.SelectedIndex).ToString.Replace("'", "''") & "'")
            ' If the selected column is required, make sure there will be one left
            If drArray.Length > 0 AndAlso drArray(0)("required").ToString.ToLower.IndexOf("yes") <> -1 Then
                Dim count As Integer = 0
                For Each column As String In lstUsed.Items
                    ' Counts the entries with this name, including the selected one. A count of 1
                    ' means it is the last copy.
                    If column = lstUsed.Items(lstUsed.SelectedIndex) Then
                        count += 1
                    End If
                Next
                If count <= 1 Then
                    MsgBox(lstUsed.Items(lstUsed.SelectedIndex) & " is a required column.")
                    Return
                End If
            End If

            lstUsed.Items.RemoveAt(lstUsed.SelectedIndex)

        End If

        ' Don't want to change the selected row
        If selectedRow < lstUsed.Items.Count - 1 Then
            lstUsed.SelectedIndex = selectedRow
        Else
            lstUsed.SelectedIndex = lstUsed.Items.Count - 1
        End If

        cmd.Columns = ColumnList()
        cmd.ColumnTypes = ColumnTypesList()
        txtCommand.Text = cmd.ToString()

    End Sub

    Private Sub btnColumnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnColumnUp.Click

        ' Moves the entry up by removing it and inserting it one place earlier. The selection
        ' follows it, and cmd is rebuilt either way.
        If lstUsed.SelectedIndex <> -1 AndAlso lstUsed.SelectedIndex <> 0 Then
            Dim index As Integer = lstUsed.SelectedIndex
            Dim value As String = lstUsed.Items(index)
            lstUsed.Items.RemoveAt(index)
            lstUsed.Items.Insert(index - 1, value)
            lstUsed.SelectedIndex = index - 1
        End If

        cmd.Columns = ColumnList()
        cmd.ColumnTypes = ColumnTypesList()
        txtCommand.Text = cmd.ToString()

    End Sub

    Private Sub btnColumnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnColumnDown.Click

        ' Mirror of the up button. The last entry cannot move down.
        If lstUsed.SelectedIndex <> -1 AndAlso lstUsed.SelectedIndex < lstUsed.Items.Count - 1 Then
            Dim index As Integer = lstUsed.SelectedIndex
            Dim value As String = lstUsed.Items(index)
            lstUsed.Items.RemoveAt(index)
            lstUsed.Items.Insert(index + 1, value)
            lstUsed.SelectedIndex = index + 1
        End If

        cmd.Columns = ColumnList()
        cmd.ColumnTypes = ColumnTypesList()
        txtCommand.Text = cmd.ToString()

    End Sub

    Private Sub lstUsed_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstUsed.SelectedIndexChanged

        ' The list buttons are usable only while an entry is selected.
        If lstUsed.SelectedIndex <> -1 Then

            btnRemoveColumn.Enabled = True
            btnColumnDown.Enabled = True
            btnColumnUp.Enabled = True

        Else

            btnRemoveColumn.Enabled = False
            btnColumnDown.Enabled = False
            btnColumnUp.Enabled = False

        End If

    End Sub

    Private Sub dgColumns_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgColumns.SelectionChanged

        ' Adding needs at least one selected grid row.
        If dgColumns.SelectedRows.Count > 0 Then
            btnAddColumn.Enabled = True
        Else
            btnAddColumn.Enabled = False
        End If

    End Sub

    Private Sub txtFileName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtFileName.TextChanged

        ' Every keystroke updates the command and its preview.
        cmd.FileName = txtFileName.Text

        txtCommand.Text = cmd.ToString()

    End Sub
'                      ========commandline=======
    Private Function ColumnList() As String

        ' Joins the names in list order with a leading comma and then strips it. For example, A
        ' and B give ",A,B" and then "A,B"; an empty list gives "".
        Dim s As String = ""
        For Each str As String In lstUsed.Items
            s &= "," & str
        Next
        If s <> "" Then s = s.Remove(0, 1)
        Return s

    End Function

    Private Function ColumnTypesList() As String

        ' For each listed name, takes the type from the second cell of every grid row whose first
        ' cell matches. Names without a grid row add nothing, and duplicate names add duplicate
        ' types.
        Dim s As String = ""
        For Each column As String In lstUsed.Items
            For Each row As DataGridViewRow In dgColumns.Rows
                If CStr(row.Cells(0).Value) = column Then
                    s += "," & row.Cells(1).Value
                End If
            Next
        Next

        If s <> "" Then s = s.Remove(0, 1)
        Return s

    End Function

    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click

        ' Seeds the dialog from the current path. An empty or invalid path throws, is caught, and
        ' leaves the application directory with no file name.
        Dim originalDirectory As String = Main.AppDirectory
        Dim originalName As String = Nothing
        Try
            Dim fi As New System.IO.FileInfo(txtFileName.Text)
            originalDirectory = fi.Directory.FullName
            originalName = fi.Name
        Catch ex As Exception

        End Try

        ' Export picks a file to save with the CSV filter preselected. The other directions open
        ' an existing file with "All files" preselected (index 2).
        Select Case cmd.Direction
            Case Direction.Export
                Dim saveFileDialog1 As New SaveFileDialog()
                If originalName IsNot Nothing Then saveFileDialog1.FileName = originalName
                If originalDirectory IsNot Nothing Then saveFileDialog1.InitialDirectory = originalDirectory
                saveFileDialog1.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
                saveFileDialog1.FilterIndex = 1
                saveFileDialog1.RestoreDirectory = True

                If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtFileName.Text = saveFileDialog1.FileName
                End If
            Case Direction.Import, Direction.Delete, Direction.Print, Direction.FTP
                Dim openFileDialog1 As New OpenFileDialog()
                If originalName IsNot Nothing Then openFileDialog1.FileName = originalName
                If originalDirectory IsNot Nothing Then openFileDialog1.InitialDirectory = originalDirectory
                openFileDialog1.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
                openFileDialog1.FilterIndex = 2
                openFileDialog1.RestoreDirectory = True

                If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtFileName.Text = openFileDialog1.FileName
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Preselects an action and runs step 1 for a form that is not yet shown. It throws if step 1
    ''' already ran, which is detected through the disabled gb1, or if the form is visible.
    ''' </summary>
    Public Sub SetDirection(ByVal dir As Direction)

        If Not rbExport.Enabled Then
            Throw New ArgumentException("Direction already set")
        End If

        If Me.Visible Then
            Throw New ArgumentException("Form already displayed")
        End If

        Select Case dir
            Case Direction.Export
                rbExport.Checked = True
            Case Direction.Import
                rbImport.Checked = True
            Case Direction.Delete
                rbDelete.Checked = True
            Case Direction.Print
                rbPrint.Checked = True
            Case Direction.FTP
                rbFTP.Checked = True
        End Select

        btnNext1_Click(Nothing, Nothing)

    End Sub

    Private Sub btnFilters_Click(sender As System.Object, e As System.EventArgs) Handles btnFilters.Click

        ' The filter dialog receives cmd itself, and the preview is refreshed after OK.
        Dim frm As New frmFilters2(cmd)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtCommand.Text = cmd.ToString()
        End If
    End Sub

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Reads the first line of the chosen file, splits it on commas, strips surrounding quotes and
    ''' keeps the names found in the grid, replacing lstUsed entirely. For example, "Id",Name,Foo
    ''' against a grid with Id and Name lists Id and Name and reports Foo.
    ''' </summary>
    Private Sub btnMatchHeaders_Click(sender As System.Object, e As System.EventArgs) Handles btnMatchHeaders.Click
        If String.IsNullOrEmpty(txtFileName.Text) Then
            Return
        End If
        If Not System.IO.File.Exists(txtFileName.Text) Then
            Return
        End If
        ' TryFile opens the file with FileShare.None. On failure it shows its own message and
        ' returns Nothing, leaving the list untouched.
        Dim fs As System.IO.FileStream = TryFile(txtFileName.Text)

        If fs IsNot Nothing Then
            Dim sr As New System.IO.StreamReader(fs)
            Dim line As String = sr.ReadLine()
            lstUsed.Items.Clear()
            Dim sLine() As String = Split(line, ",")
            Dim matchFound As Boolean = False
            Dim notMatched As String = Nothing
            For Each s In sLine
                If s.StartsWith("""") AndAlso s.EndsWith("""") Then
                    s = s.Substring(1, Len(s) - 2)
                End If
                If isValidHeader(s) Then
                    lstUsed.Items.Add(s)
                    matchFound = True
                Else : notMatched &= s & ", "
                End If
            Next
            sr.Close()
            fs.Close()
            If Not matchFound Then
                MsgBox("No column matches were found. Make sure your csv has headers")
            ElseIf String.IsNullOrEmpty(notMatched) = False Then
                ' Drops the trailing ", " left by the join above.
                notMatched = notMatched.Substring(0, Len(notMatched) - 2)
                MsgBox("The following columns had no match and were not added " + notMatched)
            End If
            cmd.Columns = ColumnList()
            cmd.ColumnTypes = ColumnTypesList()
            txtCommand.Text = cmd.ToString()
        End If


    End Sub
    ''' <summary>
    ''' True when the header equals the first cell of any grid row.
    ''' </summary>
    Private Function isValidHeader(ByVal header As String) As Boolean
        For Each r As DataGridViewRow In dgColumns.Rows
            If header = r.Cells(0).Value Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Opens the file read-only without sharing. Each failure shows the exception message and the
    ''' function returns Nothing.
    ''' </summary>
    Private Function TryFile(ByVal fileName As String) As System.IO.FileStream

        Try
            ' Open the stream and read it back.
            Return New System.IO.FileStream(fileName, System.IO.FileMode.Open, _
                System.IO.FileAccess.Read, System.IO.FileShare.None)
        Catch ex As ArgumentException
            MsgBox(String.Format(ex.Message))
        Catch ex As System.IO.DirectoryNotFoundException
            MsgBox(String.Format(ex.Message))
        Catch ex As System.IO.IOException
            MsgBox(String.Format(ex.Message))
        Catch ex As NotSupportedException
            MsgBox(String.Format(ex.Message))
        Catch ex As Exception
            MsgBox(String.Format(ex.Message))
        End Try
        Return Nothing

    End Function

    ''' <summary>
    ''' The match-headers button is offered only for Import, Delete and Print, and only while
    ''' headers are ticked. cmd.HasHeaders itself is written only on OK.
    ''' </summary>
    Private Sub chkDoHeaders_CheckedChanged(sender As Object) Handles chkDoHeaders.CheckedChanged
        If cmd IsNot Nothing Then
            If cmd.Direction = Direction.Import OrElse cmd.Direction = Direction.Delete OrElse _
                cmd.Direction = Direction.Print Then
                btnMatchHeaders.Visible = chkDoHeaders.Checked
            End If
            txtCommand.Text = cmd.ToString()
        End If
    End Sub

    Private Sub numBatchSize_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numBatchSize.ValueChanged
        If cmd IsNot Nothing Then
            ' Converts the control's decimal value to Int32 for the command.
            cmd.BatchSize = Convert.ToInt32(numBatchSize.Value)
            txtCommand.Text = cmd.ToString()
        End If
    End Sub
    ''' <summary>
    ''' Checks the same three fields as OK before revealing the file step. The values are already in
    ''' cmd through the text handlers.
    ''' </summary>
    Private Sub btnFTPNext_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFTPNext_3.Click
        If String.IsNullOrEmpty(txtUsername.Text) Then
            MsgBox("Enter a username")
            Return
        ElseIf String.IsNullOrEmpty(txtPassword.Text) Then
            MsgBox("Enter a password")
            Return
        ElseIf String.IsNullOrEmpty(txtHost.Text) Then
            MsgBox("Enter a host")
            Return
        End If
        gb4.Visible = True
        btnFTPNext_3.Visible = False
    End Sub

    Private Sub txtUsername_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtUsername.TextChanged
        ' Keeps cmd in step with each keystroke, as the other FTP text handlers do.
        cmd.FtpUsername = txtUsername.Text
        txtCommand.Text = cmd.ToString
    End Sub

    Private Sub txtPassword_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPassword.TextChanged
        ' Encodes with UTF-16, matching the decoding in the constructor.
        cmd.FtpPassword = System.Text.Encoding.Unicode.GetBytes(txtPassword.Text)
        txtCommand.Text = cmd.ToString
    End Sub

    Private Sub txtHost_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHost.TextChanged
        cmd.FtpHost = txtHost.Text
        txtCommand.Text = cmd.ToString

    End Sub

    Private Sub txtRemDir_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRemDir.TextChanged
        ' Raw text is stored while typing. OK later turns a blank directory into ".".
        cmd.FtpDirectory = txtRemDir.Text
        txtCommand.Text = cmd.ToString
    End Sub

End Class
