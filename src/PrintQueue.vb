Imports System.Timers

''' <summary>
''' Sends one label per timer tick, reporting progress to the worker and stopping on
''' cancellation or when the queue is empty.
''' </summary>
Public Class PrintQueue
    Implements IDisposable

    ''' <summary>
    ''' The interval is in milliseconds, and the first label goes out only after the first full
    ''' interval.
    ''' </summary>
    Private Const PRINT_WAIT_TIME As Double = 3000

    Private _printer As Printer
    Private _labelQueue As Queue(Of String)
    Private _timer As Timer
    Private _worker As CustomBackgroundWorker
    Private _initialCount As Integer
    ''' <summary>
    ''' Set once the queue is done: last label sent, job cancelled, or nothing to send.
    ''' </summary>
    Public Finished As New Threading.ManualResetEvent(False)

    Public Sub New( _
                   ByVal LabelStrs As List(Of String), _
                   ByVal Printer As Printer, _
       Optional ByVal worker As CustomBackgroundWorker = Nothing _
    )
        _printer = Printer
        ' The queue copies the list, so later changes to LabelStrs have no effect.
        _labelQueue = New Queue(Of String)(LabelStrs)
        _initialCount = LabelStrs.Count

        ' System.Timers.Timer repeats by default and raises Elapsed on thread-pool threads.
        _timer = New Timer(PRINT_WAIT_TIME)
        AddHandler _timer.Elapsed, AddressOf _timer_Elapsed

        _worker = worker
    End Sub

    Public Sub Execute()
        ' With an empty queue the timer never starts and the queue is done at once. Otherwise
        ' this returns at once while printing continues on timer ticks.
        If _labelQueue.Count > 0 Then _timer.Start() Else Dispose()
    End Sub

    Private Sub _timer_Elapsed(ByVal sender As Object, ByVal e As EventArgs)
        ' Ticks come on thread-pool threads and overlap when a label takes longer than the
        ' interval, so they take turns; a tick that waited past the end of the queue does nothing.
        SyncLock _labelQueue
            If disposedValue Then Exit Sub
            If _worker IsNot Nothing AndAlso _worker.CancellationPending = True Then
                SetError("Job cancelled", Errors.NothingToDo)
                Me.Dispose()
                Exit Sub
            End If
            ' A queue that ran empty without being disposed (the progress report threw) ends here.
            If _labelQueue.Count = 0 Then Dispose() : Exit Sub

            Dim label As String = _labelQueue.Dequeue

            ' The label is already dequeued. A failed send is reported (System.Timers.Timer would
            ' swallow it, and the job would look printed), and ticking continues.
            Try
                _printer.PrintLabel(label)
            Catch ex As Exception
                SetError(ex.Message, Errors.ConnectionError)
            End Try
            If _worker IsNot Nothing Then
                ' _initialCount is above zero here because the timer only runs when the queue had
                ' items. For example, 10 labels after the 3rd gives 3/10, which reports 30.
                Dim iNowCnt As Integer = (_initialCount - _labelQueue.Count)

                Dim x As Decimal = iNowCnt / _initialCount

                _worker.ReportProgress(Math.Truncate(x * 100), String.Format("Sending to printer... {0}/{1}", iNowCnt, _initialCount))
            End If

            ' Disposing after the last label stops the timer.
            If _labelQueue.Count = 0 Then Dispose()
        End SyncLock
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                _printer = Nothing
            End If

            ' Disposing the timer stops further ticks. This runs on both dispose paths.
            _timer.Dispose()
            _labelQueue.Clear()
            Finished.Set()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
