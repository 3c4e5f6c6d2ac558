''' <summary>
''' Passes a pair of conflicting contacts to handlers and carries the handler's choice back. VB
''' events run handlers synchronously, so the raiser can read HandleType and DoNotBother after the
''' event returns. If no handler changes them, they come back as SkipOne and False, while SrcData
''' and TagData stay Nothing until assigned.
''' </summary>
<Serializable()> _
Public Class DataConflictEventArgs
    Inherits System.EventArgs

    Private m_srcData As ContactPerson
    Private m_tagData As ContactPerson
    Private m_handleType As ConflictHandleType = ConflictHandleType.SkipOne
    Private m_doNotBother As Boolean = False

    Public Property SrcData() As ContactPerson
        Get
            Return m_srcData
        End Get
        Set(ByVal value As ContactPerson)
            m_srcData = value
        End Set
    End Property

    Public Property TagData() As ContactPerson
        Get
            Return m_tagData
        End Get
        Set(ByVal value As ContactPerson)
            m_tagData = value
        End Set
    End Property

    Public Property HandleType() As ConflictHandleType
        Get
            Return m_handleType
        End Get
        Set(ByVal value As ConflictHandleType)
            m_handleType = value
        End Set
    End Property

    Public Property DoNotBother() As Boolean
        Get
            Return m_doNotBother
        End Get
        Set(ByVal value As Boolean)
            m_doNotBother = value
        End Set
    End Property

End Class
