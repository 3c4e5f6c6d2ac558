''' <summary>
''' Carries the outcome of a finished operation: a message, a cancel flag and the last exception,
''' all of which handlers can read and write.
''' </summary>
Public Class CompletedEventArgs
    Inherits System.EventArgs

    Private m_cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return m_cancel
        End Get
        Set(ByVal value As Boolean)
            m_cancel = value
        End Set
    End Property

    Private m_lastErr As Exception
    Public Property LastErr() As Exception
        Get
            Return m_lastErr
        End Get
        Set(ByVal value As Exception)
            m_lastErr = value
        End Set
    End Property

    Private m_text As String
    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
        End Set
    End Property

    ''' <summary>
    ''' The constructors chain down to the three-argument one. New() gives empty text, Cancel False
    ''' and no exception, and New(text) keeps the text with Cancel False and LastErr Nothing.
    ''' </summary>
    Public Sub New()
        MyClass.New(False)
    End Sub

    Public Sub New(ByVal cancel As Boolean)
        MyClass.New(String.Empty, cancel, Nothing)
    End Sub

    Public Sub New(ByVal mtext As String)
        MyClass.New(mtext, False, Nothing)
    End Sub

    Public Sub New(ByVal mtext As String, ByVal cancel As Boolean, ByVal ex As Exception)
        m_text = mtext
        m_cancel = cancel
        m_lastErr = ex
    End Sub
End Class
