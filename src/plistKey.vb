''' <summary>
''' Both properties are write-only and default to empty strings.
''' </summary>
Public Class plistKey
    Private m_Name As String = ""
    Private m_Value As String = ""

    Public WriteOnly Property Name() As String
        Set(value As String)
            m_Name = value
        End Set
    End Property

    Public WriteOnly Property Value() As String
        Set(value As String)
            m_Value = value
        End Set
    End Property

End Class
