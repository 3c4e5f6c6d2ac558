' Describes one calendar as a serializable record: naming, display and time zone fields plus the
' list of OutlookCalendarEventEntity items it contains. The class only stores values, and nothing
' here sets an event's CalendarID from this calendar's ID.
Imports System.Xml.Serialization
<Serializable()> _
Public Class OutlookCalendarEntity
    ''' <summary>
    ''' Starts at 1 rather than 0, so an entity that was never assigned an ID already reads 1.
    ''' </summary>
    Private rowid As Integer = 1
    Public Property ID() As Integer
        Get
            Return Me.rowid
        End Get
        Set(ByVal value As Integer)
            Me.rowid = value
        End Set
    End Property

    Private _sync_account As String
    Public Property Sync_account() As String
        Get
            Return _sync_account
        End Get
        Set(ByVal value As String)
            _sync_account = value
        End Set
    End Property

    Private m_name As String
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(value As String)
            m_name = value
        End Set
    End Property

    Private m_displayName As String
    Public Property DisplayName() As String
        Get
            Return m_displayName
        End Get
        Set(value As String)
            m_displayName = value
        End Set
    End Property

    ''' <summary>
    ''' Selected is an Integer, not a Boolean, so any value passes through unchecked; Hidden, by
    ''' contrast, is a Boolean that defaults to False.
    ''' </summary>
    Private m_selected As Integer
    Public Property Selected() As Integer
        Get
            Return m_selected
        End Get
        Set(value As Integer)
            m_selected = value
        End Set
    End Property

    Private m_hidden As Boolean = False
    Public Property Hidden() As Boolean
        Get
            Return m_hidden
        End Get
        Set(value As Boolean)
            m_hidden = value
        End Set
    End Property

    Private m_color As Integer
    Public Property Color() As Integer
        Get
            Return m_color
        End Get
        Set(value As Integer)
            m_color = value
        End Set
    End Property

    Private m_timezone As String
    Public Property Timezone() As String
        Get
            Return m_timezone
        End Get
        Set(value As String)
            m_timezone = value
        End Set
    End Property

    ''' <summary>
    ''' Each calendar starts with its own empty list. The setter accepts any list, including Nothing
    ''' or a list shared with another calendar, and in the shared case changes made through either
    ''' calendar are seen by both.
    ''' </summary>
    Private m_events As New List(Of OutlookCalendarEventEntity)
    Public Property Events() As List(Of OutlookCalendarEventEntity)
        Get
            Return m_events
        End Get
        Set(ByVal value As List(Of OutlookCalendarEventEntity))
            m_events = value
        End Set
    End Property

End Class
