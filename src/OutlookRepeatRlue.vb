' Holds one recurrence rule as separately stored parts: frequency, week start and until as
' strings, an interval, a repeat end date, weekday flags in two forms and a day of month. No
' member derives one part from another, so StrByDay and ByDays can disagree unless the caller
' keeps them aligned.
Imports System.Xml.Serialization


<Serializable()> _
Public Class OutlookRepeatRlue
    ''' <summary>
    ''' With no initializers, strings start as Nothing, RepeatEnd as DateTime.MinValue, Interval and
    ''' ByMonthday as 0, and ByDays with every flag False.
    ''' </summary>
    Private frem As String
    Private wkst As String
    Private m_until As String
    Private m_repeatEnd As DateTime
    Private m_interval As Integer
    Private m_byDays As OutlookDays
    Private m_byMonthday As Integer
    Private m_strByDay As String

    Public Property Frequency() As String
        Get
            Return frem
        End Get
        Set(ByVal value As String)
            frem = value
        End Set
    End Property

    Public Property WeekStart() As String
        Get
            Return wkst
        End Get
        Set(ByVal value As String)
            wkst = value
        End Set
    End Property

    Public Property Until() As String
        Get
            Return m_until
        End Get
        Set(value As String)
            m_until = value
        End Set
    End Property

    Public Property RepeatEnd() As DateTime
        Get
            Return m_repeatEnd
        End Get
        Set(value As DateTime)
            m_repeatEnd = value
        End Set
    End Property

    Public Property Interval() As Integer
        Get
            Return m_interval
        End Get
        Set(value As Integer)
            m_interval = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a copy of the OutlookDays structure, so flags must be changed on a local variable
    ''' and then assigned back through this setter.
    ''' </summary>
    Public Property ByDays() As OutlookDays
        Get
            Return m_byDays
        End Get
        Set(value As OutlookDays)
            m_byDays = value
        End Set
    End Property

    Public Property StrByDay() As String
        Get
            Return m_strByDay
        End Get
        Set(ByVal value As String)
            m_strByDay = value
        End Set
    End Property

    Public Property ByMonthday() As Integer
        Get
            Return m_byMonthday
        End Get
        Set(value As Integer)
            m_byMonthday = value
        End Set
    End Property

End Class
