' Wraps two SOAP service proxies, a data service (oWS) and a notification service (oNote), behind
' the program's export, import, delete, label-print, FTP and metadata operations. The constructors
' set credentials, a timeout and a rewritten URL on both proxies before any call is made. Import
' and Delete share one pipeline: FindChanges yields change rows plus parallel key, value, row and
' line-number arrays, the rows go to the server in BatchSize slices, and failures are renumbered
' to whole-file indexes. Handled keys are saved to a .keys file, retryable rows are appended to a
' .retry file, and a summary goes out through SetError or SetProblem. Print uses the same
' FindChanges front end but renders each row through a label template and hands the list to a
' PrintQueue. An optional CustomBackgroundWorker receives progress and is polled for cancellation.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Web.Services.Protocols



''' <summary>
''' This is the class that handles all calls to the webservice, mainly just wrappers
''' </summary>
''' <remarks></remarks>
Class Connector
    'Web Service Connector
    Private oWS As New SCOUT_Dump.Dump
    ''' <summary>
    ''' Notification service proxy; Print uses it to render label templates.
    ''' </summary>
    Private oNote As New SCOUT_Notification.notification

    Private _console As Boolean

    ''' <summary>
    ''' Built from the proxy string in the constructor and assigned to oWS.
    ''' </summary>
    Private _proxy As WebProxy
    ''' <summary>
    ''' When Nothing, progress reports and cancellation checks are skipped, and Import writes its
    ''' status to the console instead.
    ''' </summary>
    Dim worker As CustomBackgroundWorker = Nothing

    ''' <summary>
    ''' Takes every connection value from mySettings and passes no worker, so jobs built this way
    ''' report no progress.
    ''' </summary>
    Public Sub New()
        Me.New(mySettings.Website, mySettings.Username, mySettings.UnencryptedPassword, _
               mySettings.Timeout, mySettings.Proxy)
    End Sub
    ''' <summary>
    ''' Both proxies must be configured here before any other member calls the service, because
    ''' every later method relies on these credentials, timeout and URL.
    ''' </summary>
    Public Sub New(ByVal hostname As String, ByVal username As String, ByVal password As String, ByVal timeout As Integer, ByVal proxy As String, Optional ByVal worker As CustomBackgroundWorker = Nothing)
        ' PreAuthenticate sends the basic credentials with the first request instead of waiting
        ' for a 401 challenge.
        oWS.PreAuthenticate = True
        oNote.PreAuthenticate = True

        'We authenticate using http basic
        If Not (username = "" And password = "") Then
            ' Credentials are set unless both username and password are empty; one non-empty value
            ' is enough to send a NetworkCredential.
            oWS.Credentials = New NetworkCredential(username, password)
            oNote.Credentials = New NetworkCredential(username, password)
        End If

        ' The timeout argument is in seconds and the proxies expect milliseconds, so 30 becomes
        ' 30000.
        oWS.Timeout = timeout * 1000
        oNote.Timeout = timeout * 1000
        oWS.Url = oWS.Url.Replace("http://", "https://")
        oWS.Url = oWS.Url.Replace("localhost", hostname)
        oNote.Url = oNote.Url.Replace("http://", "https://")
        oNote.Url = oNote.Url.Replace("localhost", hostname)
        ' A Nothing or empty proxy string leaves the proxy's default setting in place.
        If proxy IsNot Nothing AndAlso proxy <> "" Then
            ' The False argument turns off bypass-on-local, so local addresses also go through
            ' this proxy.
            _proxy = New WebProxy(proxy, False)
            oWS.Proxy = _proxy
        End If

        Me.worker = worker

    End Sub
    ''' <summary>
    ''' Calls the service's Test method. Every exception, network or otherwise, is reported as a
    ''' ConnectionError with its message.
    ''' </summary>
    Sub RunTest()
        Try
            oWS.Test()
        Catch ex As System.Net.WebException
            SetError(ex.Message, Errors.ConnectionError)
        Catch ex As Exception
            SetError(ex.Message, Errors.ConnectionError)
        End Try
    End Sub


    ''' <summary>
    ''' A "?" in the data type or the columns prints the server's list and ends the process with
    ''' NothingToDo; otherwise the server filters, sorts and formats the rows, and they are written
    ''' to a new file.
    ''' </summary>
    Sub Export(ByVal _datatype As String, ByVal _filename As String, ByVal _columns As String, ByVal _verbose As Boolean, ByVal _whereColumns As String(), ByVal _whereOperators As String(), ByVal _whereValues As String(), ByVal _orderByColumns As String(), ByVal _orderByDirs As String(), ByVal delimiters As String(), ByVal doHeaders As Boolean)
        'Show columns
        If _datatype = "?" Then
            ShowDataTypes(Direction.Export)
            Environment.Exit(Errors.NothingToDo)
        End If

        If _columns = "?" Then
            ShowColumns(_datatype, Direction.Export)
            Environment.Exit(Errors.NothingToDo)
        End If

        'Try opening file
        Using oFilestream As FileStream = CheckFilename(_filename, Direction.Export)
            If (oFilestream Is Nothing) Then
                Return
            End If

            Dim hasErrors As Boolean = False
            If worker IsNot Nothing Then worker.ReportProgress(0, "Exporting...")
            ' hasErrors is set by the service. When it is True, result holds the error messages
            ' instead of data lines.
            Dim result As String() = oWS.ExportDelimitedFiltered(_datatype.ToString(), _
                                                                 _columns.Split(","), ",", hasErrors, _verbose, _
                                                                 _whereColumns, _whereOperators, _whereValues, _
                                                                 _orderByColumns, _orderByDirs, delimiters)
            ' The empty file is closed and removed so that a rerun does not fail on the
            ' already-exists check in CheckFilename.
            If hasErrors Then
                oFilestream.Close()
                System.IO.File.Delete(_filename)
                'Handle export error
                SetError("Export Error", Errors.ExportError, result)
                Return
            End If

            Using osw As New StreamWriter(oFilestream)
                'write the column names (I hate how this looks)
                Dim head As String = ""
                ' Each column name is quoted and followed by a comma. For example, the columns A,B
                ' build "A","B", and then the last comma is cut.
                If doHeaders Then
                    For Each s As String In _columns.Split(",")
                        head &= """" & s & ""","
                    Next
                    head = head.Substring(0, head.Length - 1)
                    osw.WriteLine(head)
                End If

                ' Data lines come back already delimited and are written unchanged.
                For Each Item As String In result
                    osw.WriteLine(Item)
                Next
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Finds changed rows, asks for confirmation in the UI, sends the rows to the service's Delete
    ''' in batches, then saves keys and retry rows and reports a summary.
    ''' </summary>
    Sub Delete(ByVal cmd As Command)
        Try
            Dim keys As Hashtable = Nothing
            Dim values As String() = Nothing
            Dim rows As String() = Nothing
            Dim linenum As Integer() = Nothing
            Dim oldKeysByRow As New Hashtable()

            If worker IsNot Nothing Then worker.ReportProgress(0, "Finding Changes...")
            Dim swFind As New Stopwatch()
            swFind.Start()
            ' keys, values, rows and linenum start as Nothing and are indexed later, so
            ' FindChanges must fill them. A Nothing result means the job stops quietly.
            Dim changes As String()() = FindChanges.FindChanges(cmd, Me, keys, values, rows, linenum, worker)
            swFind.Stop()
            ShowPerformance(swFind, "Time To Find Changes")
            If changes Is Nothing Then
                Return
            End If

            ' With headers, index 0 of changes is the header row, so sending starts at index 1 and
            ' all later indexes stay whole-file indexes.
            Dim row As Integer = If(cmd.HasHeaders, 1, 0)

            Dim totalChanges As Integer = changes.Length()
            If cmd.HasHeaders Then totalChanges -= 1
            ' In console mode the prompt is skipped. In the UI, Button2 (No) is the default, so
            ' pressing Enter declines.
            If Not isConsole() AndAlso MessageBox.Show("Are you sure you wish to delete " & totalChanges & " items? This operation is permanent and can not be undone", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                SetProblem("Job declined")
                Return
            End If

            Dim failedRows As New ArrayList
            Dim retryRows As New ArrayList
            Dim changesCommitted As Integer = 0
            Dim limitReached As Boolean = False
            ' The result that ended the run at the limit, reported after the keys are written.
            Dim limitResult As SCOUT_Dump.ImportResult = Nothing
            Dim loopCount As Integer = 0

            While row < changes.Length()
                ' With 250 entries including a header and a BatchSize of 100, the batches start at
                ' 1, 101 and 201 and hold 100, 100 and 49 rows.
                loopCount = CInt(Math.Min(cmd.BatchSize, changes.Length() - row))

                Dim values2 As String()() = New String(loopCount - 1)() {}

                Array.Copy(changes, row, values2, 0, loopCount)


                Dim sw As Stopwatch = New Stopwatch()
                sw.Start()
                ' The result carries the batch-relative failed rows, the index of the last row
                ' handled, the count of rows done, the limit flag and the general messages.
                Dim result As SCOUT_Dump.ImportResult = oWS.Delete(cmd.DataType, cmd.Columns.Split(","), values2)
                sw.Stop()
                ShowPerformance(sw, String.Format("Time To send {0,3} Changes", loopCount))

                'If we're on the UI thread, update progress and check for cancellation request
                If worker IsNot Nothing Then
                    ' Cancellation is checked only after the batch has been sent. Leaving here
                    ' skips recording that batch's failures, keys and count.
                    If worker.CancellationPending Then
                        SetError("Job cancelled", Errors.NothingToDo)
                        Exit While
                    Else
                        ' Progress is the batch start over the total, truncated. For example, row
                        ' 101 of 250 gives 0.404, reported as 40.
                        Dim progress As Decimal = row / changes.Length
                        worker.ReportProgress(Convert.ToInt32(Math.Truncate(progress * 100)), String.Format("Deleting... {0}/{1}", row, changes.Length))
                    End If
                End If

                If (result._failedRows IsNot Nothing AndAlso result._failedRows.Length > 0) Then
                    For Each fr As SCOUT_Dump.FailedRow In result._failedRows
                        ' Server row numbers are relative to the batch. Adding the batch start
                        ' turns them into indexes into changes, linenum, values and rows; row 3 of
                        ' the batch starting at 101 becomes 104.
                        fr._rowNumber += row
                        failedRows.Add(fr)
                        ' Rows marked retryable get a retry record, and their key is flagged so
                        ' the loop below keeps the old stored value for that key.
                        If (fr._retryRowIfUnchanged) Then
                            retryRows.Add(New FindChanges.RetryInfo(Now, linenum(fr._rowNumber), values(fr._rowNumber), rows(fr._rowNumber)))
                            oldKeysByRow(rows(fr._rowNumber)) = True
                        End If
                    Next
                End If

                ' _lastRowProcessed is -1 when nothing was handled. Otherwise it is the batch
                ' index of the last handled row, so 99 at start 101 updates keys for 101 through
                ' 200.
                If (result._lastRowProcessed <> -1) Then
                    For i As Integer = row To row + result._lastRowProcessed
                        If (Not oldKeysByRow.ContainsKey(rows(i))) Then
                            keys(rows(i)) = values(i)
                        End If
                    Next
                End If

                ' Stopping short of the last row of the batch is treated like the daily limit. The
                ' run ends here, failures are reported now, the rows of this batch are counted, and
                ' the final summary is replaced by the limit's error once the keys are saved.
                If (result._dailyImportLimitReached OrElse result._lastRowProcessed < loopCount - 1) Then
                    ' For example, with loopCount 100 and _lastRowProcessed 59, the check 59 < 99
                    ' ends the run here, even without the limit flag.
                    limitReached = True

                    For Each fr As SCOUT_Dump.FailedRow In failedRows
                        SetProblem(String.Format("Row {0} failed to delete correctly. ", fr._rowNumber + 1), fr._messages)
                    Next

                    changesCommitted += result._rowsImported
                    ' limitResult is kept only when the server flagged errors with general
                    ' messages. Otherwise limitReached alone stops failures from being listed a
                    ' second time in the summary.
                    If (result._errors AndAlso result._generalMessages.Length > 0) Then limitResult = result
                    Exit While
                End If
                changesCommitted += result._rowsImported

                ' On the last batch this moves row past the end of changes, which ends the loop.
                row += cmd.BatchSize
            End While



            If (changesCommitted > 0) Then
                ' Rewritten in full, and only when something succeeded. Each line is the stored
                ' value followed directly by its key, with no separator.
                Dim keyWriter As New StreamWriter(AppDirectory & cmd.DataType & ".keys", False, Encoding.ASCII)
                For Each key As String In keys.Keys
                    keyWriter.WriteLine(keys(key) & key)
                Next
                keyWriter.Close()
            End If

            If (retryRows.Count > 0) Then
                ' Opened in append mode, so retry records build up across runs.
                Dim retryWriter As New StreamWriter(AppDirectory & cmd.DataType & ".retry", True, Encoding.ASCII)
                For Each rr As FindChanges.RetryInfo In retryRows
                    retryWriter.WriteLine(rr.ToString())
                Next
                retryWriter.Close()
            End If

            'If the daily import limit was hit, the failed rows were reported in the while loop above
            If (limitResult IsNot Nothing) Then
                ' Unprocessed rows are the whole array minus everything through the last handled
                ' row. For example, 250 entries with row 101 and last 59 give 250 - 161 = 89.
                SetError(String.Format("{0} row(s) deleted successfully, {1} row(s) failed and {2} row(s) were not processed.", changesCommitted, failedRows.Count, changes.Length() - (row + limitResult._lastRowProcessed + 1)), Errors.ImportError, limitResult._generalMessages)
            ElseIf (Not limitReached AndAlso failedRows IsNot Nothing AndAlso failedRows.Count > 0) Then
                For Each fr As SCOUT_Dump.FailedRow In failedRows
                    SetProblem(String.Format("Row {0} failed to delete correctly. ", fr._rowNumber + 1), _
                                fr._messages)
                Next
                SetError(String.Format("{0} row(s) deleted successfully, {1} row(s) failed.", changesCommitted, _
                            failedRows.Count), Errors.ImportError)
            ElseIf (changesCommitted > 0) Then
                SetProblem(String.Format("{0} row(s) deleted successfully.", changesCommitted))
            ElseIf (changes.Length <= 0) Then
                SetProblem("No changes found.")
            End If
        Catch ex As SoapException
            ' A SOAPAction header the server does not recognise gets a message box asking for an
            ' update. Any other SOAP fault is reported as a general failure.
            If ex.Message.ToLower().IndexOf("server did not recognize the value of http header soapaction") <> -1 Then
                MsgBox("Please contact topShelf support for a web update to version 2.44 for this application.")
            Else
                SetError("General Delete Failure" & vbCrLf & ex.ToString(), Errors.ImportError)
            End If
        Catch ex As Exception
            SetError("General Delete Failure" & vbCrLf & ex.ToString(), Errors.ImportError)
        End Try
    End Sub

    ''' <summary>
    ''' Renders one label per changed row through the notification templates, collects the label
    ''' texts, prints them through a PrintQueue, then writes retry records and a summary.
    ''' </summary>
    Sub Print(ByVal cmd As Command)
        Try
            Dim keys As Hashtable = Nothing
            Dim values As String() = Nothing
            Dim rows As String() = Nothing
            Dim linenum As Integer() = Nothing
            Dim oldKeysByRow As New Hashtable()

            If worker IsNot Nothing Then worker.ReportProgress(0, "Finding Changes...")
            Dim swFind As New Stopwatch()
            swFind.Start()
            ' As in Delete, FindChanges fills keys, values, rows and linenum. Print later reads
            ' values, rows and linenum to build retry records.
            Dim total As String()() = FindChanges.FindChanges(cmd, Me, keys, values, rows, linenum, worker)
            swFind.Stop()
            ShowPerformance(swFind, "Time To Find Changes")
            If total Is Nothing Then
                Return
            End If

            Dim totalChanges As Integer = total.Length()
            If (cmd.HasHeaders) Then totalChanges -= 1
            If Not isConsole() AndAlso _
                    MessageBox.Show("Are you sure you wish to print " & totalChanges & " labels?", _
                                    "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                                    MessageBoxDefaultButton.Button2) = DialogResult.No Then

                SetProblem("Job declined")
                Return
            End If

            Dim failedRows As New ArrayList
            Dim retryRows As New ArrayList
            Dim changesCommitted As Integer = 0
            Dim changesFailed As Integer = 0
            Dim limitReached As Boolean = False
            Dim lastchange As String = ""
            Dim _2nd_row As Boolean = False

            Dim cols = cmd.Columns.Split(",") 'Makes it faster. It was slow

            ' The printer named in the command receives every label queued below.
            Dim Printr As New Printer(cmd.Printer)
            Dim currentRow As Integer = If(cmd.HasHeaders, 1, 0)
            Dim cancellationRequested As Boolean = False
            Dim labels As New List(Of String)
            ' Loops over every entry in total, including the header. Each data row is rendered and
            ' added to labels but not printed yet.
            For Each row As String() In total
                If cancellationRequested Then
                    Exit For
                End If


                ' The first row is the header when HasHeaders is set. It is skipped once, and
                ' currentRow starts at 1 then, so it indexes total, linenum, values and rows.
                If (cmd.HasHeaders AndAlso Not _2nd_row) Then
                    _2nd_row = True
                Else
                    Try
                        ' The data type picks the template call. Some types first look up an ID on
                        ' oWS (PartID, DocumentID, getMessageTemplateID), and a column that is
                        ' missing yields an empty string through GetLabelValue.
                        Select Case cmd.DataType
                            Case "PartLabel"
                                Dim PartName = GetLabelValue(row, cols, "PartName")
                                Dim PartNumber As String = oWS.PartID(PartName)
                                lastchange = oNote.GenericTeplateSQLReplace(cmd.DataType, "PartID", PartNumber)
                            Case "WHLabel"
                                lastchange = oNote.GenericTemplate("WHLabel")
                                lastchange = lastchange.Replace("{WHName}", GetLabelValue(row, cols, "Bin"))
                            Case "AssetLabel"
                                lastchange = oNote.AssetTemplate(GetLabelValue(row, cols, "SerialNumber"), GetLabelValue(row, cols, "PONumber"), GetLabelValue(row, cols, "PartName"), "", GetLabelValue(row, cols, "Bin"), "AssetLabel")
                            Case "ItemLabel"
                                lastchange = oNote.ItemTemplate(GetLabelValue(row, cols, "QTY"), GetLabelValue(row, cols, "PONumber"), GetLabelValue(row, cols, "PartName"), "", GetLabelValue(row, cols, "Bin"), "ItemLabel")
                            Case "LotLabel"
                                lastchange = oNote.LotTemplate(GetLabelValue(row, cols, "LotNumber"), GetLabelValue(row, cols, "QTY"), GetLabelValue(row, cols, "PONumber"), GetLabelValue(row, cols, "PartName"), "", GetLabelValue(row, cols, "Bin"), "LotLabel")
                            Case "OtherLabel"
                                lastchange = oNote.GenericParameterTemplate("OtherLabel", "Number", GetLabelValue(row, cols, "Number"))
                            Case "PickLabel"
                                ' DocumentTemplate returns an array, and the label text is its
                                ' element at index 1.
                                lastchange = oNote.DocumentTemplate(oWS.DocumentID(GetLabelValue(row, cols, "DocNumber")), oWS.getMessageTemplateID("PickLabel"))(1)
                            Case Else
                                ' The row fails like one that cannot be rendered.
                                Throw New Exception("This label type not supported")
                        End Select

                        ' A row counts as committed once it has been rendered, before it is
                        ' printed.
                        labels.Add(lastchange)
                        changesCommitted += 1
                    Catch ex As Exception
                        ' Every rendering failure gets a FailedRow that uses the whole-file index
                        ' and is marked retryable, so it is always written to the retry file.
                        Dim fr As New SCOUT_Dump.FailedRow
                        fr._rowNumber = currentRow
                        fr._messages = New String() {ex.Message}
                        fr._retryRowIfUnchanged = True
                        fr._values = row
                        failedRows.Add(fr)
                        changesFailed += 1
                    Finally
                        ' Runs on success and failure alike, so currentRow stays equal to the
                        ' index of the next entry in total.
                        currentRow += 1
                    End Try

                End If
            Next

            ' Waiting on Finished keeps the retry file and summary from being written before the
            ' print queue is done.
            Dim q As PrintQueue = New PrintQueue(labels, Printr, worker)
            ' Execute starts the queue, and Finished.WaitOne blocks this thread until the queue
            ' signals that it is done.
            q.Execute()
            q.Finished.WaitOne()

            ' currentRow was stored as a whole-file index, so it indexes linenum, values and rows
            ' directly.
            For Each fr As SCOUT_Dump.FailedRow In failedRows
                If (fr._retryRowIfUnchanged) Then
                    retryRows.Add(New FindChanges.RetryInfo(Now, linenum(fr._rowNumber), values(fr._rowNumber), rows(fr._rowNumber)))
                End If
            Next

            If (retryRows.Count > 0) Then
                Dim retryWriter As New StreamWriter(AppDirectory & cmd.DataType & ".retry", True, Encoding.ASCII)
                For Each rr As FindChanges.RetryInfo In retryRows
                    retryWriter.WriteLine(rr.ToString())
                Next
                retryWriter.Close()
            End If

            ' Failed rows are listed one by one and then summed up as an ImportError. Otherwise
            ' the success count is reported, or a message when total is empty.
            If (Not limitReached AndAlso failedRows IsNot Nothing AndAlso failedRows.Count > 0) Then
                For Each fr As SCOUT_Dump.FailedRow In failedRows
                    SetProblem(String.Format("Row {0} failed to print. ", fr._rowNumber + 1), fr._messages)
                Next
                SetError(String.Format("{0} row(s) printed successfully, {1} row(s) failed.", changesCommitted, failedRows.Count), Errors.ImportError)
            ElseIf (changesCommitted > 0) Then
                SetProblem(String.Format("{0} row(s) printed successfully.", changesCommitted))
            ElseIf (total.Length <= 0) Then
                SetProblem("Nothing to print.")
            End If
        Catch ex As Exception
            SetError("General Import Failure" & vbCrLf & ex.ToString(), Errors.ImportError)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the value from a row of delimited data given it's column name
    ''' </summary>
    ''' <param name="item"></param>
    ''' <param name="columns"></param>
    ''' <param name="ColumnName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function GetLabelValue(ByVal item As String(), ByVal columns As String(), ByVal ColumnName As String) As String
        ' Finds the field by the column's position in the header list, using an exact,
        ' case-sensitive match. With columns {"Bin","QTY"} and item {"A1","5"}, asking for "QTY"
        ' gives "5", and a name that is not in the list gives "". An item shorter than the columns
        ' throws, and Print records that row as failed.
        Dim retval As String
        If Array.IndexOf(columns, ColumnName) > -1 Then
            retval = item(Array.IndexOf(columns, ColumnName))
        Else
            retval = ""
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Writes a command script for the Windows ftp.exe client, runs it hidden, reports each
    ''' non-blank output line through SetProblem, then deletes the script.
    ''' </summary>
    Sub FTP(ByVal cmd As Command)

        ' The host is appended to the ftp.exe command line, so a host containing spaces, quotes,
        ' tabs or line breaks is rejected before anything is written.
        If cmd.FtpHost IsNot Nothing AndAlso cmd.FtpHost.IndexOfAny(New Char() {" "c, """"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}) <> -1 Then
            SetError(String.Format("Invalid FTP host '{0}'", cmd.FtpHost), Errors.ConnectionError)
            Return
        End If

        'Create BIN file
        File.Delete(AppDirectory & "ftp.bin")
        ' The script order follows ftp.exe: the user command (auto-login is turned off by -n), the
        ' password line, binary mode, an optional remote cd, a local lcd, the transfer, an
        ' optional delete, and quit.
        Dim sw As New StreamWriter(AppDirectory & "ftp.bin")
        sw.WriteLine("user " & cmd.FtpUsername)
        ' The password is held as UTF-16 bytes and is turned back into text for the script line.
        sw.WriteLine(Encoding.Unicode.GetString(cmd.FtpPassword))
        sw.WriteLine("bin")
        If (cmd.FtpDirectory <> ".") Then
            sw.WriteLine("cd """ & cmd.FtpDirectory & """")
        End If
        ' AppDirectory is taken to end with a separator, which is cut off here before lcd.
        sw.WriteLine("lcd " & AppDirectory.Remove(AppDirectory.Length - 1))
        ' FtpDirection is written as the transfer command itself, for example Get or Put, followed
        ' by the quoted file name.
        sw.WriteLine(cmd.FtpDirection & " """ & cmd.FileName & """")
        If (cmd.FtpDirection = "Get") Then
            ' After a Get, the remote copy is deleted so the same file is not fetched again.
            sw.WriteLine("delete """ & cmd.FileName & """")
        End If
        sw.WriteLine("quit")
        sw.Close()

        Dim ftp As New Process()
        ' -n turns off auto-login so the script's user line is used, and -s: reads the commands
        ' from the script file.
        Dim ftpargs As New ProcessStartInfo("ftp.exe", "-n -s:" & AppDirectory & "ftp.bin " & cmd.FtpHost)

        ftpargs.WindowStyle = ProcessWindowStyle.Hidden
        ftpargs.RedirectStandardOutput = True
        ftpargs.UseShellExecute = False
        ftp.StartInfo = ftpargs
        ftp.Start()

        ' Reads output until the stream ends, which happens when ftp.exe exits after quit. Only
        ' then is the script deleted.
        While Not ftp.StandardOutput.EndOfStream
            Dim line As String = ftp.StandardOutput.ReadLine
            If Not String.IsNullOrEmpty(line) Then
                SetProblem(line)
            End If
        End While
        File.Delete(AppDirectory & "ftp.bin")
    End Sub

    ''' <summary>
    ''' Same batching, key, retry and summary pipeline as Delete, but sends rows to ImportDelimited2
    ''' and asks for no confirmation.
    ''' </summary>
    Sub Import(ByVal cmd As Command)
        Try
            Dim keys As Hashtable = Nothing
            Dim values As String() = Nothing
            Dim rows As String() = Nothing
            Dim linenum As Integer() = Nothing
            Dim oldKeysByRow As New Hashtable()

            If worker IsNot Nothing Then
                worker.ReportProgress(0, "Finding Changes...")
            Else
                Console.WriteLine("Finding Changes...")
            End If
            Dim swFind As New Stopwatch()
            swFind.Start()
            Dim changes As String()() = FindChanges.FindChanges(cmd, Me, keys, values, rows, linenum, worker)
            swFind.Stop()
            ShowPerformance(swFind, "Time To Find Changes")
            If changes Is Nothing Then
                Return
            End If

            ' The header row, if any, is skipped by starting at index 1, so failed-row and key
            ' indexes stay whole-file indexes.
            Dim row As Integer = If(cmd.HasHeaders, 1, 0)

            Dim failedRows As New ArrayList
            Dim retryRows As New ArrayList
            Dim changesCommitted As Integer = 0
            Dim limitReached As Boolean = False
            ' The result that ended the run at the limit, reported after the keys are written.
            Dim limitResult As SCOUT_Dump.ImportResult = Nothing
            Dim loopCount As Integer = 0

            While row < changes.Length()
                ' A batch holds at most BatchSize rows; the last batch holds whatever remains.
                loopCount = CInt(Math.Min(cmd.BatchSize, changes.Length() - row))

                Dim values2 As String()() = New String(loopCount - 1)() {}

                Array.Copy(changes, row, values2, 0, loopCount)
                Dim sw As Stopwatch = New Stopwatch()
                sw.Start()
                ' Only the changed rows from FindChanges are sent, each as a field array matching
                ' cmd.Columns.
                Dim result As SCOUT_Dump.ImportResult = oWS.ImportDelimited2(cmd.DataType, cmd.Columns.Split(","), values2)
                sw.Stop()
                ShowPerformance(sw, String.Format("Time To send {0,3} Changes", loopCount))

                'If we're on the UI thread, update progress and check for cancellation request
                If worker IsNot Nothing Then
                    If worker.CancellationPending Then
                        SetError("Job cancelled", Errors.NothingToDo)
                        Exit While
                    Else
                        Dim progress As Decimal = row / changes.Length
                        worker.ReportProgress(Convert.ToInt32(Math.Truncate(progress * 100)), String.Format("Importing... {0}/{1}", row, changes.Length))
                    End If
                End If

                If (result._failedRows IsNot Nothing AndAlso result._failedRows.Length > 0) Then
                    For Each fr As SCOUT_Dump.FailedRow In result._failedRows
                        ' Moves the server's batch-relative row number onto the whole-file arrays
                        ' before linenum, values and rows are read.
                        fr._rowNumber += row
                        failedRows.Add(fr)
                        If (fr._retryRowIfUnchanged) Then
                            retryRows.Add(New FindChanges.RetryInfo(Now, linenum(fr._rowNumber), values(fr._rowNumber), rows(fr._rowNumber)))
                            oldKeysByRow(rows(fr._rowNumber)) = True
                        End If
                    Next
                End If

                If (result._lastRowProcessed <> -1) Then
                    ' The stored key of each handled row is updated, except for retryable rows,
                    ' whose old value is kept.
                    For i As Integer = row To row + result._lastRowProcessed
                        If (Not oldKeysByRow.ContainsKey(rows(i))) Then
                            keys(rows(i)) = values(i)
                        End If
                    Next
                End If

                ' A limit flag or a short batch ends the run here. Failures are listed now and the
                ' summary is replaced later, as in Delete.
                If (result._dailyImportLimitReached OrElse result._lastRowProcessed < loopCount - 1) Then
                    limitReached = True

                    For Each fr As SCOUT_Dump.FailedRow In failedRows
                        SetProblem(String.Format("Row {0} failed to import correctly. ", fr._rowNumber + 1), fr._messages)
                    Next

                    changesCommitted += result._rowsImported
                    If (result._errors AndAlso result._generalMessages.Length > 0) Then limitResult = result
                    Exit While
                End If
                changesCommitted += result._rowsImported

                row += cmd.BatchSize
            End While

            ' Keys are rewritten only when at least one row was imported, so a run with nothing
            ' imported leaves the old .keys file in place.
            If (changesCommitted > 0) Then
                Dim keyWriter As New StreamWriter(AppDirectory & cmd.DataType & ".keys", False, Encoding.ASCII)
                For Each key As String In keys.Keys
                    keyWriter.WriteLine(keys(key) & key)
                Next
                keyWriter.Close()
            End If

            If (retryRows.Count > 0) Then
                Dim retryWriter As New StreamWriter(AppDirectory & cmd.DataType & ".retry", True, Encoding.ASCII)
                For Each rr As FindChanges.RetryInfo In retryRows
                    retryWriter.WriteLine(rr.ToString())
                Next
                retryWriter.Close()
            End If

            'If the daily import limit was hit, the failed rows were reported in the while loop above
            If (limitResult IsNot Nothing) Then
                ' Same not-processed count as in Delete: the array length minus the index just
                ' past the last handled row.
                SetError(String.Format("{0} row(s) imported successfully, {1} row(s) failed and {2} row(s) were not processed.", changesCommitted, failedRows.Count, changes.Length() - (row + limitResult._lastRowProcessed + 1)), Errors.ImportError, limitResult._generalMessages)
            ElseIf (Not limitReached AndAlso failedRows IsNot Nothing AndAlso failedRows.Count > 0) Then
                For Each fr As SCOUT_Dump.FailedRow In failedRows
                    SetProblem(String.Format("Row {0} failed to import correctly. ", fr._rowNumber + 1), _
                                fr._messages)
                Next
                SetError(String.Format("{0} row(s) imported successfully, {1} row(s) failed.", changesCommitted, _
                            failedRows.Count), Errors.ImportError)
            ElseIf (changesCommitted > 0) Then
                SetProblem(String.Format("{0} row(s) imported successfully.", changesCommitted))
            ElseIf (changes.Length <= 0) Then
                SetProblem("No changes found.")
            End If
        Catch ex As SoapException
            If ex.Message.ToLower().IndexOf("server did not recognize the value of http header soapaction") <> -1 Then
                MsgBox("Please contact topShelf support for a web update to version 2.44 for this application.")
            Else
                SetError("General Import Failure" & vbCrLf & ex.ToString(), Errors.ImportError)
            End If
        Catch ex As Exception
            SetError("General Import Failure" & vbCrLf & ex.ToString(), Errors.ImportError)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole file, splits it into lines and sends them raw with a comma separator in one
    ''' ImportDelimited call. The source file is deleted only when the server reports no errors.
    ''' </summary>
    Sub Import_Old(ByVal _datatype As String, ByVal _filename As String, ByVal _columns As String, ByVal _verbose As Boolean)

        If _datatype = "?" Then
            ShowDataTypes(Direction.Import)
            Environment.Exit(Errors.NothingToDo)
        End If

        If _columns = "?" Then
            ShowColumns(_datatype, Direction.Import)
            Environment.Exit(Errors.NothingToDo)
        End If

        Dim pbuffer As String()

        ' Opened with FileShare.None and closed once it has been read, before the service call.
        Dim oFilestream As FileStream = CheckFilename(_filename, Direction.Import)
        If (oFilestream Is Nothing) Then
            Return
        End If

        Dim oStreamReader As New StreamReader(oFilestream)
        ' Splits only on CRLF. A file that ends with a line break leaves an empty final element,
        ' which is sent with the rest.
        pbuffer = oStreamReader.ReadToEnd().Split(New String() {vbCrLf}, StringSplitOptions.None)
        oStreamReader.Close()
        oFilestream.Close()

        Dim hasErrors As Boolean = False
        Dim result As String() = oWS.ImportDelimited(_datatype.ToString(), _columns.Split(","), ",", _
                                                        pbuffer, hasErrors, _verbose)
        If hasErrors Then
            SetError("Import Error", Errors.ImportError, result)
            Return
        End If

        File.Delete(_filename)
    End Sub

    ''' <summary>
    ''' The direction is passed to the service as its enum name.
    ''' </summary>
    Function GetColumns(ByVal _direction As Direction, ByVal _datatype As String) As DataSet
        Return oWS.GetColumnInfo(_datatype, _direction.ToString())
    End Function

    Function GetDataTypes(ByVal _direction As Direction) As DataSet
        Return oWS.GetDataTypes(_direction.ToString())
    End Function

    Function GetTemplateList() As DataSet
        Return oWS.GetTemplateList()
    End Function

    Function GetTemplateByName(ByVal name As String) As SCOUT_Dump.JobTemplate
        Return oWS.GetTemplateByName(name)
    End Function

    Function GetQuota() As DataSet
        Return oWS.GetImportExportQuota()
    End Function


    ''' <summary>
    ''' Prints the first table of the quota DataSet. Errors go to standard error, not to SetError.
    ''' </summary>
    Sub ShowQuota()
        Try
            PrintTable(GetQuota().Tables(0))
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The "?" handling in Export and Import_Old calls this and then exits the process.
    ''' </summary>
    Private Sub ShowColumns(ByVal _datatype As String, ByVal _direction As Direction)
        Try
            PrintTable(GetColumns(_direction, _datatype).Tables(0))
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub
    Private Sub ShowDataTypes(ByVal _direction As Direction)
        Try
            PrintTable(GetDataTypes(_direction).Tables(0))
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' For Export the file must not exist; for Delete, Import and Print it must exist. Any failure
    ''' is reported as a FileError and Nothing is returned, and any other direction also returns
    ''' Nothing.
    ''' </summary>
    Private Function CheckFilename(ByVal _filename As String, ByVal _direction As Direction) As FileStream
        Try
            If (_direction = (Direction.Export)) Then
                If (File.Exists(_filename)) Then
                    SetError(String.Format("File '{0}' already exists", _filename), Errors.FileError)
                Else
                    ' CreateNew also throws an IOException if the file appears after the Exists
                    ' check, which the handlers below report.
                    Return New FileStream(_filename, FileMode.CreateNew, FileAccess.Write, FileShare.None)
                End If

            ElseIf (_direction = (Direction.Delete) OrElse _direction = (Direction.Import) OrElse _
                _direction = (Direction.Print)) Then

                If (Not File.Exists(_filename)) Then
                    SetError(String.Format("File '{0}' does not exists", _filename), Errors.FileError)
                Else
                    ' FileShare.None keeps other processes from opening the file while the caller
                    ' holds this stream.
                    Return New FileStream(_filename, FileMode.Open, FileAccess.Read, FileShare.None)
                End If
            End If

        Catch ex As ArgumentException
            SetError(String.Format(ex.Message), Errors.FileError)
        Catch ex As DirectoryNotFoundException
            SetError(String.Format(ex.Message), Errors.FileError)
        Catch ex As IOException
            SetError(String.Format(ex.Message), Errors.FileError)
        Catch ex As NotSupportedException
            SetError(String.Format(ex.Message), Errors.FileError)
        Catch ex As Exception
            SetError(String.Format(ex.Message), Errors.FileError)
        End Try
        Return Nothing
    End Function
End Class
