''' <summary>
''' Carries the two contact versions involved in a conflict and the way the handler chooses to
''' resolve it.
''' </summary>
<Serializable()> _
Public Class DataConflictEventArgs
    Inherits System.EventArgs

    Private m_srcData As ContactPerson
    Private m_tagData As ContactPerson
    ''' <summary>
    ''' SkipOne is the resolution whenever the handler sets no HandleType.
    ''' </summary>
    Private m_handleType As ConflictHandleType = ConflictHandleType.SkipOne
    Private m_doNotBother As Boolean = False

    Public WriteOnly Property SrcData() As ContactPerson
        Set(ByVal value As ContactPerson)
            m_srcData = value
        End Set
    End Property

    Public WriteOnly Property TagData() As ContactPerson
        Set(ByVal value As ContactPerson)
            m_tagData = value
        End Set
    End Property

    Public WriteOnly Property HandleType() As ConflictHandleType
        Set(ByVal value As ConflictHandleType)
            m_handleType = value
        End Set
    End Property

    Public WriteOnly Property DoNotBother() As Boolean
        Set(ByVal value As Boolean)
            m_doNotBother = value
        End Set
    End Property

End Class
