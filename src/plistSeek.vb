''' <summary>
''' Walks a string tag by tag: GetElement returns the text from the next '&lt;' to the following
''' '&gt;' and moves SeekPosition onto that '&gt;', and GetNextElement returns the same without
''' moving. With no complete tag left, both return "", and GetElement resets SeekPosition to 0.
''' </summary>
Public Class plistSeek
    Private m_SeekPosition As Integer = 0
    Private m_Memo As String = ""

    Public Sub New(value As String)
        m_Memo = value
    End Sub

    Public ReadOnly Property GetElement() As String
        Get
            ' In "a<b>c" from position 0, start is 2 and end is 4, so "<b>" is returned and the
            ' position becomes 4.
            Dim ElementStart = InStr(m_SeekPosition + 1, m_Memo, "<")
            Dim ElementEnd = If(ElementStart < 1, 0, InStr(ElementStart, m_Memo, ">"))
            m_SeekPosition = ElementEnd
            If ElementStart < 1 OrElse ElementEnd < 1 Then
                Return ""
            End If
            Return Mid(m_Memo, ElementStart, ElementEnd - ElementStart + 1)
        End Get
    End Property

    Public ReadOnly Property GetNextElement() As String
        Get
            Dim ElementStart = InStr(m_SeekPosition + 1, m_Memo, "<")
            Dim ElementEnd = If(ElementStart < 1, 0, InStr(ElementStart, m_Memo, ">"))
            If ElementStart < 1 OrElse ElementEnd < 1 Then
                Return ""
            End If
            Return Mid(m_Memo, ElementStart, ElementEnd - ElementStart + 1)
        End Get
    End Property

    Public ReadOnly Property SeekPosition() As Integer
        Get
            Return m_SeekPosition
        End Get
    End Property

    Public Sub Reset()
        m_SeekPosition = 0
    End Sub

End Class
