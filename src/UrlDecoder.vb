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

End Class
