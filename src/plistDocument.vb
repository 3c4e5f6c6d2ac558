Partial Public Class plistDocument
    Private m_Title As String = ""
    Private m_InnerXML As String = ""
    Private m_DocumentElement As plistNode = Nothing

    Public ReadOnly Property Title() As String
        Get
            Return m_Title
        End Get
    End Property

    Public ReadOnly Property InnerXML() As String
        Get
            Return m_InnerXML
        End Get
    End Property

    Public ReadOnly Property DocumentElement() As plistNode
        Get
            Return m_DocumentElement
        End Get
    End Property

    ''' <summary>
    ''' Empty document: Title and InnerXML are empty strings and DocumentElement is Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Load runs inside the constructor, so its exceptions come out of New.
    ''' </summary>
    Public Sub New(ByVal [file] As String)
        Load([file])
    End Sub

End Class
