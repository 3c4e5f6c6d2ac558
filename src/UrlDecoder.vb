''' <summary>
''' Url解析类，解析出key-value形式的数据
''' </summary>
''' <remarks></remarks>
Partial Public Class UrlDecoder
    ''' <summary>
    ''' Url协议标记
    ''' </summary>
    ''' <remarks></remarks>
    Const IDENTIFICATION_MARK As String = "91mobile:"

    ''' <summary>
    ''' 集合
    ''' </summary>
    ''' <remarks></remarks>
    Private colKeys As Collection

    ''' <summary>
    ''' Url
    ''' </summary>
    ''' <remarks></remarks>
    Private m_strUrl As String = ""

    ''' <summary>
    ''' key
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared m_strKey() As String

    ''' <summary>
    ''' 构造函数
    ''' </summary>
    ''' <param name="url"></param>
    ''' <remarks></remarks>
    Public Sub New(url As String)
        ' Decoding runs inside the constructor, so an exception from DecodeUrl comes out of
        ' New and no instance is returned.
        DecodeUrl(url)
    End Sub

    ''' <summary>
    ''' 只读属性Url
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Url() As String
        Get
            ' Starts as an empty string rather than Nothing.
            Return m_strUrl
        End Get
    End Property

    ''' <summary>
    ''' The decoded value of key, or an empty string when the url holds no such key.
    ''' </summary>
    Public Function GetValue(ByVal key As String) As String
        If colKeys.Contains(key) Then
            Return colKeys(key)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' A url that starts with IDENTIFICATION_MARK is kept in Url and the key=value pairs after the
    ''' mark, joined by '&amp;', are kept by key with their values url-decoded. Any other url is
    ''' not decoded.
    ''' </summary>
    Private Sub DecodeUrl(ByVal url As String)
        colKeys = New Collection()
        If url Is Nothing OrElse Not url.StartsWith(IDENTIFICATION_MARK, StringComparison.OrdinalIgnoreCase) Then
            Exit Sub
        End If
        m_strUrl = url
        For Each pair As String In url.Substring(IDENTIFICATION_MARK.Length).TrimStart("/"c).Split("&"c)
            Dim index As Integer = pair.IndexOf("="c)
            If index < 1 Then Continue For
            Dim key As String = pair.Substring(0, index)
            If Not colKeys.Contains(key) Then
                colKeys.Add(Net.WebUtility.UrlDecode(pair.Substring(index + 1)), key)
            End If
        Next
    End Sub

End Class
