Imports System.Xml.Serialization

''' <summary>
''' One calendar event with its recurrence, reminders and related cancelled or updated instances. It
''' is Serializable, so renaming a private field (rowid, summary, sync_id, all_day and so on) breaks
''' reading data written before the rename.
''' </summary>
<Serializable> _
Public Class OutlookCalendarEventEntity
    ''' <summary>
    ''' ID defaults to 1, as in OutlookCalendarEntity.
    ''' </summary>
    Private rowid As Integer = 1
    Public WriteOnly Property ID() As Integer
        Set(ByVal value As Integer)
            rowid = value
        End Set
    End Property

    Private m_calendarID As Integer
    Public WriteOnly Property CalendarID() As Integer
        Set(ByVal value As Integer)
            m_calendarID = value
        End Set
    End Property

    Private m_instanceID As Integer
    Public WriteOnly Property InstanceID() As Integer
        Set(value As Integer)
            m_instanceID = value
        End Set
    End Property

    Private m_start As DateTime
    Public WriteOnly Property Start() As DateTime
        Set(value As DateTime)
            m_start = value
        End Set
    End Property

    Private m_end As DateTime
    Public WriteOnly Property [End]() As DateTime
        Set(value As DateTime)
            m_end = value
        End Set
    End Property

    ''' <summary>
    ''' The public Name maps to the summary field.
    ''' </summary>
    Private summary As String
    Public WriteOnly Property Name() As String
        Set(ByVal value As String)
            summary = value
        End Set
    End Property

    Private m_location As String
    Public WriteOnly Property Location() As String
        Set(ByVal value As String)
            m_location = value
        End Set
    End Property

    Private m_description As String
    Public WriteOnly Property Description() As String
        Set(ByVal value As String)
            m_description = value
        End Set
    End Property

    ''' <summary>
    ''' Eventdrstart writes the eventdtstart field; use both names as they stand, since the property
    ''' name is public.
    ''' </summary>
    Private eventdtstart As Date
    Public WriteOnly Property Eventdrstart() As Date
        Set(ByVal value As Date)
            eventdtstart = value
        End Set
    End Property

    Private m_eventdtend As Date
    Public WriteOnly Property Eventdtend() As Date
        Set(ByVal value As Date)
            m_eventdtend = value
        End Set
    End Property

    Private sync_id As String
    Public WriteOnly Property SyncID() As String
        Set(ByVal value As String)
            sync_id = value
        End Set
    End Property

    Private m_originalEvent As String
    Public WriteOnly Property OriginalEvent() As String
        Set(ByVal value As String)
            m_originalEvent = value
        End Set
    End Property

    Private m_duration As String
    Public WriteOnly Property Duration() As String
        Set(ByVal value As String)
            m_duration = value
        End Set
    End Property

    ''' <summary>
    ''' The time zone text is "GMT" until set.
    ''' </summary>
    Private m_timeZone As String = "GMT"
    Public WriteOnly Property TimeZone() As String
        Set(value As String)
            m_timeZone = value
        End Set
    End Property

    Private all_day As Boolean = False
    Public WriteOnly Property IsAllDay() As Boolean
        Set(ByVal value As Boolean)
            all_day = value
        End Set
    End Property

    Private m_repeatType As OutlookRepeatTypes
    Public WriteOnly Property RepeatType() As OutlookRepeatTypes
        Set(value As OutlookRepeatTypes)
            m_repeatType = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False. Setting it does not clear EndRepeatDate or RepeatCount, which are kept
    ''' independently.
    ''' </summary>
    Private m_repeatForever As Boolean = False
    Public WriteOnly Property RepeatForever() As Boolean
        Set(value As Boolean)
            m_repeatForever = value
        End Set
    End Property

    Private m_endRepeatDate As DateTime
    Public WriteOnly Property EndRepeatDate() As DateTime
        Set(value As DateTime)
            m_endRepeatDate = value
        End Set
    End Property

    ''' <summary>
    ''' WeekStart defaults to 1 and RepeatCount to 0.
    ''' </summary>
    Private m_weekStart As Integer = 1
    Public WriteOnly Property WeekStart() As Integer
        Set(value As Integer)
            m_weekStart = value
        End Set
    End Property

    Private m_repeatCount As Integer = 0
    Public WriteOnly Property RepeatCount() As Integer
        Set(value As Integer)
            m_repeatCount = value
        End Set
    End Property

    Private m_specifier As String
    Public WriteOnly Property Specifier() As String
        Set(value As String)
            m_specifier = value
        End Set
    End Property

    Private m_by_month_months As Integer = 0
    Public WriteOnly Property By_month_months() As Integer
        Set(value As Integer)
            m_by_month_months = value
        End Set
    End Property

    Private m_alert As Boolean = False
    Public WriteOnly Property Alert() As Boolean
        Set(value As Boolean)
            m_alert = value
        End Set
    End Property

    ''' <summary>
    ''' Both alert offsets default to -1, which keeps the unset state distinct from an offset of 0.
    ''' </summary>
    Private m_alertBefore As Integer = -1
    Public WriteOnly Property AlertBefore() As Integer
        Set(value As Integer)
            m_alertBefore = value
        End Set
    End Property

    Private m_reAlertBefore As Integer = -1
    Public WriteOnly Property ReAlertBefore() As Integer
        Set(value As Integer)
            m_reAlertBefore = value
        End Set
    End Property

    Private m_eventStatus As Integer
    Public WriteOnly Property EventStatus() As Integer
        Set(value As Integer)
            m_eventStatus = value
        End Set
    End Property

    ''' <summary>
    ''' AlarmTime, OrigStartDate, OriginalInstanceTime and LastDate are Long while Start and End are
    ''' DateTime; nothing in this class converts between the two forms.
    ''' </summary>
    Private m_alarmTime As Long
    Public WriteOnly Property AlarmTime() As Long
        Set(ByVal value As Long)
            m_alarmTime = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0, as does OrigStartDate.
    ''' </summary>
    Private orig_event_id As Integer = 0
    Public WriteOnly Property OrigEventID() As Integer
        Set(ByVal value As Integer)
            orig_event_id = value
        End Set
    End Property

    Private orig_start_date As Long = 0
    Public WriteOnly Property OrigStartDate() As Long
        Set(ByVal value As Long)
            orig_start_date = value
        End Set
    End Property


    Private m_originalInstanceTime As Long
    Public WriteOnly Property OriginalInstanceTime() As Long
        Set(value As Long)
            m_originalInstanceTime = value
        End Set
    End Property

    Private m_lastDate As Long
    Public WriteOnly Property LastDate() As Long
        Set(value As Long)
            m_lastDate = value
        End Set
    End Property

    ''' <summary>
    ''' InstaceBegin and InstaceEnd are public names as spelled.
    ''' </summary>
    Private m_instaceBegin As DateTime
    Public WriteOnly Property InstaceBegin() As DateTime
        Set(value As DateTime)
            m_instaceBegin = value
        End Set
    End Property

    Private m_instaceEnd As DateTime
    Public WriteOnly Property InstaceEnd() As DateTime
        Set(value As DateTime)
            m_instaceEnd = value
        End Set
    End Property

    ''' <summary>
    ''' Reminders, RepeatObj, CancelEvents and UpdateSimples start as fresh objects, so a new event
    ''' holds none of them as Nothing unless a setter passes Nothing.
    ''' </summary>
    Private m_reminders As New List(Of OutlookReminders)
    Public WriteOnly Property Reminders() As List(Of OutlookReminders)
        Set(ByVal value As List(Of OutlookReminders))
            m_reminders = value
        End Set
    End Property

    Private repeatRlue As New OutlookRepeatRlue
    Public WriteOnly Property RepeatObj() As OutlookRepeatRlue
        Set(value As OutlookRepeatRlue)
            repeatRlue = value
        End Set
    End Property

    Private m_startSecond As Integer
    Public WriteOnly Property StartSecond() As Integer
        Set(value As Integer)
            m_startSecond = value
        End Set
    End Property

    Private m_endSecond As Integer
    Public WriteOnly Property EndSecond() As Integer
        Set(value As Integer)
            m_endSecond = value
        End Set
    End Property

    ''' <summary>
    ''' These lists hold further OutlookCalendarEventEntity objects, so events can nest. Serializing
    ''' one event also serializes every event it holds.
    ''' </summary>
    Private cancelEventList As New List(Of OutlookCalendarEventEntity)
    Public WriteOnly Property CancelEvents() As List(Of OutlookCalendarEventEntity)
        Set(ByVal value As List(Of OutlookCalendarEventEntity))
            cancelEventList = value
        End Set
    End Property

    Private m_updateSimples As New List(Of OutlookCalendarEventEntity)
    Public WriteOnly Property UpdateSimples() As List(Of OutlookCalendarEventEntity)
        Set(value As List(Of OutlookCalendarEventEntity))
            m_updateSimples = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Private _hasChange As Boolean
    Public WriteOnly Property Haschange() As Boolean
        Set(value As Boolean)
            _hasChange = value
        End Set
    End Property

End Class
