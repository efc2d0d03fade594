''' <summary>
''' Edits the export filter of a command: where rows (column, operator, value) and order by rows
''' (column, ASC/DESC). OK writes them into the command's filter arrays, Cancel leaves them as they
''' were.
''' </summary>
Public Class frmFilters2

    Private _cmd As Command
    ''' <summary>
    ''' The open date/time editor of a value cell. userCtrlDateTime sets it to Nothing when done.
    ''' </summary>
    Friend _dtp As userCtrlDateTime = Nothing

    Public Sub New(ByVal cmd As Command)

        InitializeComponent()
        _cmd = cmd

        If _cmd.Columns <> "" Then
            colWhereColumn.Items.AddRange(_cmd.Columns.Split(","c))
            colOrderColumn.Items.AddRange(_cmd.Columns.Split(","c))
        End If

        If _cmd._whereColumns IsNot Nothing Then
            For i As Integer = 0 To _cmd._whereColumns.Length - 1
                ' Values parsed from a command line still hold the space marker.
                Dim values() As String = Split(_cmd._whereValues(i).Replace(Command._spaceDelimiter, " "), Command._twoValueDelimiter)
                AddItem(colWhereColumn, _cmd._whereColumns(i))
                AddItem(colWhereOperator, _cmd._whereOperators(i))
                dgWhere.Rows.Add(_cmd._whereColumns(i), _cmd._whereOperators(i), values(0), If(values.Length > 1, values(1), Nothing))
            Next
        End If
        If _cmd._orderByColumns IsNot Nothing Then
            For i As Integer = 0 To _cmd._orderByColumns.Length - 1
                AddItem(colOrderColumn, _cmd._orderByColumns(i))
                AddItem(colOrderDir, _cmd._orderByDirs(i))
                dgOrderBy.Rows.Add(_cmd._orderByColumns(i), _cmd._orderByDirs(i))
            Next
        End If

    End Sub

    ''' <summary>
    ''' A combo cell only shows a value its column lists, so a filter on a column that is no longer
    ''' exported keeps its name in the list.
    ''' </summary>
    Private Shared Sub AddItem(ByVal col As DataGridViewComboBoxColumn, ByVal item As String)
        If Not col.Items.Contains(item) Then col.Items.Add(item)
    End Sub

    ''' <summary>
    ''' True for a value cell of a where row whose column has a date or time type in cmd.ColumnTypes.
    ''' </summary>
    Private Function IsDateCell(ByVal colIndex As Integer, ByVal rowIndex As Integer) As Boolean
        If rowIndex < 0 OrElse (colIndex <> colWhereValue.Index AndAlso colIndex <> colWhereValue2.Index) Then Return False
        Dim i As Integer = Array.IndexOf(_cmd.Columns.Split(","c), CStr(dgWhere.Rows(rowIndex).Cells(colWhereColumn.Index).Value))
        Dim types() As String = _cmd.ColumnTypes.Split(","c)
        Return i >= 0 AndAlso i < types.Length AndAlso (types(i).ToLower.Contains("date") OrElse types(i).ToLower.Contains("time"))
    End Function

    Private Sub dgWhere_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgWhere.CellBeginEdit
        ' Date/time values come from the pop-up editor, not from typing.
        If IsDateCell(e.ColumnIndex, e.RowIndex) Then e.Cancel = True
    End Sub

    Private Sub dgWhere_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgWhere.CellClick
        If Not IsDateCell(e.ColumnIndex, e.RowIndex) Then Return

        If _dtp IsNot Nothing Then _dtp.Dispose()
        ' The editor opens just below the cell it edits.
        Dim rect As Rectangle = dgWhere.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
        _dtp = New userCtrlDateTime(dgWhere.Rows(e.RowIndex).Cells(e.ColumnIndex), Me)
        _dtp.Location = Me.PointToClient(dgWhere.PointToScreen(New Point(rect.Left, rect.Bottom)))
        Me.Controls.Add(_dtp)
        _dtp.BringToFront()
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        dgWhere.EndEdit()
        dgOrderBy.EndEdit()

        Dim whereColumns As New List(Of String)
        Dim whereOperators As New List(Of String)
        Dim whereValues As New List(Of String)
        For Each row As DataGridViewRow In dgWhere.Rows
            If row.IsNewRow Then Continue For
            Dim col As String = CStr(row.Cells(colWhereColumn.Index).Value)
            Dim op As String = CStr(row.Cells(colWhereOperator.Index).Value)
            Dim value As String = CStr(row.Cells(colWhereValue.Index).Value)
            Dim value2 As String = CStr(row.Cells(colWhereValue2.Index).Value)
            ' Mono keeps a row the user only clicked into; .NET drops it, so a blank row is skipped.
            If col = "" AndAlso op = "" AndAlso value = "" AndAlso value2 = "" Then Continue For
            If col = "" OrElse op = "" OrElse value = "" OrElse (op = "between" AndAlso value2 = "") Then
                MsgBox("Each where row needs a column, an operator and a value (two for between).", MsgBoxStyle.Exclamation)
                Return
            End If
            If op = "between" Then value &= Command._twoValueDelimiter & value2
            whereColumns.Add(col)
            whereOperators.Add(op)
            whereValues.Add(value)
        Next

        Dim orderByColumns As New List(Of String)
        Dim orderByDirs As New List(Of String)
        For Each row As DataGridViewRow In dgOrderBy.Rows
            If row.IsNewRow Then Continue For
            Dim col As String = CStr(row.Cells(colOrderColumn.Index).Value)
            Dim dir As String = CStr(row.Cells(colOrderDir.Index).Value)
            If col = "" AndAlso dir = "" Then Continue For
            If col = "" OrElse dir = "" Then
                MsgBox("Each order by row needs a column and a direction.", MsgBoxStyle.Exclamation)
                Return
            End If
            orderByColumns.Add(col)
            orderByDirs.Add(dir)
        Next

        ' No rows: Nothing, so ToString writes no filter for that part.
        _cmd._whereColumns = If(whereColumns.Count > 0, whereColumns.ToArray(), Nothing)
        _cmd._whereOperators = If(whereColumns.Count > 0, whereOperators.ToArray(), Nothing)
        _cmd._whereValues = If(whereColumns.Count > 0, whereValues.ToArray(), Nothing)
        _cmd._orderByColumns = If(orderByColumns.Count > 0, orderByColumns.ToArray(), Nothing)
        _cmd._orderByDirs = If(orderByColumns.Count > 0, orderByDirs.ToArray(), Nothing)

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

End Class
