' Turns plist XML text into a tree by recursion: each node takes its name from its first tag, cuts
' each child element out of the text by counting matching open and close tags, and builds a child
' plistNode from that slice. Each key child is paired with the next string or boolean sibling into
' Keys. InnerXML and FullXML are slices of the input text.
Imports System.Collections.Generic
Public Class plistNode
    Private m_Name As String = ""
    Private m_InnerXML As String = ""
    Private m_FullXML As String = ""
    Private m_HasChildNodes As Boolean = False
    Private m_ChildNodes As New List(Of plistNode)()
    Private m_Keys As New List(Of plistKey)()

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

    ''' <summary>
    ''' Positions here are 1-based: seek.SeekPosition is the index of the '&gt;' just read, so it
    ''' also counts the characters up to and including that '&gt;'.
    ''' </summary>
    Public Sub New(plist As String)
        Dim temp_key As plistKey
        Dim temp_keyarea As Boolean

        Dim seek As New plistSeek(plist)
        ' Strips < > / from both ends and drops any attributes, e.g. "<dict>" gives "dict",
        ' "<true/>" gives "true" and "<plist version=""1.0"">" gives "plist".
        m_Name = seek.GetElement.Trim("<"c, ">"c, "/"c).Split()(0)
        '获取inner位置
        Dim StartSeekPosition As Integer = seek.SeekPosition
        Dim FinishSeekPosition As Integer = 0
        temp_key = Nothing
        temp_keyarea = False
        m_HasChildNodes = False
        m_ChildNodes = New List(Of plistNode)()
        m_Keys = New List(Of plistKey)()
        If seek.GetNextElement.Length = 0 Then
            '单个元素
            FinishSeekPosition = StartSeekPosition
        ElseIf seek.GetNextElement.ToLower().StartsWith(("</" & m_Name.TrimStart("<"c)).ToLower()) Then
            ' The next tag closes this one, so this is a leaf, and the inner text ends just
            ' before the first "</".
            FinishSeekPosition = InStr(plist, "</") - 1
        Else
            Dim elm_first As String
            Dim elm_start As Integer
            Dim elm_depth As Integer
            Dim elm_end As Integer
            Dim elm_tag As String
            Do
                elm_first = ""
                elm_depth = 0
                elm_start = seek.SeekPosition
                elm_end = 0
                '获取元素
                Do
                    ' Depth rises on tags equal to the child's first tag and falls on its closing
                    ' tag, so same-name nesting doesn't end the child early; for
                    ' "<array><string>a</string></array>" it goes 1, 1, 1, 0.
                    elm_tag = seek.GetElement

                    If elm_first.Length = 0 Then elm_first = elm_tag
                    If elm_first.ToLower().EndsWith("/>") Then
                        elm_depth = 0
                    ElseIf elm_tag.ToLower() = elm_first.ToLower() Then
                        elm_depth += 1
                    ElseIf elm_tag.ToLower() = ("</" & elm_first.Trim("<"c, ">"c).Split()(0) & ">").ToLower() Then
                        elm_depth -= 1
                    End If
                Loop While elm_depth <> 0 AndAlso seek.GetNextElement.Length <> 0
                elm_end = seek.SeekPosition
                '获取完整元素
                If elm_end < plist.Length Then
                    ' The slice runs from just after the previous tag to the child's last '>',
                    ' with any leading whitespace included.
                    Dim cn As New plistNode(Mid(plist, elm_start + 1, elm_end - elm_start))
                    m_ChildNodes.Add(cn)
                    If Not m_HasChildNodes Then
                        m_HasChildNodes = True
                    End If
                    '如果是key
                    If cn.Name.ToLower() = "key" Then
                        temp_key = New plistKey()
                        temp_key.Name = cn.InnerXML
                        temp_key.Value = ""
                        temp_keyarea = True
                    ElseIf cn.Name.ToLower() = "string" AndAlso temp_keyarea Then
                        temp_key.Value = cn.InnerXML
                        m_Keys.Add(temp_key)
                        temp_keyarea = False
                    ElseIf (cn.Name.ToLower() = "true" OrElse cn.Name.ToLower() = "false") AndAlso temp_keyarea Then
                        Try
                            ' The value comes from the tag name, so <true/> gives "True".
                            temp_key.Value = CStr(CBool(cn.Name))
                        Catch ex As Exception
                            temp_key.Value = ""
                        End Try
                        m_Keys.Add(temp_key)
                        temp_keyarea = False
                    End If
                End If
            Loop While seek.GetNextElement.Length <> 0 AndAlso seek.GetNextElement().Trim().ToLower() <> "</" & m_Name.Trim().ToLower() & ">"

            ' The loop ends while peeking at this node's closing tag, so InnerXML stops at the
            ' last child's '>'.
            FinishSeekPosition = seek.SeekPosition
        End If
        ' For "<key>Name</key>", Start is 5 and the leaf branch sets Finish to 9, so Mid(plist, 6,
        ' 4) gives "Name".
        m_InnerXML = Mid(plist, StartSeekPosition + 1, FinishSeekPosition - StartSeekPosition)
        '获取完整XML
        StartSeekPosition = InStrRev(plist, m_Name, StartSeekPosition) - 1
        ' A self-closing element has no closing tag to find, so it ends at its own '>'.
        FinishSeekPosition = InStr(FinishSeekPosition, plist, m_Name)
        ' For the same text, InStrRev finds "key" at 2, so Start is the '<' at 1; InStr from 9
        ' finds it at 12, and 12 + 3 + 1 = 16 makes Mid(plist, 1, 15) the whole element.
        FinishSeekPosition = If(FinishSeekPosition = 0, seek.SeekPosition, FinishSeekPosition + m_Name.Length) + 1
        If StartSeekPosition > -1 AndAlso FinishSeekPosition > StartSeekPosition Then
            m_FullXML = Mid(plist, StartSeekPosition, FinishSeekPosition - StartSeekPosition)
        End If
    End Sub

    Public ReadOnly Property ChildNodes() As List(Of plistNode)
        Get
            Return m_ChildNodes
        End Get
    End Property

    Public ReadOnly Property HasChildNodes() As Boolean
        Get
            Return m_HasChildNodes
        End Get
    End Property

    Public ReadOnly Property InnerXML() As String
        Get
            Return m_InnerXML
        End Get
    End Property

    Public ReadOnly Property FullXML() As String
        Get
            Return m_FullXML
        End Get
    End Property

    ''' <summary> 
    ''' 获取keylist 
    ''' </summary> 
    Public ReadOnly Property Keys() As List(Of plistKey)
        Get
            Return m_Keys
        End Get
    End Property

End Class
