''' <summary>
''' Reports import or export progress as an item count and total, a status text, and a Cancel flag
''' that handlers may set.
''' </summary>
Public Class ImOrExportEventArgs
    Inherits System.EventArgs

    ''' <summary>
    ''' Current and Total are independent plain integers. Nothing keeps Current at or below Total,
    ''' so a consumer computing a ratio has to handle Total = 0.
    ''' </summary>
    Private m_current As Integer = 0
    Public Property Current() As Integer
        Get
            Return m_current
        End Get
        Set(ByVal value As Integer)
            m_current = value
        End Set
    End Property

    Private m_total As Integer = 0
    Public Property Total() As Integer
        Get
            Return m_total
        End Get
        Set(ByVal value As Integer)
            m_total = value
        End Set
    End Property

    Private m_stateText As String = String.Empty
    Public Property StateText() As String
        Get
            Return m_stateText
        End Get
        Set(ByVal value As String)
            m_stateText = value
        End Set
    End Property

    Private m_cancel As Boolean = False
    Public Property Cancel() As Boolean
        Get
            Return m_cancel
        End Get
        Set(ByVal value As Boolean)
            m_cancel = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves all fields at their initializers: counts 0, StateText empty and Cancel False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal current As Integer, ByVal total As Integer, ByVal stateText As String, ByVal cancel As Boolean)
        MyBase.New()
        m_current = current
        m_total = total
        m_stateText = stateText
        m_cancel = cancel
    End Sub

End Class
