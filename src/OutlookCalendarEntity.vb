Imports System.Xml.Serialization
''' <summary>
''' One calendar and its events. It is Serializable, so private field names such as rowid are part
''' of the binary format.
''' </summary>
<Serializable()> _
Public Class OutlookCalendarEntity
    ''' <summary>
    ''' Starts at 1, not 0 or -1, until an ID is assigned.
    ''' </summary>
    Private rowid As Integer = 1
    Public WriteOnly Property ID() As Integer
        Set(ByVal value As Integer)
            Me.rowid = value
        End Set
    End Property

    Private _sync_account As String
    Public WriteOnly Property Sync_account() As String
        Set(ByVal value As String)
            _sync_account = value
        End Set
    End Property

    Private m_name As String
    Public WriteOnly Property Name() As String
        Set(value As String)
            m_name = value
        End Set
    End Property

    Private m_displayName As String
    Public WriteOnly Property DisplayName() As String
        Set(value As String)
            m_displayName = value
        End Set
    End Property

    Private m_selected As Integer
    Public WriteOnly Property Selected() As Integer
        Set(value As Integer)
            m_selected = value
        End Set
    End Property

    Private m_hidden As Boolean = False
    Public WriteOnly Property Hidden() As Boolean
        Set(value As Boolean)
            m_hidden = value
        End Set
    End Property

    Private m_color As Integer
    Public WriteOnly Property Color() As Integer
        Set(value As Integer)
            m_color = value
        End Set
    End Property

    Private m_timezone As String
    Public WriteOnly Property Timezone() As String
        Set(value As String)
            m_timezone = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty list. The setter stores the given list reference itself, so Nothing can
    ''' be stored and later changes to that list show up here.
    ''' </summary>
    Private m_events As New List(Of OutlookCalendarEventEntity)
    Public WriteOnly Property Events() As List(Of OutlookCalendarEventEntity)
        Set(ByVal value As List(Of OutlookCalendarEventEntity))
            m_events = value
        End Set
    End Property

End Class
