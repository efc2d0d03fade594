''' <summary>
''' The start: the window without arguments; the usage text and the argument errors, read from
''' what Snap.exe prints.
''' </summary>
Public Class ConsoleTests
    <Fact>
    Public Sub HelpPrintsTheUsage()
        Dim p = New SnapProcess().Run(False, "/username", "u", "/password", "p", "/help")
        Assert.Contains("Snap [<action> | <test action>]  [<connection options>]", p.StdOut)
        Assert.Contains("/quota        Show import/export quota.", p.StdOut)
        Assert.Contains("[drive:][path][filename]", p.StdOut)
    End Sub

    <Fact>
    Public Sub WithoutArgumentsTheWindowOpens()
        Using p = New SnapProcess().Start(False)
            ' A process still running after 8 seconds is taken as the window being open. The
            ' output is read only after Kill, when the streams can reach their end.
            Assert.False(p.WaitForExit(8000))
            p.Kill()
            Assert.DoesNotContain("Exception", p.StandardError.ReadToEnd() & p.StandardOutput.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub AnUnknownSwitchIsAnUnexpectedArgument()
        Dim p = New SnapProcess().Run(False, "/bogus")
        ' An unknown switch must fail with this error code and message in standard error, not with
        ' an exception trace.
        Assert.Contains("Error: 0x80000F00", p.StdErr)
        Assert.Contains("Unexpected argument '/bogus'", p.StdErr)
        Assert.DoesNotContain("Exception", p.StdErr & p.StdOut)
    End Sub

    <Fact>
    Public Sub AValueOfTheWrongTypeIsAnInvalidArgument()
        ' The message must name both the switch and the value "soon" that followed it.
        Dim p = New SnapProcess().Run(False, "/timeout", "soon")
        Assert.Contains("Expected Integer after '/timeout' found 'soon'", p.StdErr)
    End Sub

    <Fact>
    Public Sub OnlyOneActionIsAllowed()
        ' The export has all seven of its arguments, so the error expected is the one about the
        ' /import that follows it.
        Dim p = New SnapProcess().Run(False, "/export", "parts", "PartName", "a.csv", "#", "True", "100", "/import", "parts", "PartName", "b.csv")
        Assert.Contains("can only be used once and only one can be used.", p.StdErr)
    End Sub
End Class
