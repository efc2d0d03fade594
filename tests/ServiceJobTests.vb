''' <summary>
''' The console jobs that talk to the web service, run as a user runs Snap.exe, against the
''' stand-in service (stubs/WebService). Names are made unique so runs do not meet each other's
''' rows in the service.
''' </summary>
Public Class ServiceJobTests
    ''' <summary>
    ''' Eight hex characters from a new GUID. Every key these tests send starts with it, and it
    ''' appears in lower case in the .keys and .retry files.
    ''' </summary>
    Private ReadOnly _tag As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)

    <Fact>
    Public Sub TestConnectsAndAWrongPasswordIsAConnectionError()
        Dim p = New SnapProcess().Run(True, "/test")
        Assert.Contains("Successful test.", p.StdOut)
        ' The login is passed by hand so the password can be wrong. The error goes to stderr and
        ' the exit code is 2.
        p = New SnapProcess().Run(False, "/test", "/host", SnapProcess.Host, "/username", SnapProcess.User, "/password", "wrong")
        Assert.Contains("Error: 0x80000F02", p.StdErr)
        Assert.Equal(2, p.ExitCode)
    End Sub

    <Fact>
    Public Sub QuotaShowsTheTableAndCountsAnImport()
        ' The quota table is read before and after, so a one-row import must raise today's Import
        ' count by exactly one.
        Dim before = ImportedToday(New SnapProcess().Run(True, "/quota").StdOut)
        Dim snap As New SnapProcess()
        snap.ImportParts(_tag & "-q,quota,1")
        Assert.Equal(before + 1, ImportedToday(New SnapProcess().Run(True, "/quota").StdOut))
    End Sub

    <Fact>
    Public Sub TheToolsTabsQuotaTableKeepsTheCellText()
        Dim dt As New Data.DataTable()
        dt.Columns.Add("Direction")
        dt.Rows.Add("Ærø Café")
        ' The cell text has non-ASCII letters and must come through unchanged, padded by
        ' characters to the column width.
        Dim table = Snap.Output.BuildTable(dt).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal(ChrW(&H2502) & " " & "Ærø Café".PadRight(11) & ChrW(&H2502), table(3))
        Assert.Equal(ChrW(&H2552), table(0)(0))
    End Sub

    Private Function ImportedToday(table As String) As Integer
        ' Lines are split on vbLf only, so a trailing CR can remain; the regex reads just the
        ' first run of digits, so this does not matter.
        Dim row = table.Split({vbLf}, StringSplitOptions.None).First(Function(l) l.Contains(" Import "))
        ' The first number of the Import row is what was imported today.
        Return CInt(Text.RegularExpressions.Regex.Match(row, "\d+").Value)
    End Function

    <Fact>
    Public Sub ImportSendsOnlyChangedRows()
        Dim snap As New SnapProcess()
        ' The last row quotes a field that holds a comma, so that field still counts as one field.
        Dim lines = {"PartName,Description,Cost", _tag & "-a,Bolt,3", _tag & "-b,Nut,7", _tag & "-c,""Big, washer"",9"}
        snap.WriteFile("parts.csv", lines)
        Dim args = {"/import", "parts", "PartName,Description,Cost", "parts.csv", "#", "True"}
        Assert.Contains("3 row(s) imported successfully.", snap.Run(True, args).StdErr)
        ' parts.keys gets one line per imported row.
        Assert.Equal(3, System.IO.File.ReadAllLines(Path.Combine(snap.SnapDir, "parts.keys")).Length)

        ' The file is unchanged, so a second run sends nothing and prints no import count.
        Assert.DoesNotContain("imported successfully", snap.Run(True, args).StdErr)

        ' Only the -b row's cost changes, so only that one row is sent again.
        lines(2) = _tag & "-b,Nut,8"
        snap.WriteFile("parts.csv", lines)
        Assert.Contains("1 row(s) imported successfully.", snap.Run(True, args).StdErr)
    End Sub

    <Fact>
    Public Sub ARowWithAQuoteInsideAFieldFailsAlone()
        Dim snap As New SnapProcess()
        ' Counting the header as row 1, row 3 has a bare quote inside an unquoted field. It fails
        ' on its own while the rows around it are imported.
        snap.WriteFile("parts.csv", "PartName,Description,Cost", _tag & "-a,Bolt,3", _tag & "-b,5"" washer,7", _tag & "-c,Nut,9")
        Dim p = snap.Run(True, "/import", "parts", "PartName,Description,Cost", "parts.csv", "#", "True")
        Assert.Contains("Row 3 failed to import correctly.", p.StdErr)
        Assert.Contains("2 row(s) imported successfully, 1 row(s) failed.", p.StdErr)
    End Sub

    <Fact>
    Public Sub AnItemOfAMissingPartFailsAndIsKeptForRetry()
        Dim snap As New SnapProcess()
        snap.ImportParts(_tag & "-p,Bolt,3")
        ' The second item names a part that was never imported, so it fails, and its lower-cased
        ' key is kept in items.retry.
        snap.WriteFile("items.csv", "Bin,PartName,QTY", "A1," & _tag & "-p,5", "A2," & _tag & "-missing,1")
        Dim p = snap.Run(True, "/import", "items", "Bin,PartName,QTY", "items.csv", "#", "True")
        Assert.Contains("Row 3 failed to import correctly.", p.StdErr)
        Assert.Contains("1 row(s) imported successfully, 1 row(s) failed.", p.StdErr)
        Dim retry = System.IO.File.ReadAllText(Path.Combine(snap.SnapDir, "items.retry"))
        Assert.Contains("a2," & _tag.ToLower() & "-missing", retry)
    End Sub

    <Fact>
    Public Sub ATypeWithoutNamedKeysIsKeyedByItsRequiredColumns()
        Dim snap As New SnapProcess()
        snap.WriteFile("docs.csv", "Customer,Status", "ACME,open")
        ' documents has no named key, so its required DocNumber column is demanded. parts reports
        ' its missing key column instead.
        Assert.Contains("Missing Column 'DocNumber'", snap.Run(True, "/import", "documents", "Customer,Status", "docs.csv", "#", "True").StdErr)
        Assert.Contains("Missing key column of 'parts'", snap.Run(True, "/import", "parts", "Customer,Status", "docs.csv", "#", "True").StdErr)
        snap.WriteFile("docs.csv", "DocNumber,Customer", _tag & "-d1,ACME", _tag & "-d2,Initech")
        Assert.Contains("2 row(s) imported successfully.", snap.Run(True, "/import", "documents", "DocNumber,Customer", "docs.csv", "#", "True").StdErr)
        Assert.Contains(_tag.ToLower() & "-d2", System.IO.File.ReadAllText(Path.Combine(snap.SnapDir, "documents.keys")))
    End Sub

    <Fact>
    Public Sub ExportWritesTheFilteredRowsInOrder()
        Dim snap As New SnapProcess()
        snap.ImportParts(_tag & "-a,Bolt,3", _tag & "-b,Nut,7", _tag & "-c,Big washer,9")
        ' Conditions are split by ^^^ and columns by spaces, and %%% joins the two between bounds.
        ' Here PartName is between tag-a and tag-z, Cost > 5, and rows are ordered by PartName
        ' DESC. Bolt (3) fails Cost > 5, which leaves c (9) and then b (7).
        Dim filter = String.Format("PartName Cost^^^between >^^^{0}-a%%%{0}-z 5^^^PartName^^^DESC", _tag)
        snap.Run(True, "/export", "parts", "PartName,Cost", "out.csv", filter, "True")
        ' Cost may be written with two decimals, so ".00" is stripped before comparing.
        Assert.Equal({"""PartName"",""Cost""", _tag & "-c,9", _tag & "-b,7"},
                     System.IO.File.ReadAllLines(Path.Combine(snap.Home, "out.csv")).Select(Function(l) l.Replace(".00", "")).ToArray())
        ' No filter is given this time, and an existing out.csv is refused rather than
        ' overwritten.
        Dim p = snap.Run(True, "/export", "parts", "PartName", "out.csv")
        Assert.Contains("File 'out.csv' already exists", p.StdErr)
    End Sub

    <Fact>
    Public Sub ExportListsDataTypesAndColumns()
        Dim types = New SnapProcess().Run(True, "/export", "?").StdOut
        Assert.Contains("parts", types)
        Assert.Contains("documents", types)
        Dim columns = New SnapProcess().Run(True, "/export", "parts", "?").StdOut
        Assert.Contains("Description", columns)
        ' "?" lists the data types; a type followed by "?" lists its columns and marks the
        ' required ones.
        Assert.Contains("required", columns)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRowsAndReportsAMissingKey()
        Dim snap As New SnapProcess()
        snap.ImportParts(_tag & "-a,Bolt,3", _tag & "-b,Nut,7")
        snap.WriteFile("del.csv", "PartName", _tag & "-a", _tag & "-none")
        Dim p = snap.Run(True, "/delete", "parts", "PartName", "del.csv", "#", "True")
        Assert.Contains("1 row(s) deleted successfully, 1 row(s) failed.", p.StdErr)
        ' The final "False" leaves the header line out, so the file holds only the -b row that
        ' remains.
        snap.Run(True, "/export", "parts", "PartName", "out.csv", "PartName^^^between^^^" & _tag & "-a%%%" & _tag & "-z", "False")
        Assert.Equal({_tag & "-b"}, System.IO.File.ReadAllLines(Path.Combine(snap.Home, "out.csv")))
    End Sub

    <Fact>
    Public Sub AtTheDailyLimitAnImportKeepsTheKeysOfTheRowsItSent()
        ' With a limit of 2, the third row is not processed, and parts.keys keeps only the two
        ' rows that were sent.
        Using service As New LimitedService(2)
            Dim snap As New SnapProcess()
            snap.WriteFile("parts.csv", "PartName,Description,Cost", _tag & "-a,Bolt,3", _tag & "-b,Nut,7", _tag & "-c,Washer,9")
            Dim p = snap.Run(False, service.Login("/import", "parts", "PartName,Description,Cost", "parts.csv", "#", "True"))
            Assert.Contains("2 row(s) imported successfully, 0 row(s) failed and 1 row(s) were not processed.", p.StdErr)
            Assert.Equal(2, System.IO.File.ReadAllLines(Path.Combine(snap.SnapDir, "parts.keys")).Length)
        End Using
    End Sub

    <Fact>
    Public Sub AtTheDailyLimitADeleteKeepsTheKeysOfTheRowsItSent()
        ' The import uses two of the three allowed, so only one delete gets through.
        Using service As New LimitedService(3)
            Dim snap As New SnapProcess()
            snap.WriteFile("parts.csv", "PartName,Description,Cost", _tag & "-a,Bolt,3", _tag & "-b,Nut,7")
            snap.Run(False, service.Login("/import", "parts", "PartName,Description,Cost", "parts.csv", "#", "True"))
            ' A new process has its own ~/SNAP, so the keys file checked below comes from the
            ' delete run alone.
            snap = New SnapProcess()
            snap.WriteFile("del.csv", "PartName", _tag & "-a", _tag & "-b")
            Dim p = snap.Run(False, service.Login("/delete", "parts", "PartName", "del.csv", "#", "True"))
            Assert.Contains("1 row(s) deleted successfully, 0 row(s) failed and 1 row(s) were not processed.", p.StdErr)
            Assert.Equal(1, System.IO.File.ReadAllLines(Path.Combine(snap.SnapDir, "parts.keys")).Length)
        End Using
    End Sub

    ''' <summary>
    ''' A web service stand-in of its own on port 8443 with a small daily limit, so that reaching the
    ''' limit leaves the shared one alone. It uses the shared one's certificate.
    ''' </summary>
    Private Class LimitedService
        Implements IDisposable
        Private ReadOnly _process As Process

        Public Sub New(dailyLimit As Integer)
            ' SNAP_STUBS names the folder that holds the certificate and key files passed below.
            Dim stubs = Environment.GetEnvironmentVariable("SNAP_STUBS")
            ' The path is relative to the test build output and leads to the web service build in
            ' stubs/WebService.
            Dim dll = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/WebService/bin/Release/net10.0/WebService.dll")
            Dim psi As New ProcessStartInfo("dotnet", String.Format("""{0}"" --Stub:HttpPort=8080 --Stub:HttpsPort=8443 --Stub:CertFile=""{1}/ws-cert.pem"" --Stub:KeyFile=""{1}/ws-key.pem"" --Stub:DailyImportLimit={2}", dll, stubs, dailyLimit))
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            _process = Process.Start(psi)
            ' Tries up to 100 connects to port 8443, 200 ms apart (about 20 s), and stops at the
            ' first that succeeds. If none does, the constructor still returns.
            For i = 1 To 100
                Try
                    Using client As New Net.Sockets.TcpClient("127.0.0.1", 8443)
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(200)
                End Try
            Next
        End Sub

        Public Function Login(ParamArray args() As String) As String()
            ' The login includes port 8443, so the run talks to this limited instance.
            Return {"/host", SnapProcess.Host & ":8443", "/username", SnapProcess.User, "/password", SnapProcess.Password}.Concat(args).ToArray()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Waiting for exit after the kill ensures the process has ended before Dispose
            ' returns.
            _process.Kill()
            _process.WaitForExit()
        End Sub
    End Class
End Class
