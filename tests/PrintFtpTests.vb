''' <summary>
''' Print and FTP jobs, run as a user runs Snap.exe, against the printer stand-in (its label file
''' in ~/.snap-stubs) and the local FTP server that stubs/ftp/start.sh starts.
''' </summary>
Public Class PrintFtpTests
    Private Shared ReadOnly StubDir As String = Environment.GetEnvironmentVariable("SNAP_STUBS")
    Private ReadOnly _tag As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)

    <Fact>
    Public Sub PrintSendsOneLabelARowAndKeepsTheFailedRowForRetry()
        Dim snap As New SnapProcess()
        snap.ImportParts(_tag & "-a,Bolt,3", _tag & "-b,Nut,7")
        ' The middle name was never imported, so it is the one row expected to fail.
        snap.WriteFile("print.csv", "PartName", _tag & "-a", _tag & "-missing", _tag & "-b")
        Dim p = snap.Run(True, "/print", "PartLabel", "PartName", "print.csv", "127.0.0.1:9100", "True")
        Assert.Contains("2 row(s) printed successfully, 1 row(s) failed.", p.StdErr)
        Dim labels = System.IO.File.ReadAllText(Path.Combine(StubDir, "printer-labels.txt"))
        Assert.Contains(_tag & "-a", labels)
        Assert.Contains(_tag & "-b", labels)
        Assert.DoesNotContain(_tag & "-missing", labels)
        Dim retry = System.IO.File.ReadAllLines(Path.Combine(snap.SnapDir, "PartLabel.retry"))
        ' Each retry line has 32 characters before the value, and the value comes back in lower
        ' case.
        Assert.Equal({_tag.ToLower() & "-missing"}, retry.Select(Function(l) l.Substring(32)).ToArray())

        p = snap.Run(True, "/print", "PartLabel", "PartName", "print.csv", "127.0.0.1:1", "True")
        Assert.Contains("PRINT ERROR", p.StdErr)
        Assert.DoesNotContain("printed successfully", p.StdErr)
    End Sub

    <Fact>
    Public Sub FtpPutsAndGetsThroughTheScript()
        Dim snap As New SnapProcess()
        ' File.WriteAllText does not create folders, so the Snap folder must exist before the
        ' upload file is written.
        Directory.CreateDirectory(snap.SnapDir)
        Dim ftpRoot = Path.Combine(StubDir, "ftp-root")
        System.IO.File.WriteAllText(Path.Combine(snap.SnapDir, _tag & "-up.csv"), "a,b")
        snap.Run(True, FtpArgs("Put", "127.0.0.1", _tag & "-up.csv"))
        Assert.Equal("a,b", System.IO.File.ReadAllText(Path.Combine(ftpRoot, _tag & "-up.csv")))

        System.IO.File.WriteAllText(Path.Combine(ftpRoot, _tag & "-down.csv"), "c,d")
        snap.Run(True, FtpArgs("Get", "127.0.0.1", _tag & "-down.csv"))
        Assert.Equal("c,d", System.IO.File.ReadAllText(Path.Combine(snap.SnapDir, _tag & "-down.csv")))
        ' A Get is expected to remove the file from the server after downloading it.
        Assert.False(System.IO.File.Exists(Path.Combine(ftpRoot, _tag & "-down.csv")))

        Dim p = snap.Run(True, FtpArgs("Put", "a b", _tag & "-up.csv"))
        Assert.Contains("Invalid FTP host 'a b'", p.StdErr)
    End Sub

    ''' <summary>
    ''' The arguments of an FTP job as the Jobs tab writes its command text, with the password in
    ''' its protected form.
    ''' </summary>
    Private Function FtpArgs(direction As String, host As String, file As String) As String()
        Dim cmd As New Snap.Command(Snap.Direction.FTP)
        cmd.FtpPassword = Text.Encoding.Unicode.GetBytes("snapftp")
        ' The arguments are direction, host, ".", file, user "snap", and the password as
        ' FtpPassword64 gives it from the bytes set above.
        Return {"/ftp", direction, host, ".", file, "snap", cmd.FtpPassword64}
    End Function
End Class
