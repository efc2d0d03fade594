Option Explicit On

''' <summary>
''' Plain data holder: every field is public and nothing is validated or set beyond type
''' defaults.
''' </summary>
Public Class TaskDetails
    Public Task As Microsoft.Win32.TaskScheduler.Task
    Public Name As String
    Public Description As String
    Public cmd As Object      'this can be a task or a command
    Public Hash As String

    Public repDesc As String
    Public reptimeType As Scheduler.TimeTypes
    Public repTimeInterval As TimeSpan
    Public repStartTime As DateTime
    Public repEndTime As DateTime
End Class
