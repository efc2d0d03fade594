''' <summary>
''' What the program keeps in ~/SNAP between runs: the saved settings, the job groups with their
''' batch files, and the retry back-off of FindChanges. Each test points the program's folders at
''' a folder of its own.
''' </summary>
Public Class ProgramFilesTests
    ''' <summary>
    ''' The folder name is unique for each test instance. The trailing "/" is needed because file
    ''' names are appended straight onto the folder string, as in _dir &amp; "settings.dat".
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "snap files-" & Guid.NewGuid().ToString("N")) & "/"

    ''' <summary>
    ''' xUnit makes a new instance for every test, so each test gets a fresh folder. The three
    ''' folders are set on Snap.Main itself, so they stay pointed here after the test ends.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_dir)
        Snap.Main.AppDirectory = _dir
        Snap.Main.SettingsDirectory = _dir
        Snap.Main.BatchDirectory = _dir
    End Sub

    <Fact>
    Public Sub SettingsKeepThePasswordProtected()
        ' A settings.dat that cannot be read as settings makes Load return settings with no
        ' Username instead of throwing.
        System.IO.File.WriteAllText(_dir & "settings.dat", "not settings")
        Assert.Null(Snap.Settings.Load().Username)
        Dim s As New Snap.Settings()
        s.Username = "u"
        s.Website = "localhost"
        s.Password = Text.Encoding.Unicode.GetBytes("secret")
        s.Save()
        Dim raw = System.IO.File.ReadAllBytes(_dir & "settings.dat")
        ' The hex dumps are compared, so the Unicode bytes of the password must not appear
        ' anywhere in the saved file, while Load still gives the password back.
        Assert.DoesNotContain(BitConverter.ToString(Text.Encoding.Unicode.GetBytes("secret")), BitConverter.ToString(raw))
        Dim loaded = Snap.Settings.Load()
        Assert.Equal("secret", loaded.UnencryptedPassword)
        Assert.Equal("localhost", loaded.Website)
        ' Timeout was never set before Save, so 120 is the value Load gives when none was chosen.
        Assert.Equal(120, loaded.Timeout)
    End Sub

    <Fact>
    Public Sub AJobGroupIsSavedLoadedAndWrittenAsABatchFile()
        Dim group As New Snap.MasterJob("nightly")
        group.AddCommand(New Snap.Command("Snap.exe /import parts PartName parts.csv ""#"" True 100"))
        group.AddCommand(New Snap.Command("Snap.exe /export parts PartName out.csv ""#"" True 100"))
        group.doCleanUp = True
        Snap.MasterJob.Save()
        ' The in-memory list is emptied before Load, so the group found next must come from the
        ' saved file and not from the live object.
        Snap.MasterJob.GetAllJobs().Clear()
        Snap.MasterJob.Load()
        Dim loaded = Snap.MasterJob.GetJob("nightly")
        Assert.Equal(group.GetAllCommands(), loaded.GetAllCommands())
        Assert.True(loaded.doCleanUp)

        ' MakeBatchFile returns only the file name; the file itself is written into
        ' BatchDirectory, which is _dir here.
        Assert.Equal("nightly.bat", loaded.MakeBatchFile())
        Dim bat = System.IO.File.ReadAllLines(_dir & "nightly.bat")
        ' Each command line appends its output, with stderr joined to it, to a quoted .txt log
        ' file.
        Assert.Contains(bat, Function(l) l.StartsWith("Snap.exe /export parts PartName out.csv") AndAlso l.EndsWith(".txt."" 2>&1") AndAlso l.Contains(" >> """))
        ' With doCleanUp set, the batch file deletes the export's output file and the parts.keys
        ' file in the program folder.
        Assert.Contains("del ""out.csv""", bat)
        Assert.Contains("del """ & _dir & "parts.keys""", bat)
    End Sub

    <Fact>
    Public Sub TheJobGroupsTabTurnsEditOffWhenItsListIsRefilled()
        Dim group As New Snap.MasterJob("weekly")
        group.AddCommand(New Snap.Command("Snap.exe /export parts PartName out.csv ""#"" True 100"))
        ' Gives the form login settings to work with while it loads.
        Snap.Main.mySettings = New Snap.Settings() With {.Username = "u", .Website = "localhost", .Password = Text.Encoding.Unicode.GetBytes("p")}
        Using form As New Snap.frmSetup2()
            form.Show()
            form.TabControl1.SelectedTab = form.tabMasterJobs
            ' Selecting the only row enables Edit. LoadMasterJobs is private, so it is called by
            ' reflection. Refilling the list drops the selection, and Edit has to go off with it.
            form.lvMJ.Items(0).Selected = True
            Assert.True(form.btnMJEdit.Enabled)
            form.GetType().GetMethod("LoadMasterJobs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, Nothing)
            Assert.False(form.btnMJEdit.Enabled)
        End Using
        ' The group was added to the shared job list when it was made; removing it keeps it out of
        ' later tests.
        Snap.MasterJob.GetAllJobs().Remove(group)
    End Sub

    <Fact>
    Public Sub ARowWaitingForItsRetryIsHeldBackUntilItsWaitIsOverOrItsDataChanges()
        Dim csv = _dir & "parts.csv"
        System.IO.File.WriteAllLines(csv, {"PartName,Cost", "Bolt,3"})
        Dim cmd As New Snap.Command("Snap.exe /import parts PartName,Cost """ & csv & """ ""#"" True 100")
        ' The checksum of the data line as it stands, which the retry file has to match for the
        ' row to count as unchanged.
        Dim hash = New Snap.CRC32().ComputeChecksumString("Bolt,3")

        ' Written just now with a 30-minute wait and the current hash, so the row is held back and
        ' only one entry comes back. The retry entry keyed "bolt" stays in the file.
        WriteRetry(Now, 30, hash)
        Assert.Equal(1, Changes(cmd).Length)
        Assert.Contains("bolt", System.IO.File.ReadAllText(_dir & "parts.retry"))

        ' Last run 31 minutes ago with a 30-minute wait, so the wait is over and the row comes
        ' back. Its next wait doubles: 30 becomes 60.
        WriteRetry(Now.AddMinutes(-31), 30, hash)
        Dim waits As Integer() = Nothing
        Assert.Equal(2, Changes(cmd, waits).Length)
        Assert.Equal(60, waits(1))

        ' The hash no longer matches the row, so the row counts as changed and comes back even
        ' though its wait is not over. Its wait starts again at 1.
        WriteRetry(Now, 30, "00000000")
        Assert.Equal(2, Changes(cmd, waits).Length)
        Assert.Equal(1, waits(1))
    End Sub

    Private Sub WriteRetry(lastRun As Date, waitMinutes As Integer, hash As String)
        ' One RetryInfo line per row; the key is lower case, as the check on "bolt" above expects.
        System.IO.File.WriteAllText(_dir & "parts.retry", New Snap.FindChanges.RetryInfo(lastRun, waitMinutes, hash, "bolt").ToString() & vbLf)
    End Sub

    ''' <summary>
    ''' FindChanges fills several ByRef outputs; only waits is passed back to the caller.
    ''' </summary>
    Private Function Changes(cmd As Snap.Command, Optional ByRef waits As Integer() = Nothing) As String()()
        Dim con As Snap.Connector = Nothing
        Dim keys As Hashtable = Nothing
        Dim hashes As String() = Nothing
        Dim rowKeys As String() = Nothing
        Return Snap.FindChanges.FindChanges(cmd, con, keys, hashes, rowKeys, waits)
    End Function
End Class
