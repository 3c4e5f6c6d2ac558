Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' One typed contact value (kind, label and value) of the kind kept in ContactPerson.PropertyList.
''' </summary>
<Serializable()> _
Public Class PropertyDTO

#Region " Member variables "

    ''' <summary>
    ''' Each new instance gets a fresh GUID string. Binary deserialization does not run field
    ''' initializers, so a deserialized instance keeps its stored id.
    ''' </summary>
    Private m_uniqueId As String = Guid.NewGuid().ToString()
    Public WriteOnly Property UniqueId() As String
        Set(ByVal value As String)
            m_uniqueId = value
        End Set
    End Property

    ''' <summary>
    ''' -1 until a UID is assigned.
    ''' </summary>
    Private m_UID As Integer = -1
    Public WriteOnly Property UID() As Integer
        Set(ByVal value As Integer)
            m_UID = value
        End Set
    End Property

    Private m_property As PropertyTypes = PropertyTypes.Unknow
    Public WriteOnly Property [Property]() As PropertyTypes
        Set(ByVal value As PropertyTypes)
            m_property = value
        End Set
    End Property

    Private m_label As Int32
    Public WriteOnly Property Label() As Int32
        Set(ByVal value As Int32)
            m_label = value
        End Set
    End Property

    Private m_labelKey As String = String.Empty
    Public WriteOnly Property LabelKey() As String
        Set(ByVal value As String)
            m_labelKey = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as Object. Whatever is stored here must itself be serializable for the DTO to
    ''' serialize.
    ''' </summary>
    Private m_value As Object
    Public WriteOnly Property Value() As Object
        Set(ByVal value As Object)
            m_value = value
        End Set
    End Property

#End Region
End Class
