' Holds one extra contact attribute: its kind, a numeric and a text label, an untyped value, and
' two identifiers.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable()> _
Public Class PropertyDTO

#Region " Member variables "

    ''' <summary>
    ''' This initializer gives each instance a fresh GUID string. XmlSerializer runs the constructor
    ''' and then overwrites the field with the stored value, while BinaryFormatter restores the
    ''' field directly, so deserialized items keep their saved IDs.
    ''' </summary>
    Private m_uniqueId As String = Guid.NewGuid().ToString()
    Public Property UniqueId() As String
        Get
            Return m_uniqueId
        End Get
        Set(ByVal value As String)
            m_uniqueId = value
        End Set
    End Property

    ''' <summary>
    ''' UID is independent of UniqueId and starts at -1.
    ''' </summary>
    Private m_UID As Integer = -1
    Public Property UID() As Integer
        Get
            Return m_UID
        End Get
        Set(ByVal value As Integer)
            m_UID = value
        End Set
    End Property

    Private m_property As PropertyTypes = PropertyTypes.Unknow
    Public Property [Property]() As PropertyTypes
        Get
            Return m_property
        End Get
        Set(ByVal value As PropertyTypes)
            m_property = value
        End Set
    End Property

    Private m_label As Int32
    Public Property Label() As Int32
        Get
            Return m_label
        End Get
        Set(ByVal value As Int32)
            m_label = value
        End Set
    End Property

    Private m_labelKey As String = String.Empty
    Public Property LabelKey() As String
        Get
            Return m_labelKey
        End Get
        Set(ByVal value As String)
            m_labelKey = value
        End Set
    End Property

    ''' <summary>
    ''' Value is typed Object, so binary serialization succeeds only if the object placed here is
    ''' itself serializable.
    ''' </summary>
    Private m_value As Object
    Public Property Value() As Object
        Get
            Return m_value
        End Get
        Set(ByVal value As Object)
            m_value = value
        End Set
    End Property

#End Region
End Class
