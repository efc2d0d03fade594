Imports System.IO
Imports Snap.Connector


Class FindChanges
  Private Shared _crc As CRC32 = New CRC32
  ''' <summary>
  ''' Returns the rows to import. The ByRef arrays are parallel, so the same index in the result,
  ''' _rowHashes, _rowKeys and _rowNextRetryInterval refers to one row. Returns Nothing when a
  ''' required key column is missing.
  ''' </summary>
  Shared Function FindChanges(cmd As Command, ByRef con As Connector, ByRef htKeys As Hashtable, ByRef _rowHashes() As String, ByRef _rowKeys() As String, ByRef _rowNextRetryInterval() As Integer, Optional worker As CustomBackgroundWorker = Nothing) As String()()
    htKeys = New Hashtable
    Dim importData As String()()
    Dim rowHashes As New ArrayList, rowKeys As New ArrayList, rowNextRetryInterval As New ArrayList, retryInfos As New Hashtable
    Dim importToSnap As New ArrayList
    Dim sw As New Stopwatch
    sw.Start()
    Dim keyIndex() As Integer = FindKeyIndex(cmd, con)
    sw.Stop()
    Output.ShowPerformance(sw, "Time to FindKeyIndexs")
    If keyIndex Is Nothing Then
      Return Nothing
    End If
    ' The named data types' key columns must be in the column list too, as the required ones are.
    If Array.IndexOf(keyIndex, -1) <> -1 Then
      SetError("Missing key column of '" & cmd.DataType & "'", Errors.ImportError, Nothing)
      Return Nothing
    End If

    Dim sw2 As Stopwatch = New Stopwatch
    Dim reader As StreamReader

    sw2.Start()
    If File.Exists(AppDirectory & cmd.DataType & ".keys") Then
      reader = New StreamReader(AppDirectory & cmd.DataType & ".keys", System.Text.Encoding.ASCII)
      Dim s As String = reader.ReadLine
      While s Is Nothing = False
        If s <> "" AndAlso s.Length > 8 Then 'Invalid key files happen, but of no serious consequence, should only happen if files fill space or the program is closed without properly saving changes, maybe on first runs
          ' The first 8 characters are the saved checksum and the rest is the key. A key that
          ' appears twice makes Hashtable.Add throw.
          htKeys.Add(s.Substring(8), s.Substring(0, 8))
        End If
        s = reader.ReadLine
      End While
      reader.Close()
    End If
    sw2.Stop()
    Output.ShowPerformance(sw2, "Time to Load Keys")

    Dim sw3 As New Stopwatch
    sw3.Start()
    importData = CSV2Array(cmd, ","c)
    sw3.Stop()
    Output.ShowPerformance(sw3, "Time to Read CSV File Into Array")

    Dim readerRetry As StreamReader
    If File.Exists(AppDirectory & cmd.DataType & ".retry") Then
      readerRetry = New StreamReader(AppDirectory & cmd.DataType & ".retry", System.Text.Encoding.ASCII)
      Dim s As String = readerRetry.ReadLine
      While s Is Nothing = False
        If s <> "" AndAlso s.Length > 32 Then 'Invalid key files happen, but of no serious consequence, should only happen if files fill space or the program is closed without properly saving changes, maybe on first runs
          Dim ri As New RetryInfo(s)
          ' A key that appears twice in the retry file keeps its last entry.
          retryInfos(ri.Key) = ri
        End If
        s = readerRetry.ReadLine
      End While
      readerRetry.Close()
    End If
    Dim lineNumber As Integer = 0
    For Each line In importData
      If Not worker Is Nothing Then
        Dim percentDone As Decimal = (lineNumber / importData.Length)
        worker.ReportProgress(CInt(Fix(percentDone * 100)), String.Format("Finding Changes... {0}/{1}", lineNumber, importData.Length))
      End If
      Dim dataString As New Text.StringBuilder, dataStringKey As New Text.StringBuilder
      For Each item In line
        dataString.Append(item & ","c)
      Next
      ' Drops the trailing comma. Example: fields A and "b c" give "A,b c". A row that the parser
      ' gave back with no fields (a quote inside an unquoted field) has none, nor any key, and is
      ' sent as it is for the service to refuse.
      If dataString.Length > 0 Then
        dataString.Remove(dataString.Length - 1, 1)
      End If

      If keyIndex.Length > 0 AndAlso line.Length > 0 Then
        For Each item In keyIndex
          dataStringKey.Append(line(item).TrimEnd(" "c) & ","c)
        Next
      End If

      If dataStringKey.Length > 0 Then
        dataStringKey.Remove(dataStringKey.Length - 1, 1)
      End If

      ' Key fields are trimmed at the end and lowercased, and the Hashtable compares
      ' case-sensitively. Example: "Bolt  " and "X1" give "bolt,x1". With no key columns every row
      ' gets the same key.
      Dim key As String = dataStringKey.ToString.ToLower
      ' The checksum covers every field, not just the key columns. It is uppercased before being
      ' compared with the saved checksum.
      Dim hash As String = _crc.ComputeChecksumString(dataString.ToString).ToUpper
      Dim oldChecksum As String = CStr(htKeys(key))
      ' The row counts as changed when no checksum is saved for its key or the checksum differs.
      ' An unchanged row keeps any retry entry it has, and that entry is written back below.
      If oldChecksum Is Nothing OrElse oldChecksum <> hash Then
        If retryInfos.ContainsKey(key) Then
          Dim ri As RetryInfo = CType(retryInfos(key), RetryInfo)
          retryInfos.Remove(key)
          ' A new checksum since the failed attempt means new data, so the wait starts again at 1
          ' minute.
          If hash <> ri.Hash Then 'file has changed, next check is immediate
            rowNextRetryInterval.Add(1)
            rowHashes.Add(hash)
            rowKeys.Add(key)
            importToSnap.Add(line)
          ElseIf ri.LastRun.AddMinutes(ri.WaitMinutes) <= Now Then 'we've spent enought time, lets try again, next check waits twice as long
            rowNextRetryInterval.Add(ri.WaitMinutes * 2)
            rowHashes.Add(hash)
            rowKeys.Add(key)
            importToSnap.Add(line)
          Else
            ' Still waiting. The entry goes back unchanged, keeping its original LastRun and
            ' WaitMinutes, and the row is not returned.
            retryInfos.Add(key, ri)
          End If
        Else
          rowNextRetryInterval.Add(1) 'first time through, don't wait at all
          rowHashes.Add(hash)
          rowKeys.Add(key)
          importToSnap.Add(line)
        End If
      End If

      lineNumber += 1
    Next
    ' The retry file is rewritten in full. It holds only entries not taken for import this run. It
    ' is not touched when key columns could not be found.
    Dim w As New StreamWriter(AppDirectory & cmd.DataType & ".retry", False, System.Text.Encoding.ASCII)
    For Each a As String In retryInfos.Keys
      Dim ri As RetryInfo = CType(retryInfos(a), RetryInfo)
      w.WriteLine(ri.ToString)
    Next
    w.Close()
    _rowHashes = DirectCast(rowHashes.ToArray(GetType(String)), String())
    _rowKeys = DirectCast(rowKeys.ToArray(GetType(String)), String())
    _rowNextRetryInterval = DirectCast(rowNextRetryInterval.ToArray(GetType(Integer)), Integer())
    Return DirectCast(importToSnap.ToArray(GetType(String())), String()())
  End Function
  Public Class RetryInfo
    Public LastRun As Date
    Public WaitMinutes As Integer
    Public Hash As String
    Public Key As String
    Public Sub New(line As String)
      ' The format is 16 hex digits of ticks, 8 hex digits of minutes, an 8 character hash, then
      ' the key. The key may contain commas because it runs to the end of the line. LastRun is
      ' compared with local Now.
      LastRun = New Date(Long.Parse(line.Substring(0, 16), Globalization.NumberStyles.HexNumber))
      WaitMinutes = Integer.Parse(line.Substring(16, 8), Globalization.NumberStyles.HexNumber)
      Hash = line.Substring(24, 8)
      Key = line.Substring(32)
    End Sub
    Public Sub New(LastRun As Date, WaitMinutes As Integer, Hash As String, Key As String)
      Me.LastRun = LastRun
      Me.WaitMinutes = WaitMinutes
      Me.Hash = Hash
      Me.Key = Key
    End Sub
    Public Overrides Function ToString() As String
      ' Hash must be exactly 8 characters, or the fixed offsets in the parsing constructor no
      ' longer line up.
      Return Me.LastRun.Ticks.ToString("x16") & WaitMinutes.ToString("x8") & Hash & Key
    End Function
  End Class

  Private Shared Function FindKeyIndex(cmd As Command, ByRef con As Connector) As Integer()
    ' Positions are indexes into each parsed CSV row. Names are lowercased, so matching ignores
    ' case.
    Dim colNames As New ArrayList(cmd.Columns.ToLower.Split(","c))
    'ready to start finding changes
    Select Case cmd.DataType
      Case "parts"
        Return {colNames.IndexOf("partname")}
      Case "assets"
        Return {colNames.IndexOf("serialnumber")}
      Case "items"
        ' LastIndexOf picks the last "partname" column when the header lists it twice.
        Return {colNames.IndexOf("bin"), colNames.LastIndexOf("partname")}
      Case "clients"
        Return {colNames.IndexOf("accountnumber")}
      Case "locations"
        Return {colNames.IndexOf("accountnumber"), colNames.IndexOf("locationname")}
      Case "documentdetail"
        Return {colNames.IndexOf("documentnumber"), colNames.IndexOf("partname"), colNames.IndexOf("integrationid")}
      Case "so"
        Return {colNames.IndexOf("documentnumber")}
      Case "po"
        Return {colNames.IndexOf("documentnumber")}
      Case "bins"
        Return {colNames.IndexOf("bin")}
      Case "vendors"
        Return {colNames.IndexOf("vendorname")}
      Case Else
        Dim keyIndex As New ArrayList
        Dim cols As New ArrayList(cmd.Columns.ToLower.Split(","c))
        Dim dsColumns As DataSet = con.GetColumns(cmd.Direction, cmd.DataType)
        For Each row As DataRow In dsColumns.Tables(0).Rows
          ' For other data types the key is every column the connector marks as required. A
          ' required column absent from cmd.Columns stops the whole run.
          If row.Item("required").ToString.ToLower.IndexOf("yes") <> -1 Then
            Dim iItem As Integer = cols.IndexOf(row.Item(0).ToString.ToLower)
            If iItem = -1 Then
              SetError("Missing Column '" & row.Item(0) & "'", Errors.ImportError, Nothing)
              Return Nothing
            Else
              keyIndex.Add(iItem)
            End If
          End If
        Next
        Return DirectCast(keyIndex.ToArray(GetType(Integer)), Integer())
    End Select
  End Function

  Private Shared Function ReadCSV(cmd As Command) As String()()
    Dim CSVPath As String = Path.GetDirectoryName(Path.GetFullPath(cmd.FileName))
    Dim MyFileName As String = Path.GetFileName(Path.GetFullPath(cmd.FileName))
    Dim MyConnection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CSVPath & ";" & "Extended Properties='text;HDR=No;FMT=Delimited'")
    Dim alCSV As New ArrayList
    Try
      Dim DtSet As System.Data.DataSet
      Dim MyCommand As System.Data.OleDb.OleDbDataAdapter
      MyConnection.Open()
      DtSet = New System.Data.DataSet
      MyCommand = New System.Data.OleDb.OleDbDataAdapter("Select * from " & MyFileName, MyConnection)
      Dim sw As New Stopwatch
      sw.Start()
      MyCommand.Fill(DtSet, "TextFile")
      sw.Stop()
      Output.ShowPerformance(sw, "Time to Fill ds with csv")
      MyConnection.Close()
      For Each row As DataRow In DtSet.Tables(0).Rows
        Dim alRow(DtSet.Tables(0).Columns.Count - 1) As String
        For i = 0 To DtSet.Tables(0).Columns.Count - 1
          If row(i) Is DBNull.Value Then
            alRow(i) = ""
          Else
            alRow(i) = row(i).ToString
          End If
        Next
        alCSV.Add(alRow)
      Next
    Catch e As Exception
      Console.WriteLine(e.Message)
    End Try
    Return DirectCast(alCSV.ToArray(GetType(String())), String()())
  End Function
  Private Shared Function ReadCSV2(cmd As Command) As String()()
    Dim CSVPath As String = Path.GetDirectoryName(Path.GetFullPath(cmd.FileName))
    Dim MyFileName As String = Path.GetFileName(Path.GetFullPath(cmd.FileName))
    Dim MyConnection As System.Data.Odbc.OdbcConnection
    Dim alCSV As New ArrayList

    Dim ODBCString As String = "Driver={Microsoft Text Driver (*.txt; *.csv)};DBQ=" & CSVPath
    MyConnection = New System.Data.Odbc.OdbcConnection(ODBCString)
    MyConnection.Open()

    Dim MyComm As New Data.Odbc.OdbcCommand("Select * from " & MyFileName, MyConnection)
    Dim MyDR As Data.Odbc.OdbcDataReader = MyComm.ExecuteReader
    While MyDR.Read = True
      Dim alRow(MyDR.FieldCount - 1) As String
      For i = 0 To MyDR.FieldCount - 1
        If MyDR.GetValue(i) Is DBNull.Value Then
          alRow(i) = ""
        Else
          alRow(i) = MyDR.GetValue(i).ToString
        End If
      Next
      alCSV.Add(alRow)
    End While
    MyConnection.Close()

    Return DirectCast(alCSV.ToArray(GetType(String())), String()())
  End Function

  Private Shared Function CSV2Array(cmd As Command, delimiter As Char) As String()()
    Dim sw3 As New Stopwatch
    sw3.Start()
    Dim csvLines() As String = IO.File.ReadAllLines(cmd.FileName)
    sw3.Stop()
    Output.ShowPerformance(sw3, "Time to Read CSV To Lines")
    Dim sw4 As New Stopwatch
    sw4.Start()
    Dim csvImportItems As New ArrayList(csvLines.Length)
    sw4.Stop()
    Output.ShowPerformance(sw4, "Time to Create CSV Line ArrayList")
    Dim rowNumber As Integer = 0
    For lineIndex = 0 To csvLines.Length - 1
      rowNumber += 1
      ' Blank or whitespace-only lines produce no row. When the rest of the file is blank the loop
      ' ends early.
      While csvLines(lineIndex).Trim.Length = 0
        If lineIndex = csvLines.Length - 1 Then
          GoTo GetOut
        Else
          lineIndex += 1
        End If
      End While
      Try
        ' ParseLine may advance lineIndex past continuation lines of a quoted field, and the For
        ' then continues after them.
        Dim s As String() = DirectCast(ParseLine(csvLines, lineIndex, delimiter).ToArray(GetType(String)), String())
        csvImportItems.Add(s)
      Catch ex As Exception
        SetError(String.Format("Failed to read line {0}, (row {1}) in {2}.", lineIndex, rowNumber, cmd.FileName), Errors.ImportError, Nothing)
        Return Nothing
      End Try
    Next
GetOut:
    Return DirectCast(csvImportItems.ToArray(GetType(String())), String()())
  End Function
  Public Shared Function ParseLine(lines() As String, ByRef curLine As Integer, delimiter As Char) As ArrayList
    Dim CompleteString As String = lines(curLine)
    Dim lngIntCounter As Integer = 0
    Dim chrCurrentChar As Char
    Dim lngStrLen As Integer
    Dim strElem As New Text.StringBuilder
    Dim alParsedCSV As New ArrayList
    lngStrLen = CompleteString.Length
    strElem.Append("")

    'The following Matrix is just a combination of states that will define all the conditions.
    'The transition from one state to another state has been defined below. You can see in the
    'following codes that we are selecting the array based on the previous state or we can say
    'we are opting for a particular row and the column is selected upon which particular character
    'was pressed. As all the numbers just for easy comparison have been converted to numbers from
    '0 - 6 (7 states) but in the end they refer to an alphabet inside.
    '  2   0   1   5
    '  6   0   1   5
    '  4   3   3   9
    '  4   3   3   9
    '  2   8   6   7
    '  5   5   5   5
    '  6   6   6   6
    '  5   5   5   5
    '  0   0   0   0
    '  4   3   3   9
    '
    'In the above Matrix each row represent a state and each column in that row has an alphabet
    'Like with 0 you reach state 2. If the current state is 1 and the current character is Quotes
    'then you move to state 0 but in continuation with this state if you are at state 9 with character
    'Double Quote Then we move to state o. Otherwise we consider the character as some other character
    'For detailed explanation read the Article

    Dim intCurrentState As Integer = 0

    ' Each element in the array defined below denotes
    '0 = Quote
    '1 = Delimiter
    '2 = Character
    Dim TransitionArr()() As Integer =
        {New Integer() {2, 0, 1, 5},
    New Integer() {6, 0, 1, 5},
    New Integer() {4, 3, 3, 9},
    New Integer() {4, 3, 3, 9},
    New Integer() {2, 8, 6, 7},
    New Integer() {5, 5, 5, 5},
    New Integer() {6, 6, 6, 6},
    New Integer() {5, 5, 5, 5},
    New Integer() {0, 0, 0, 0},
    New Integer() {4, 3, 3, 9}}

    Dim bContinue = True
    ' First record handled, so move ahead
    While bContinue
      ' lngIntCounter now denotes index of the csvString that is under examination
      lngIntCounter = 0
      While lngIntCounter <= lngStrLen - 1
        chrCurrentChar = CompleteString(lngIntCounter)

        ' The character which is currently being process
        intCurrentState = TransitionArr(intCurrentState)(GetInputID(chrCurrentChar, delimiter)) 'Here is the answer now we can get the
        ' The state is looked up from the previous state and the input class, then PerformAction
        ' runs for the new state. States 7 and 8 rewrite intCurrentState and may end the row, so
        ' both go through ByRef.
        PerformAction(intCurrentState, chrCurrentChar, strElem, alParsedCSV, bContinue)
        lngIntCounter += 1
      End While
      ' If it reaches here means we come to the end of csv that means we are at EOF but we need to handle the state
      ' so that Proper action can be taken for the CloseQuotesAtEOF and OpenQuotesAtEOF. So we set the Current charcter
      ' nill for end of file processing and then convert this Current State to a positive state as this state will be used
      ' in PerformAction function but if you see that we are passing a pointer so that Positive State can be assigned to that in
      ' this function so that in the loop we dont get into an object lock, as loop will be checking the CurrentState of ParseLine and
      ' ParseLine will be passing negative States.

      intCurrentState = TransitionArr(intCurrentState)(3)

      ' EOF
      PerformAction(intCurrentState, vbNullChar, strElem, alParsedCSV, bContinue)
      ' bContinue is made false in PerformAction
      ' as the end of file and there is nothing to
      ' process after that

      'While the NewLine is not processed by PerformAction
      'We have to implement it here. When PerformAction
      'encounters CloseQuoteAtEOF it makes the bContinue
      'as false. But before exiting further processing we
      'check the next line and if that new line exists and
      'is not blank then we increment current line else
      'we exit
      If bContinue Then
        ' Only state 9 (end of line inside an open quoted field) leaves bContinue True, so the
        ' field goes on into the next physical line. curLine is ByRef, so the caller resumes after
        ' every line consumed here.
        curLine += 1
        If lines.Length - 1 >= curLine Then
          CompleteString = lines(curLine)
          lngStrLen = CompleteString.Length
        Else
          ' The file ends inside the quoted field: it keeps what was read, without the line break
          ' that state 9 added.
          alParsedCSV.Add(strElem.ToString(0, strElem.Length - vbNewLine.Length))
          Exit While
        End If
      End If
    End While

    Return alParsedCSV
  End Function

  ''' <summary>
  ''' ParseLine uses a fourth column, 3, for end of line. This function never returns it.
  ''' </summary>
  Private Shared Function GetInputID(chrInput As Char, delimiter As Char) As Integer
    If chrInput = """"c Then
      Return 0
    ElseIf chrInput = delimiter Then
      Return 1
    Else
      Return 2
    End If
  End Function

  Private Shared Sub PerformAction(ByRef intCurrState As Integer, chrInputChar As Char, ByRef strElem As Text.StringBuilder, ByRef alParsedCsv As ArrayList, ByRef bContinue As Boolean)
    Dim strTemp As String = Nothing
    Select Case intCurrState
      Case 0
        'Handle AppendCharToCurrentField
        strTemp = strElem.ToString
        alParsedCsv.Add(strTemp)
        ' The field is complete, so a new builder starts. strElem is ByRef so ParseLine sees the
        ' replacement.
        strElem = New Text.StringBuilder
      Case 1, 3, 4
        'Handle AppendCharToCurrentField
        strElem.Append(chrInputChar)
      Case 5
        'Handle CloseQuotesAtEOF()
        'State 5 means CSV field enclosed in Quotes where as Quote at the end
        'This is a good scenario and at the end we will have out parsed item in
        'CSVToBeParsed String therefore handle that condition and add this item
        'into the ParsedCSV
        strTemp = strElem.ToString
        alParsedCsv.Add(strTemp)
        bContinue = False
      ' A quote inside an unquoted field leads to state 6. Every following character and the end
      ' of line stay in state 6, so the row comes back with no fields.
      Case 6
        'Handle OpenQuotesAtEOF
        'State 6 means Quotes were there but did not close even if the EOF has
        'been reached. This is the Dirty CSV format that we have been talking about.
        'Handle that scenario too
        alParsedCsv.Clear()
        bContinue = False
      Case 7
        'Handle QuoteInsideQuotesClosureAtEOF
        'State 7 means Closure for the Quote Encountered in State 3 but since this
        'is the end of CSV so handle this condition too.
        strElem.Remove(strElem.Length - 1, 1)
        strTemp = strElem.ToString
        alParsedCsv.Add(strTemp)
        strElem = New Text.StringBuilder
        'So we have completed this field and time is over;
        intCurrState = 5
        bContinue = False
      Case 8
        'Handle QuoteClosureAndDelimiter
        'State 8 means Closure for the Quote Encountered in State 3 but not the end
        'of CSV so handle this condition and then continue with processing
        strElem.Remove(strElem.Length - 1, 1)
        strTemp = strElem.ToString
        alParsedCsv.Add(strTemp)
        strElem = New Text.StringBuilder
        'New Field has started so putting this way as this is what we need
        intCurrState = 0
      ' State 2 is a freshly opened quote. Nothing is stored, so a doubled quote ("") adds only
      ' the quote already appended in state 4.
      Case 2
      ' State 9 restores the line break that ReadAllLines removed, then parses the next line as if
      ' inside quotes, since row 9 of the table equals row 3.
      Case 9
        bContinue = True
        strElem.Append(vbNewLine)
    End Select
  End Sub
End Class
