' Reads a plist file as text and skips tags until the one that opens the plist element, or until
' none remain. It then hands the text between that tag and the last closing plist tag to
' plistNode, which parses the tree. The parameterless constructor leaves all properties empty
' until Load is called.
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

    Public Sub New()
    End Sub

    Public Sub New(ByVal [file] As String)
        Load([file])
    End Sub

    ''' <summary>
    ''' Reads the file. Title is the opening tag of the plist element, InnerXML the text inside
    ''' that element and DocumentElement its root element.
    ''' </summary>
    Public Sub Load(ByVal [file] As String)
        Dim plist As String = IO.File.ReadAllText([file])
        Dim seek As New plistSeek(plist)
        Do
            m_Title = seek.GetElement
        Loop Until m_Title.Length = 0 OrElse m_Title.ToLower().StartsWith("<plist")
        Dim innerStart As Integer = seek.SeekPosition
        Dim innerEnd As Integer = InStrRev(plist, "</plist>", -1, CompareMethod.Text)
        ' For "<plist>X</plist>", innerStart is the '>' at 7 and innerEnd is 9, so Mid(plist, 8,
        ' 1) gives "X".
        m_InnerXML = Mid(plist, innerStart + 1, innerEnd - innerStart - 1)
        m_DocumentElement = New plistNode(m_InnerXML)
    End Sub

End Class
