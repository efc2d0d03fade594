' Formats and reports program output: it draws DataTables as box-bordered text tables, reports
' errors and problems, and appends each report to a log file. BuildTable and PrintTable build the
' same per-column format string, where each column is as wide as its longest header or cell text
' plus two, and derive every border line from it by formatting empty cells and turning the padding
' into line characters. ShowError and ShowProblem always log first through WriteToLog, then write
' to the console when isConsole() holds, or otherwise to Main's error destination or a message
' box. ShowError ends the process in console mode.
Option Strict On

Public Class Output

    ''' <summary>
    ''' Every WriteToLog call appends to this file in AppDirectory.
    ''' </summary>
    Private Shared _logFile As String = AppDirectory & "\log.txt"

    ''' <summary>
    ''' Returns the whole table as one string. Borders are first built from single-byte code-page
    ''' characters and then mapped to Unicode box characters, while header and data text is left as
    ''' it is.
    ''' </summary>
    Public Shared Function BuildTable(ByVal dt As DataTable) As String
        Dim sb As New System.Text.StringBuilder()

        Dim fmString As String = ""
        For i As Integer = 0 To dt.Columns.Count - 1
            ' Width starts at the header length and grows to the longest cell text. For example,
            ' header "Name" with cells "Bob" and "Alexander" gives 9.
            Dim maxWidth As Integer = dt.Columns(i).ColumnName.Length
            For Each d As DataRow In dt.Rows
                If d.Item(i).ToString.Length > maxWidth Then
                    maxWidth = d.Item(i).ToString.Length
                End If
            Next
            ' With i = 0 and maxWidth 9 this adds " {0,-11}" plus a bar, which left-aligns the
            ' value in 11 characters.
            fmString &= " {" & i & ",-" & maxWidth + 2 & "}" & Chr(&HB3)
        Next
        fmString = fmString.TrimEnd(Chr(&HBA))

        ' vals and dashes hold one empty string per column, so a border format yields pure padding
        ' per cell. Replacing the spaces turns that padding into horizontal line characters, and
        ' the trailing junction is trimmed before the closing corner is added.
        Dim vals As New ArrayList()
        Dim fields As New ArrayList()
        Dim dashes As New ArrayList()

        For Each d As DataColumn In dt.Columns
            vals.Add("")
            fields.Add(d.ColumnName)
            dashes.Add("")
        Next

        'Top border
        sb.Append(Chr(&HD5) & String.Format(fmString.Replace(" ", Chr(&HCD)).Replace(Chr(&HB3), Chr(&HD1)), vals.ToArray).Replace(" ", Chr(&HCD)).TrimEnd(Chr(&HD1)) & Chr(&HB8))
        sb.Append(vbCrLf)

        ' Header and data lines get their bar as the Unicode character already, so that the
        ' mapping below leaves their cell text as it is.
        Dim fmLine As String = fmString.Replace(Chr(&HB3), ChrW(9474))
        'Field headers
        sb.Append(ChrW(9474) & String.Format(fmLine, fields.ToArray))
        sb.Append(vbCrLf)

        'Header separator
        sb.Append(Chr(&HC6) & String.Format(fmString.Replace(" ", Chr(&HCD)).Replace(Chr(&HB3), Chr(&HD8)), dashes.ToArray).Replace(" ", Chr(&HCD)).TrimEnd(Chr(&HD8)) & Chr(&HB5))
        sb.Append(vbCrLf)

        ' Each row's cells go through ToString in column order, matching the format's argument
        ' indexes.
        For Each row As DataRow In dt.Rows
            Dim rowVals As New ArrayList
            For Each col As DataColumn In dt.Columns
                rowVals.Add(row.Item(col.Ordinal).ToString)
            Next
            sb.Append(ChrW(9474) & String.Format(fmLine, rowVals.ToArray))
            sb.Append(vbCrLf)
        Next

        'footer
        Dim blanks(dt.Columns.Count) As String
        ' The footer uses the single horizontal line with its own corners and junctions. The
        ' blanks elements are Nothing and format as empty text. No line break follows the footer.
        sb.Append(Chr(&HC0) & String.Format(fmString.Replace(" ", Chr(&HC4)).Replace(Chr(&HB3), Chr(&HC1)), blanks).Replace(" ", Chr(&HC4)).TrimEnd(Chr(&HC1)) & Chr(&HD9))

        Dim table As String = sb.ToString
        ' The new builder reuses the table's length as capacity, since the mapping keeps one
        ' character per character.
        sb = New System.Text.StringBuilder(sb.Length)

        'Map the ascii box drawing chars (&HB0 to &HDF) onto their unicode counterparts
        Dim boxChars() As Short = {9617, 9618, 9619, 9474, 9508, 9569, 9570, 9558, 9557, 9571, 9553, 9559, 9565, 9564, 9563, 9488, 9492, 9524, 9516, 9500, 9472, 9532, 9566, 9567, 9562, 9556, 9577, 9574, 9568, 9552, 9580, 9575, 9576, 9572, 9573, 9561, 9560, 9554, 9555, 9579, 9578, 9496, 9484, 9608, 9604, 9612, 9616, 9600}

        ' Only the border lines are mapped: a line that starts with the Unicode bar is a header or
        ' data line.
        Dim dataLine As Boolean = False
        ' dataLine turns on at the first Unicode bar and stays on until the line feed, so the rest
        ' of a header or data line is copied unmapped.
        For Each c As Char In table
            If c = ChrW(9474) Then dataLine = True
            If c = ControlChars.Lf Then dataLine = False
            Dim bytes() As Byte = System.Text.Encoding.Unicode.GetBytes(CStr(c))
            ' Only the low byte is tested, so any border character whose low byte is in
            ' &HB0–&HDF is replaced. For example, &HB3 (179) maps to index 3, which is 9474.
            If Not dataLine AndAlso bytes(0) > 175 AndAlso bytes(0) < 224 Then
                ' For example, &HCD (205) gives index 29, which is 9552.
                c = ChrW(boxChars(bytes(0) - 176))
            End If
            sb.Append(c)
        Next

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Console mode writes the error code as eight hex digits and then the message and any extra
    ''' lines to standard error. It then exits with the error's numeric value. GUI mode shows the
    ''' same text and returns.
    ''' </summary>
    Public Shared Sub ShowError(ByVal errorMsg As String, ByVal er As Errors, Optional ByVal addlMsgs() As String = Nothing)
        Output.WriteToLog(er.ToString & ": " & errorMsg & ControlChars.NewLine, EventLogEntryType.Error)

        If isConsole() Then

            Dim orig As Integer = 80

            Dim bHasNoConsole As Boolean = True

            ' Setting the width throws when there is no usable console window. bHasNoConsole then
            ' stays True, so no restore is attempted later.
            Try
                orig = Console.WindowWidth
                Console.WindowWidth = orig - 10
                bHasNoConsole = False
            Catch ex As ArgumentOutOfRangeException

            Catch ex As System.IO.IOException

                'Nothing to do
            Catch ex As NotSupportedException

            End Try

            'Don't directly output the message to the std function, because the message may contain formatting chars
            'that the std function will try to parse
            Console.Error.WriteLine(ControlChars.NewLine & "Error: 0x{0:X8}" & ControlChars.NewLine & "{1}", CInt(er), errorMsg)


            If Not addlMsgs Is Nothing Then
                For Each msg As String In addlMsgs
                    Console.Error.WriteLine(msg)
                Next
            End If

            If bHasNoConsole = False Then Console.WindowWidth = orig

            ' Nothing after this runs; the process ends here with the error value as its exit
            ' code.
            Environment.Exit(CInt(er))

        Else
            Dim msg As New System.Text.StringBuilder()

            msg.AppendLine(errorMsg)
            If addlMsgs IsNot Nothing Then
                For Each m In addlMsgs
                    msg.AppendLine(m)
                Next
            End If

            ' With no destination control a message box is shown. An empty control gets the
            ' message as its text, and otherwise the message is appended after a new line.
            If Main.GetErrorDestination() Is Nothing Then
                MsgBox(msg.ToString)
            ElseIf String.IsNullOrEmpty(Main.GetErrorDestination().Text) Then
                Main.GetErrorDestination().Text = msg.ToString
            Else
                Main.GetErrorDestination().Text &= ControlChars.NewLine & msg.ToString
            End If

        End If

    End Sub

    ''' <summary>
    ''' Unlike ShowError this never exits. The header is logged as Information and each extra line
    ''' as Warning. In console mode the header is written both above and below the indented lines.
    ''' </summary>
    Public Shared Sub ShowProblem(ByVal msgHeader As String, ByVal addlMsgs() As String)
        Output.WriteToLog(msgHeader, EventLogEntryType.Information)

        If isConsole() Then
            Dim orig As Integer = 80

            Dim bHasNoConsole As Boolean = True

            Try
                orig = Console.WindowWidth
                Console.WindowWidth = orig - 10
                bHasNoConsole = False
            Catch ex As ArgumentOutOfRangeException

            Catch ex As System.IO.IOException

            Catch ex As NotSupportedException

            End Try

            Console.Error.WriteLine(msgHeader)
            If Not addlMsgs Is Nothing Then
                For Each msg As String In addlMsgs
                    Console.Error.WriteLine("    " & msg)
                    Output.WriteToLog(msg, EventLogEntryType.Warning)
                Next
            End If
            Console.Error.WriteLine(msgHeader)

            If bHasNoConsole = False Then Console.WindowWidth = orig
        Else
            Dim msg As New System.Text.StringBuilder()

            msg.AppendLine(msgHeader)
            If addlMsgs IsNot Nothing Then
                For Each m In addlMsgs
                    msg.AppendLine(m)
                    Output.WriteToLog(m, EventLogEntryType.Warning)
                Next
            End If
            If Main.GetErrorDestination() Is Nothing Then
                MsgBox(msg.ToString)
            ElseIf (Main.GetErrorDestination.GetType Is GetType(TextBox)) Then
                CType(Main.GetErrorDestination(), TextBox).AppendText(ControlChars.NewLine & msg.ToString)
            Else
                Main.GetErrorDestination().Text &= ControlChars.NewLine & msg.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' The stream is opened or created and positioned at its end, so entries accumulate. Each entry
    ''' is the type and the current time, then the text, then a blank line, encoded with
    ''' Encoding.Default. Any failure is swallowed, so logging never stops a report.
    ''' </summary>
    Private Shared Sub WriteToLog(ByVal sEvent As String, ByVal errorType As EventLogEntryType)
        Try
            Using s As System.IO.FileStream = System.IO.File.Open(_logFile, IO.FileMode.OpenOrCreate)
                s.Seek(0, IO.SeekOrigin.End)
                Dim buf() As Byte = System.Text.Encoding.Default.GetBytes( _
                    errorType.ToString & " " & Date.Now & ControlChars.NewLine & _
                    sEvent & ControlChars.NewLine & ControlChars.NewLine)

                s.Write(buf, 0, buf.Length)
            End Using

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same layout as BuildTable but writes each line straight to standard output as
    ''' code-page bytes, with no Unicode mapping. Header and data lines start with the code-page
    ''' bar.
    ''' </summary>
    Public Shared Sub PrintTable(ByVal dt As DataTable)

        Dim fmString As String = ""
        For i As Integer = 0 To dt.Columns.Count - 1
            Dim maxWidth As Integer = dt.Columns(i).ColumnName.Length
            For Each d As DataRow In dt.Rows
                If d.Item(i).ToString.Length > maxWidth Then
                    maxWidth = d.Item(i).ToString.Length
                End If
            Next
            fmString &= " {" & i & ",-" & maxWidth + 2 & "}" & Chr(&HB3)
        Next
        fmString = fmString.TrimEnd(Chr(&HBA))

        Dim vals As New ArrayList()
        Dim fields As New ArrayList()
        Dim dashes As New ArrayList()

        'Since we need an array of objects, and printf is a pain
        For Each d As DataColumn In dt.Columns
            vals.Add("")
            fields.Add(d.ColumnName)
            dashes.Add("")
        Next

        '"╒═════════════════════╤══════════╕" & vbCrLf & _
        'NO &H20, so just skip them all
        PrintAscii(Console.OpenStandardOutput(), Chr(&HD5) & String.Format(fmString.Replace(" ", Chr(&HCD)).Replace(Chr(&HB3), Chr(&HD1)), vals.ToArray).Replace(" ", Chr(&HCD)).TrimEnd(Chr(&HD1)) & Chr(&HB8))

        'Field headers
        '"│ DirName             │ 17 Files │" & vbCrLf & _
        PrintAscii(Console.OpenStandardOutput(), Chr(&HB3) & String.Format(fmString, fields.ToArray))

        'Header separator
        '"╞═════════════════════╪══════════╡" & vbCrLf & _
        PrintAscii(Console.OpenStandardOutput(), Chr(&HC6) & String.Format(fmString.Replace(" ", Chr(&HCD)).Replace(Chr(&HB3), Chr(&HD8)), dashes.ToArray).Replace(" ", Chr(&HCD)).TrimEnd(Chr(&HD8)) & Chr(&HB5))

        'Each object is put into a line!
        'private line:
        '"│ Files               │          │" & vbCrLf & _
        For Each row As DataRow In dt.Rows
            vals = New ArrayList
            For Each col As DataColumn In dt.Columns
                vals.Add(row.Item(col.Ordinal).ToString)
            Next
            ' A fresh standard output stream is opened for each line because PrintAscii closes the
            ' one it is given.
            PrintAscii(Console.OpenStandardOutput(), Chr(&HB3) & String.Format(fmString, vals.ToArray))
        Next

        'footer
        '"╘═════════════════════╧══════════╛" & vbCrLf
        PrintAscii(Console.OpenStandardOutput(), Chr(&HC0) & String.Format(fmString.Replace(" ", Chr(&HC4)).Replace(Chr(&HB3), Chr(&HC1)), New String(dt.Columns.Count) {}).Replace(" ", Chr(&HC4)).TrimEnd(Chr(&HC1)) & Chr(&HD9))
    End Sub

    ''' <summary>
    ''' Joins the type's enum names with commas, skipping names that begin with an underscore; names
    ''' A, _B and C give "A,C". An enum whose names all start with an underscore gives "".
    ''' </summary>
    Public Shared Function GetEnumList(ByVal t As System.Type) As String
        Dim s As String = ""

        For Each e In [Enum].GetNames(t)
            If Not e.StartsWith("_") Then
                s &= e & ","
            End If
        Next

        Return s.TrimEnd(","c)
    End Function

    ''' <summary>
    ''' Adds CRLF, encodes with Encoding.Default, writes the bytes and then closes the stream.
    ''' </summary>
    Private Shared Sub PrintAscii(ByRef st As IO.Stream, ByVal str As String)
        'Using ascii chars that would get mangled becaue of utf-8 decoding by Console
        Dim buf() As Byte = System.Text.Encoding.Default.GetBytes(str & vbCrLf)
        st.Write(buf, 0, buf.Length)
        st.Close()
    End Sub

    ''' <summary>
    ''' Prints only while a debugger is attached, with the elapsed milliseconds left-aligned in five
    ''' characters.
    ''' </summary>
    Public Shared Sub ShowPerformance(ByVal tim As Stopwatch, ByVal msg As String)
        If Debugger.IsAttached Then
            Console.WriteLine("{0,-5}ms -- {1}", tim.ElapsedMilliseconds, msg)
        End If
    End Sub
End Class
