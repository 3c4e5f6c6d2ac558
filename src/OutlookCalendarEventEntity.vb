' Holds every field of one calendar event in a serializable shape: times, text, recurrence
' settings, alerts, reminders and links to an original event. Besides plain values, it nests a
' recurrence rule object and three lists: reminders, plus two lists of this same event type. An
' event can therefore carry child events, and serialization walks the whole tree. Each property
' only reads and writes its own backing field, so nothing keeps paired values consistent with each
' other, such as Start and Eventdrstart, or RepeatForever and EndRepeatDate.
Imports System.Xml.Serialization

''' <summary>
''' Serializable makes binary serialization include the nested lists and the rule object.
''' BinaryFormatter tracks object identity, so an event that appears in more than one list is
''' written once and restored as one shared object.
''' </summary>
<Serializable> _
Public Class OutlookCalendarEventEntity
    ''' <summary>
    ''' Defaults to 1, not 0, so an unassigned event already has ID 1.
    ''' </summary>
    Private rowid As Integer = 1
    Public Property ID() As Integer
        Get
            Return rowid
        End Get
        Set(ByVal value As Integer)
            rowid = value
        End Set
    End Property

    ''' <summary>
    ''' Plain integer; no code here checks that it matches the ID of any OutlookCalendarEntity.
    ''' </summary>
    Private m_calendarID As Integer
    Public Property CalendarID() As Integer
        Get
            Return m_calendarID
        End Get
        Set(ByVal value As Integer)
            m_calendarID = value
        End Set
    End Property

    Private m_instanceID As Integer
    Public Property InstanceID() As Integer
        Get
            Return m_instanceID
        End Get
        Set(value As Integer)
            m_instanceID = value
        End Set
    End Property

    ''' <summary>
    ''' Uninitialized DateTime fields such as this one read DateTime.MinValue until set.
    ''' </summary>
    Private m_start As DateTime
    Public Property Start() As DateTime
        Get
            Return m_start
        End Get
        Set(value As DateTime)
            m_start = value
        End Set
    End Property

    Private m_end As DateTime
    Public Property [End]() As DateTime
        Get
            Return m_end
        End Get
        Set(value As DateTime)
            m_end = value
        End Set
    End Property

    ''' <summary>
    ''' Name is backed by a field called summary; both refer to the same stored text.
    ''' </summary>
    Private summary As String
    Public Property Name() As String
        Get
            Return summary
        End Get
        Set(ByVal value As String)
            summary = value
        End Set
    End Property

    Private m_location As String
    Public Property Location() As String
        Get
            Return m_location
        End Get
        Set(ByVal value As String)
            m_location = value
        End Set
    End Property

    Private m_description As String
    Public Property Description() As String
        Get
            Return m_description
        End Get
        Set(ByVal value As String)
            m_description = value
        End Set
    End Property

    ''' <summary>
    ''' Date in VB is the same type as DateTime, so Eventdrstart and Eventdtend hold full timestamps
    ''' just like Start and End, yet they are stored separately from them.
    ''' </summary>
    Private eventdtstart As Date
    Public Property Eventdrstart() As Date
        Get
            Return eventdtstart
        End Get
        Set(ByVal value As Date)
            eventdtstart = value
        End Set
    End Property

    Private m_eventdtend As Date
    Public Property Eventdtend() As Date
        Get
            Return m_eventdtend
        End Get
        Set(ByVal value As Date)
            m_eventdtend = value
        End Set
    End Property

    Private sync_id As String
    Public Property SyncID() As String
        Get
            Return sync_id
        End Get
        Set(ByVal value As String)
            sync_id = value
        End Set
    End Property

    Private m_originalEvent As String
    Public Property OriginalEvent() As String
        Get
            Return m_originalEvent
        End Get
        Set(ByVal value As String)
            m_originalEvent = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string, so no parsing or checking happens on assignment; whatever format the
    ''' reading code expects is passed through unchanged.
    ''' </summary>
    Private m_duration As String
    Public Property Duration() As String
        Get
            Return m_duration
        End Get
        Set(ByVal value As String)
            m_duration = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to the string "GMT" when no zone is set, while the calendar's own Timezone starts
    ''' as Nothing.
    ''' </summary>
    Private m_timeZone As String = "GMT"
    Public Property TimeZone() As String
        Get
            Return m_timeZone
        End Get
        Set(value As String)
            m_timeZone = value
        End Set
    End Property

    Private all_day As Boolean = False
    Public Property IsAllDay() As Boolean
        Get
            Return all_day
        End Get
        Set(ByVal value As Boolean)
            all_day = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as the underlying value 0 of OutlookRepeatTypes, since enum fields default to zero.
    ''' </summary>
    Private m_repeatType As OutlookRepeatTypes
    Public Property RepeatType() As OutlookRepeatTypes
        Get
            Return m_repeatType
        End Get
        Set(value As OutlookRepeatTypes)
            m_repeatType = value
        End Set
    End Property

    ''' <summary>
    ''' RepeatForever, EndRepeatDate and RepeatCount are stored independently. Setting one does not
    ''' clear the others, so readers must decide which one takes precedence.
    ''' </summary>
    Private m_repeatForever As Boolean = False
    Public Property RepeatForever() As Boolean
        Get
            Return m_repeatForever
        End Get
        Set(value As Boolean)
            m_repeatForever = value
        End Set
    End Property

    Private m_endRepeatDate As DateTime
    Public Property EndRepeatDate() As DateTime
        Get
            Return m_endRepeatDate
        End Get
        Set(value As DateTime)
            m_endRepeatDate = value
        End Set
    End Property

    ''' <summary>
    ''' Integer week start that defaults to 1, whereas OutlookRepeatRlue.WeekStart holds a string;
    ''' the two are not synchronized.
    ''' </summary>
    Private m_weekStart As Integer = 1
    Public Property WeekStart() As Integer
        Get
            Return m_weekStart
        End Get
        Set(value As Integer)
            m_weekStart = value
        End Set
    End Property

    Private m_repeatCount As Integer = 0
    Public Property RepeatCount() As Integer
        Get
            Return m_repeatCount
        End Get
        Set(value As Integer)
            m_repeatCount = value
        End Set
    End Property

    Private m_specifier As String
    Public Property Specifier() As String
        Get
            Return m_specifier
        End Get
        Set(value As String)
            m_specifier = value
        End Set
    End Property

    Private m_by_month_months As Integer = 0
    Public Property By_month_months() As Integer
        Get
            Return m_by_month_months
        End Get
        Set(value As Integer)
            m_by_month_months = value
        End Set
    End Property

    Private m_alert As Boolean = False
    Public Property Alert() As Boolean
        Get
            Return m_alert
        End Get
        Set(value As Boolean)
            m_alert = value
        End Set
    End Property

    ''' <summary>
    ''' AlertBefore and ReAlertBefore start at -1 rather than 0, so an unset value can be told apart
    ''' from a zero-minute alert.
    ''' </summary>
    Private m_alertBefore As Integer = -1
    Public Property AlertBefore() As Integer
        Get
            Return m_alertBefore
        End Get
        Set(value As Integer)
            m_alertBefore = value
        End Set
    End Property

    Private m_reAlertBefore As Integer = -1
    Public Property ReAlertBefore() As Integer
        Get
            Return m_reAlertBefore
        End Get
        Set(value As Integer)
            m_reAlertBefore = value
        End Set
    End Property

    Private m_eventStatus As Integer
    Public Property EventStatus() As Integer
        Get
            Return m_eventStatus
        End Get
        Set(value As Integer)
            m_eventStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Long time values such as this one, OrigStartDate, OriginalInstanceTime and LastDate carry no
    ''' unit or epoch in this class; they are stored exactly as assigned.
    ''' </summary>
    Private m_alarmTime As Long
    Public Property AlarmTime() As Long
        Get
            Return m_alarmTime
        End Get
        Set(ByVal value As Long)
            m_alarmTime = value
        End Set
    End Property

    ''' <summary>
    ''' OrigEventID and OrigStartDate default to 0, while OriginalEvent is a separate string that
    ''' starts as Nothing.
    ''' </summary>
    Private orig_event_id As Integer = 0
    Public Property OrigEventID() As Integer
        Get
            Return orig_event_id
        End Get
        Set(ByVal value As Integer)
            orig_event_id = value
        End Set
    End Property

    Private orig_start_date As Long = 0
    Public Property OrigStartDate() As Long
        Get
            Return orig_start_date
        End Get
        Set(ByVal value As Long)
            orig_start_date = value
        End Set
    End Property


    Private m_originalInstanceTime As Long
    Public Property OriginalInstanceTime() As Long
        Get
            Return m_originalInstanceTime
        End Get
        Set(value As Long)
            m_originalInstanceTime = value
        End Set
    End Property

    Private m_lastDate As Long
    Public Property LastDate() As Long
        Get
            Return m_lastDate
        End Get
        Set(value As Long)
            m_lastDate = value
        End Set
    End Property

    Private m_instaceBegin As DateTime
    Public Property InstaceBegin() As DateTime
        Get
            Return m_instaceBegin
        End Get
        Set(value As DateTime)
            m_instaceBegin = value
        End Set
    End Property

    Private m_instaceEnd As DateTime
    Public Property InstaceEnd() As DateTime
        Get
            Return m_instaceEnd
        End Get
        Set(value As DateTime)
            m_instaceEnd = value
        End Set
    End Property

    ''' <summary>
    ''' Each event gets its own empty reminder list. The list is never filtered, so duplicate
    ''' reminders with the same minutes are kept.
    ''' </summary>
    Private m_reminders As New List(Of OutlookReminders)
    Public Property Reminders() As List(Of OutlookReminders)
        Get
            Return m_reminders
        End Get
        Set(ByVal value As List(Of OutlookReminders))
            m_reminders = value
        End Set
    End Property

    ''' <summary>
    ''' A fresh OutlookRepeatRlue is created per event, so RepeatObj is never Nothing unless a
    ''' caller assigns Nothing through the setter.
    ''' </summary>
    Private repeatRlue As New OutlookRepeatRlue
    Public Property RepeatObj() As OutlookRepeatRlue
        Get
            Return repeatRlue
        End Get
        Set(value As OutlookRepeatRlue)
            repeatRlue = value
        End Set
    End Property

    Private m_startSecond As Integer
    Public Property StartSecond() As Integer
        Get
            Return m_startSecond
        End Get
        Set(value As Integer)
            m_startSecond = value
        End Set
    End Property

    Private m_endSecond As Integer
    Public Property EndSecond() As Integer
        Get
            Return m_endSecond
        End Get
        Set(value As Integer)
            m_endSecond = value
        End Set
    End Property

    ''' <summary>
    ''' CancelEvents and UpdateSimples hold events of this same type, and each starts empty. Because
    ''' child events can hold their own lists, the structure nests to any depth.
    ''' </summary>
    Private cancelEventList As New List(Of OutlookCalendarEventEntity)
    Public Property CancelEvents() As List(Of OutlookCalendarEventEntity)
        Get
            Return cancelEventList
        End Get
        Set(ByVal value As List(Of OutlookCalendarEventEntity))
            cancelEventList = value
        End Set
    End Property

    Private m_updateSimples As New List(Of OutlookCalendarEventEntity)
    Public Property UpdateSimples() As List(Of OutlookCalendarEventEntity)
        Get
            Return m_updateSimples
        End Get
        Set(value As List(Of OutlookCalendarEventEntity))
            m_updateSimples = value
        End Set
    End Property

    ''' <summary>
    ''' Plain flag that defaults to False; nothing in this class sets it, so it changes only when a
    ''' caller assigns it.
    ''' </summary>
    Private _hasChange As Boolean
    Public Property Haschange() As Boolean
        Get
            Return _hasChange
        End Get
        Set(value As Boolean)
            _hasChange = value
        End Set
    End Property

End Class
