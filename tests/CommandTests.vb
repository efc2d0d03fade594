''' <summary>
''' A job is stored as its command line: the job list, job groups and scheduled tasks all parse
''' back what Command.ToString wrote.
''' </summary>
Public Class CommandTests
    ''' <summary>
    ''' Each line must come back unchanged from parsing and ToString. The quoted filter holds up to
    ''' five ^^^-separated sections, so "Cost^^^&gt;^^^5^^^PartName^^^DESC" carries a where column,
    ''' operator and value plus an order-by, while "PartName^^^ASC" carries the order-by alone.
    ''' </summary>
    <Theory>
    <InlineData("Snap.exe /export parts PartName,Cost out.csv ""Cost^^^>^^^5^^^PartName^^^DESC"" True 100")>
    <InlineData("Snap.exe /export parts PartName,Cost out.csv ""PartName^^^ASC"" False 100")>
    <InlineData("Snap.exe /import items Bin,PartName,QTY ""my items.csv"" ""#"" True 50")>
    <InlineData("Snap.exe /print PartLabel PartName parts.csv ""127.0.0.1:9100"" True 100")>
    <InlineData("Snap.exe /print PartLabel PartName parts.csv """" True 100")>
    Public Sub ToStringParsesBackToTheSameLine(line As String)
        Assert.Equal(line, New Snap.Command(line).ToString())
    End Sub

    <Fact>
    Public Sub WhereValuesKeepTheirSpacesAndBetweenPairs()
        Dim cmd As New Snap.Command("Snap.exe /export parts PartName,Cost out.csv ""Description Cost^^^= between^^^Big&&&Box 1%%%9"" True 100")
        Assert.Equal({"Description", "Cost"}, cmd._whereColumns)
        Assert.Equal({"=", "between"}, cmd._whereOperators)
        Assert.Equal({"Big&&&Box", "1%%%9"}, cmd._whereValues)
        ' With only three sections no order-by is parsed, and it stays Nothing rather than empty.
        Assert.Null(cmd._orderByColumns)
        cmd._whereValues = {"Big Box", "1%%%9"}
        ' The space put into the value is expected back as &&&, so ToString encodes it instead of
        ' splitting the value in two.
        Assert.Contains("""Description Cost^^^= between^^^Big&&&Box 1%%%9"" True", cmd.ToString())
    End Sub

    <Fact>
    Public Sub QuotesGroupArgumentsAndAnUnclosedQuoteIsRefused()
        Dim cmd As New Snap.Command("Snap.exe /export ""parts"" ""Part Name,Cost"" ""C:\My Files\out.csv""")
        Assert.Equal("parts", cmd.DataType)
        Assert.Equal("Part Name,Cost", cmd.Columns)
        Assert.Equal("C:\My Files\out.csv", cmd.FileName)
        Assert.ThrowsAny(Of Exception)(Function() New Snap.Command("Snap.exe /export parts ""a,b out.csv"))
    End Sub
End Class
