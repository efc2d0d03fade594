''' <summary>
''' Background worker carrying an auto-reset event; BlockUntilFinished waits until other code sets
''' it.
''' </summary>
Public Class CustomBackgroundWorker
    Inherits System.ComponentModel.BackgroundWorker

    Public AutoResetEvent As System.Threading.AutoResetEvent = New System.Threading.AutoResetEvent(False)

    Public Sub BlockUntilFinished()
        AutoResetEvent.WaitOne()
    End Sub

End Class
