''' <summary>
''' The export filter dialog of the job wizard: it shows the command's filter as rows and OK writes
''' the rows back into the command.
''' </summary>
Public Class FiltersFormTests
    ''' <summary>
    ''' Runs a form's private click handler as a click on its control does.
    ''' </summary>
    Friend Shared Sub Click(form As Form, handler As String, e As EventArgs)
        form.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {Nothing, e})
    End Sub

    <Fact>
    Public Sub TheFilterIsShownAsRowsAndOkWritesTheRowsBack()
        Dim cmd As New Snap.Command("Snap.exe /export parts PartName,Cost,Created out.csv ""Cost PartName^^^between =^^^1%%%9 Big&&&Box^^^Cost^^^DESC"" True 100")
        Using form As New Snap.frmFilters2(cmd)
            Dim where = form.dgWhere.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToArray()
            Assert.Equal({"Cost|between|1|9", "PartName|=|Big Box|"}, where)

            form.dgWhere.Rows.RemoveAt(1)
            form.dgOrderBy.Rows.Add("PartName", "ASC")
            Click(form, "OK_Button_Click", EventArgs.Empty)
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
        Assert.Equal("Snap.exe /export parts PartName,Cost,Created out.csv ""Cost^^^between^^^1%%%9^^^Cost PartName^^^DESC ASC"" True 100", cmd.ToString())
    End Sub

    <Fact>
    Public Sub ADateValueIsEditedInThePopUpAndNoRowsMeanNoFilter()
        Dim cmd As New Snap.Command("Snap.exe /export parts PartName,Created out.csv ""#"" True 100")
        cmd.ColumnTypes = "String,DateTime"
        Using form As New Snap.frmFilters2(cmd)
            Dim row = form.dgWhere.Rows(form.dgWhere.Rows.Add("Created", ">"))
            Click(form, "dgWhere_CellClick", New DataGridViewCellEventArgs(2, row.Index))
            Assert.NotNull(form._dtp)
            form.dgWhere.Rows.Clear()
            Click(form, "OK_Button_Click", EventArgs.Empty)
        End Using
        Assert.Null(cmd._whereColumns)
        Assert.EndsWith("out.csv ""#"" True 100", cmd.ToString())
    End Sub
End Class
