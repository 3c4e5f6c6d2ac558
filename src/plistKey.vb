''' <summary>
''' Both properties default to empty strings.
''' </summary>
Public Class plistKey
    Private m_Name As String = ""
    Private m_Value As String = ""

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            ' The setter stores any string unchanged, including Nothing, which then replaces the
            ' empty default.
            m_Name = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(value As String)
            ' Value is kept only as a String; no parsing or type conversion happens here.
            m_Value = value
        End Set
    End Property

End Class
