''' <summary>
''' Progress data for one video download. The URL, path, name and Length are fixed at
''' construction. ReceiveLength, Speed and Cancel can also be set from outside.
''' </summary>
Public Class VideoDownLoadEventArgs
    ''' <summary>
    ''' Fields begin as empty strings, zero and False; the six-argument constructor sets every one
    ''' except m_Cancel, which changes only through the Cancel setter.
    ''' </summary>
    Private m_RequestUrl As String = ""
    Private m_FullFilePath As String = ""
    Private m_FileName As String = ""
    Private m_Length As Long = 0
    Private m_ReceiveLength As Long = 0
    Private m_Speed As Long = 0
    Private m_Cancel As Boolean = False

    Public ReadOnly Property RequestUrl() As String
        Get
            Return m_RequestUrl
        End Get
    End Property

    Public ReadOnly Property FullFilePath() As String
        Get
            Return m_FullFilePath
        End Get
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return m_FileName
        End Get
    End Property

    Public ReadOnly Property Length() As Long
        Get
            Return m_Length
        End Get
    End Property

    ''' <summary>
    ''' The setter accepts any value, so ReceiveLength can exceed Length or go negative; no check
    ''' relates the two.
    ''' </summary>
    Public Property ReceiveLength() As Long
        Get
            Return m_ReceiveLength
        End Get
        Set(value As Long)
            m_ReceiveLength = value
        End Set
    End Property

    ''' <summary>
    ''' Speed holds whatever is assigned; it is not computed from ReceiveLength or elapsed time in
    ''' this class.
    ''' </summary>
    Public Property Speed() As Long
        Get
            Return m_Speed
        End Get
        Set(value As Long)
            m_Speed = value
        End Set
    End Property

    Public Property Cancel() As Boolean
        Get
            Return m_Cancel
        End Get
        Set(value As Boolean)
            m_Cancel = value
        End Set
    End Property

    ''' <summary>
    ''' Delegates with speed 0, so Speed is 0 until assigned.
    ''' </summary>
    Public Sub New(requestUrl As String, fullFilePath As String, fileName As String, length As Long, receiveLength As Long)
        Me.New(requestUrl, fullFilePath, fileName, length, receiveLength, 0)
    End Sub

    ''' <summary>
    ''' Values are stored unchecked; passing Nothing for a string leaves Nothing in place of the
    ''' empty default.
    ''' </summary>
    Public Sub New(requestUrl As String, fullFilePath As String, fileName As String, length As Long, receiveLength As Long, speed As Long)
        m_RequestUrl = requestUrl
        m_FullFilePath = fullFilePath
        m_FileName = fileName
        m_Length = length
        m_ReceiveLength = receiveLength
        m_Speed = speed
    End Sub

End Class
