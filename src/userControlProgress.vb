''' <summary>
''' Shows a background job's progress and status text in a bordered panel and lets the user cancel
''' the job. Progress and Status pass straight through to the progress bar and the label. OnPaint
''' clears the control and draws a fixed-size black border. Cancel asks the worker given to the
''' constructor to stop, without waiting for it, then disposes the control.
''' </summary>
Public Class userControlProgress

    Private worker As CustomBackgroundWorker = Nothing
    Public Sub New(worker As CustomBackgroundWorker)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.worker = worker
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = Me.CreateGraphics()
        Dim p As New Pen(Color.Black, 5)
        Dim b As New SolidBrush(Me.BackColor)
        g.FillRectangle(b, Me.Bounds)
        g.DrawRectangle(p, 0, 0, 299, 117)
        p.Dispose()
        b.Dispose()
        g.Dispose()
    End Sub

    Public Property Progress()
        Get
            Return pbWorkerProgress.Value
        End Get
        Set(value)
            pbWorkerProgress.Value = value
        End Set
    End Property

    Public Property Status()
        Get
            Return lblStatus.Text
        End Get
        Set(value)
            lblStatus.Text = value
        End Set
    End Property

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        worker.CancelAsync()
        Me.Dispose()
    End Sub


End Class
