''' <summary>
''' One item of the calendar views: a schedule, contact, notice or project entry.
''' </summary>
Public Class Schedule
    ''' <summary>SCHEDULE_ID / CONTACT_ID / EVENT_ID, depending on Type</summary>
    Public Property Id() As Integer = -1
    Public Property Type() As ScheduleType = ScheduleType.Schedule
    Public Property [Date]() As Date
    Public Property IsAllDay() As Boolean
    Public Property Status() As Boolean
    Public Property CustomerName() As String = ""
    Public Property Title() As String = ""
    Public Property Detail() As String = ""
    ''' <summary>packed staff ids "&lt;1&gt;&lt;2&gt;"</summary>
    Public Property TantouId() As String = "<-1>"
    Public Property TantouName() As String = ""

    ''' <summary>
    ''' One-line text painted in a day cell: time (not for all-day items), customer and title.
    ''' </summary>
    Public ReadOnly Property Line() As String
        Get
            Dim s As String = If(Me.IsAllDay, "", Me.Date.ToString("H:mm") & " ")
            If Not String.IsNullOrEmpty(Me.CustomerName) Then s &= Me.CustomerName & " "
            Return s & Me.Title
        End Get
    End Property
End Class
