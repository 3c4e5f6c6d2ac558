Imports System.Xml.Serialization

''' <summary>
''' A reminder offset in minutes for an event.
''' </summary>
<Serializable()> _
Public Class OutlookReminders
    ''' <summary>
    ''' Every constructor sets m_method to 1, the same as the field initializer, so Method is 1
    ''' unless the setter changes it.
    ''' </summary>
    Public Sub New(ByVal eventId As Integer, ByVal minutes As Integer)
        m_eventId = eventId
        m_minutes = minutes

        m_method = 1
    End Sub

    ''' <summary>
    ''' EventId stays 0 with this constructor.
    ''' </summary>
    Public Sub New(ByVal minutes As Integer)
        m_minutes = minutes

        m_method = 1
    End Sub

    Public Sub New()
        m_method = 1
    End Sub

    Private m_eventId As Integer
    Public WriteOnly Property EventId() As Integer
        Set(ByVal value As Integer)
            m_eventId = value
        End Set
    End Property

    Private m_minutes As Integer
    Public WriteOnly Property Minutes() As Integer
        Set(ByVal value As Integer)
            m_minutes = value
        End Set
    End Property

    Private m_method As Integer = 1
    Public WriteOnly Property Method() As Integer
        Set(ByVal value As Integer)
            m_method = value
        End Set
    End Property

    Private m_id As Integer
    Public WriteOnly Property ID() As Integer
        Set(value As Integer)
            m_id = value
        End Set
    End Property

End Class
