' Serializable image holder that pairs a System.Drawing.Image with a format tag and four integer
' values. InnerX, InnerY, InnerWidth and InnerHeight are stored without any check against the
' image's size or against each other.
Imports System.Drawing
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable()> _
Public Class Photo

#Region " Member variables "

    ''' <summary>
    ''' Defaults to PhotoFormats.THUMBNAIL, so a new Photo carries that format even before any image
    ''' is assigned.
    ''' </summary>
    Private m_format As PhotoFormats = PhotoFormats.THUMBNAIL
    Public Property Format() As PhotoFormats
        Get
            Return m_format
        End Get
        Set(ByVal value As PhotoFormats)
            m_format = value
        End Set
    End Property

    Private inner_x As Integer = 0
    Public Property InnerX() As Integer
        Get
            Return inner_x
        End Get
        Set(ByVal value As Integer)
            inner_x = value
        End Set
    End Property

    Private inner_y As Integer = 0
    Public Property InnerY() As Integer
        Get
            Return inner_y
        End Get
        Set(ByVal value As Integer)
            inner_y = value
        End Set
    End Property

    Private inner_width As Integer = 0
    Public Property InnerWidth() As Integer
        Get
            Return inner_width
        End Get
        Set(ByVal value As Integer)
            inner_width = value
        End Set
    End Property

    Private inner_height As Integer = 0
    Public Property InnerHeight() As Integer
        Get
            Return inner_height
        End Get
        Set(ByVal value As Integer)
            inner_height = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the Image reference as given; Photo never disposes it, so the image's lifetime stays
    ''' with whoever created it.
    ''' </summary>
    Private m_data As Image = Nothing
    Public Property Data() As Image
        Get
            Return m_data
        End Get
        Set(ByVal value As Image)
            m_data = value
        End Set
    End Property

#End Region

End Class
