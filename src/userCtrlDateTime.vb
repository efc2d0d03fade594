''' <summary>
''' A popup editor for a grid cell that writes the value back as "yyyy-MM-dd HH:mm:ss".
''' </summary>
Public Class userCtrlDateTime
    Private _ownerCell As DataGridViewCell
    Private _ownerForm As frmFilters2

    Public Sub New(cell As DataGridViewCell, form As Form)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _ownerCell = cell
        ' The form must be a frmFilters2, or this implicit cast throws.
        _ownerForm = form

        ' Set inital date/time to today if blank or error.
        If String.IsNullOrEmpty(_ownerCell.Value) Then
            Me.Value() = Date.Now
        Else
            Dim d As Date
            Try
                ' Unparseable cell text falls back to the current time instead of failing.
                d = Date.Parse(_ownerCell.Value)
            Catch ex As Exception
                d = Date.Now
            End Try
            Me.Value() = d.ToString("yyyy-MM-dd HH:mm:ss")
        End If
    End Sub

    Public Property Value$()
        Get
            ' Concat date/time as string.
            Dim d As String = String.Format("{0:yyyy-MM-dd}", dtpDate.Value)
            Dim t As String = String.Format("{0:HH:mm:ss}", dtpTime.Value())
            Return d & " " & t
        End Get
        Set(value As String)
            ' Parse date then time.
            dtpDate.Value = CDate(value)
            ' Both pickers get the full value, but the getter reads only the date from dtpDate and
            ' only the time from dtpTime.
            dtpTime.Value = CDate(value)
        End Set
    End Property

    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        ' Place the selected date/time into the cell and exit.
        _ownerCell.Value() = Me.Value()
        ' Clearing _dtp tells the form this editor is closed.
        _ownerForm._dtp = Nothing
        Me.Dispose()

        ' Screen refresh hack because the control doesn't register the value change!
        _ownerCell.DataGridView.Visible = False
        _ownerCell.DataGridView.Visible = True

        ' Deselect the current cell or the next control might put the value in the wrong cell.
        _ownerCell.Selected = False
    End Sub

    Private Sub btnNow_Click(sender As Object, e As EventArgs) Handles btnNow.Click
        ' Get current date/time.
        Me.Value() = Date.Now
    End Sub

End Class
