' Serializable reminder attached to an event by EventId, storing a minutes value and a method code
' that every constructor sets to 1.
Imports System.Xml.Serialization

<Serializable()> _
Public Class OutlookReminders
    Public Sub New(ByVal eventId As Integer, ByVal minutes As Integer)
        m_eventId = eventId
        m_minutes = minutes

        m_method = 1
    End Sub

    ''' <summary>
    ''' Leaves EventId at 0, so a reminder built this way is not tied to any event until EventId is
    ''' set.
    ''' </summary>
    Public Sub New(ByVal minutes As Integer)
        m_minutes = minutes

        m_method = 1
    End Sub

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor like this one to create instances
    ''' while deserializing.
    ''' </summary>
    Public Sub New()
        m_method = 1
    End Sub

    Private m_eventId As Integer
    Public Property EventId() As Integer
        Get
            Return m_eventId
        End Get
        Set(ByVal value As Integer)
            m_eventId = value
        End Set
    End Property

    Private m_minutes As Integer
    Public Property Minutes() As Integer
        Get
            Return m_minutes
        End Get
        Set(ByVal value As Integer)
            m_minutes = value
        End Set
    End Property

    Private m_method As Integer = 1
    Public Property Method() As Integer
        Get
            Return m_method
        End Get
        Set(ByVal value As Integer)
            m_method = value
        End Set
    End Property

    Private m_id As Integer
    Public Property ID() As Integer
        Get
            Return m_id
        End Get
        Set(value As Integer)
            m_id = value
        End Set
    End Property

End Class
