' Stand-in for the Windows Task Scheduler library's triggers and their enums: daily, weekly,
' monthly on dates and monthly on week days. They only describe when a task would run.

Namespace Microsoft.Win32.TaskScheduler

    Public Enum TaskTriggerType
        Daily
        Weekly
        Monthly
        MonthlyDOW
    End Enum

    <Flags()>
    Public Enum DaysOfTheWeek As Short
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
        AllDays = 127
    End Enum

    <Flags()>
    Public Enum WhichWeek As Short
        FirstWeek = 1
        SecondWeek = 2
        ThirdWeek = 4
        FourthWeek = 8
        LastWeek = 16
        AllWeeks = 31
    End Enum

    <Flags()>
    Public Enum MonthsOfTheYear As Short
        January = 1
        February = 2
        March = 4
        April = 8
        May = 16
        June = 32
        July = 64
        August = 128
        September = 256
        October = 512
        November = 1024
        December = 2048
        AllMonths = 4095
    End Enum

    ''' <summary>
    ''' StartBoundary is the date and time of the first run; its time of day is the run time.
    ''' ToString gives the plain "runs on" text.
    ''' </summary>
    <XmlInclude(GetType(DailyTrigger)), XmlInclude(GetType(WeeklyTrigger)),
     XmlInclude(GetType(MonthlyTrigger)), XmlInclude(GetType(MonthlyDOWTrigger))>
    Public MustInherit Class Trigger
        Public Property StartBoundary As DateTime = DateTime.Now

        Public MustOverride ReadOnly Property TriggerType As TaskTriggerType

        Protected Function AtTime() As String
            Return "At " & StartBoundary.ToShortTimeString()
        End Function

        ''' <summary>
        ''' The names of the single flags set in value, e.g. "Monday, Wednesday"; combined members
        ''' such as AllDays are left out. A name ending in "Week" loses it: "First, Last".
        ''' </summary>
        Protected Shared Function FlagNames(value As [Enum]) As String
            Dim bits As Long = Convert.ToInt64(value)
            Dim names As New List(Of String)
            For Each v As [Enum] In [Enum].GetValues(value.GetType())
                Dim n As Long = Convert.ToInt64(v)
                If n > 0 AndAlso (n And (n - 1)) = 0 AndAlso (bits And n) = n Then
                    names.Add(Regex.Replace(v.ToString(), "Week$", ""))
                End If
            Next
            Return String.Join(", ", names)
        End Function

        Protected Shared Function MonthsText(months As MonthsOfTheYear) As String
            If months = MonthsOfTheYear.AllMonths Then Return "every month"
            Return FlagNames(months)
        End Function
    End Class

    Public Class DailyTrigger
        Inherits Trigger
        Public Property DaysInterval As Short = 1

        Public Sub New()
        End Sub

        Public Sub New(daysInterval As Short)
            Me.DaysInterval = daysInterval
        End Sub

        Public Overrides ReadOnly Property TriggerType As TaskTriggerType
            Get
                Return TaskTriggerType.Daily
            End Get
        End Property

        ''' <summary>
        ''' "At 9:00 AM every day", or "At 9:00 AM every 3 days".
        ''' </summary>
        Public Overrides Function ToString() As String
            If DaysInterval = 1 Then Return AtTime() & " every day"
            Return AtTime() & " every " & DaysInterval & " days"
        End Function
    End Class

    Public Class WeeklyTrigger
        Inherits Trigger
        Public Property DaysOfWeek As DaysOfTheWeek = DaysOfTheWeek.Sunday
        Public Property WeeksInterval As Short = 1

        Public Sub New()
        End Sub

        Public Sub New(daysOfWeek As DaysOfTheWeek, weeksInterval As Short)
            Me.DaysOfWeek = daysOfWeek
            Me.WeeksInterval = weeksInterval
        End Sub

        Public Overrides ReadOnly Property TriggerType As TaskTriggerType
            Get
                Return TaskTriggerType.Weekly
            End Get
        End Property

        ''' <summary>
        ''' "At 9:00 AM every Monday, Wednesday of every week", or "... of every 2 weeks".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim every As String = If(WeeksInterval = 1, "week", WeeksInterval & " weeks")
            Return AtTime() & " every " & FlagNames(DaysOfWeek) & " of every " & every
        End Function
    End Class

    Public Class MonthlyTrigger
        Inherits Trigger
        Public Property DaysOfMonth As Integer() = New Integer() {}
        Public Property MonthsOfYear As MonthsOfTheYear = MonthsOfTheYear.AllMonths
        Public Property RunOnLastDayOfMonth As Boolean

        Public Sub New()
        End Sub

        Public Sub New(daysOfMonth As Integer(), monthsOfYear As MonthsOfTheYear, runOnLastDayOfMonth As Boolean)
            Me.DaysOfMonth = daysOfMonth
            Me.MonthsOfYear = monthsOfYear
            Me.RunOnLastDayOfMonth = runOnLastDayOfMonth
        End Sub

        Public Overrides ReadOnly Property TriggerType As TaskTriggerType
            Get
                Return TaskTriggerType.Monthly
            End Get
        End Property

        ''' <summary>
        ''' "At 9:00 AM on day 1, 15, last of January, July".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim days As New List(Of String)
            If DaysOfMonth IsNot Nothing Then days.AddRange(DaysOfMonth.Select(Function(d) CStr(d)))
            If RunOnLastDayOfMonth Then days.Add("last")
            Return AtTime() & " on day " & String.Join(", ", days) & " of " & MonthsText(MonthsOfYear)
        End Function
    End Class

    Public Class MonthlyDOWTrigger
        Inherits Trigger
        Public Property DaysOfWeek As DaysOfTheWeek = DaysOfTheWeek.Sunday
        Public Property MonthsOfYear As MonthsOfTheYear = MonthsOfTheYear.AllMonths
        Public Property WeeksOfMonth As WhichWeek = WhichWeek.FirstWeek

        Public Sub New()
        End Sub

        Public Sub New(daysOfWeek As DaysOfTheWeek, monthsOfYear As MonthsOfTheYear, weeksOfMonth As WhichWeek)
            Me.DaysOfWeek = daysOfWeek
            Me.MonthsOfYear = monthsOfYear
            Me.WeeksOfMonth = weeksOfMonth
        End Sub

        Public Overrides ReadOnly Property TriggerType As TaskTriggerType
            Get
                Return TaskTriggerType.MonthlyDOW
            End Get
        End Property

        ''' <summary>
        ''' "At 9:00 AM on the First, Last Friday of every month".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return AtTime() & " on the " & FlagNames(WeeksOfMonth) & " " & FlagNames(DaysOfWeek) & " of " & MonthsText(MonthsOfYear)
        End Function
    End Class

End Namespace
