Imports System.Xml.Serialization


''' <summary>
''' Recurrence rule fields. The class name is public as spelled and is also the declared type in
''' OutlookCalendarEventEntity.
''' </summary>
<Serializable()> _
Public Class OutlookRepeatRlue
    Private frem As String
    Private wkst As String
    ''' <summary>
    ''' Until is text while RepeatEnd is a DateTime; nothing here keeps the two in step.
    ''' </summary>
    Private m_until As String
    Private m_repeatEnd As DateTime
    Private m_interval As Integer
    ''' <summary>
    ''' OutlookDays is a structure, so ByDays stores a copy. Later changes to the caller's value do
    ''' not reach this rule.
    ''' </summary>
    Private m_byDays As OutlookDays
    Private m_byMonthday As Integer
    ''' <summary>
    ''' StrByDay is set independently; it is not derived from m_byDays.ByDays.
    ''' </summary>
    Private m_strByDay As String

    Public WriteOnly Property Frequency() As String
        Set(ByVal value As String)
            frem = value
        End Set
    End Property

    Public WriteOnly Property WeekStart() As String
        Set(ByVal value As String)
            wkst = value
        End Set
    End Property

    Public WriteOnly Property Until() As String
        Set(value As String)
            m_until = value
        End Set
    End Property

    Public WriteOnly Property RepeatEnd() As DateTime
        Set(value As DateTime)
            m_repeatEnd = value
        End Set
    End Property

    Public WriteOnly Property Interval() As Integer
        Set(value As Integer)
            m_interval = value
        End Set
    End Property

    Public WriteOnly Property ByDays() As OutlookDays
        Set(value As OutlookDays)
            m_byDays = value
        End Set
    End Property

    Public WriteOnly Property StrByDay() As String
        Set(ByVal value As String)
            m_strByDay = value
        End Set
    End Property

    Public WriteOnly Property ByMonthday() As Integer
        Set(value As Integer)
            m_byMonthday = value
        End Set
    End Property

End Class
