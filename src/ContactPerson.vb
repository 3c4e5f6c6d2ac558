Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ComponentModel

''' <summary>
''' Contact record exchanged between Outlook and the phone. It is Serializable, so binary formatting
''' writes private field names. Renaming a field breaks reading data written before the rename, and
''' every field type, Photo and PropertyDTO included, must stay serializable.
''' </summary>
<Serializable()> _
Public Class ContactPerson

#Region " Member-variables "

    ''' <summary>
    ''' -1 is the value before any ID is assigned.
    ''' </summary>
    Private m_ID As Integer = -1
    Public WriteOnly Property ID() As Integer
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Text fields start as String.Empty, not Nothing, so an unset name is empty text.
    ''' </summary>
    Private m_groupName As String = String.Empty
    Public WriteOnly Property GroupName() As String
        Set(ByVal value As String)
            m_groupName = value
        End Set
    End Property

    Private m_firstName As String = String.Empty
    Public WriteOnly Property FirstName() As String
        Set(ByVal value As String)
            m_firstName = value
        End Set
    End Property

    Private m_lastName As String = String.Empty
    Public WriteOnly Property LastName() As String
        Set(ByVal value As String)
            m_lastName = value
        End Set
    End Property

    Private m_middleName As String = String.Empty
    Public WriteOnly Property MiddleName() As String
        Set(ByVal value As String)
            m_middleName = value
        End Set
    End Property

    Private m_firstPhonetic As String = String.Empty
    Public WriteOnly Property FirstPhonetic() As String
        Set(ByVal value As String)
            m_firstPhonetic = value
        End Set
    End Property

    Private m_middlePhonetic As String = String.Empty
    Public WriteOnly Property MiddlePhonetic() As String
        Set(ByVal value As String)
            m_middlePhonetic = value
        End Set
    End Property

    Private m_lastPhonetic As String = String.Empty
    Public WriteOnly Property LastPhonetic() As String
        Set(ByVal value As String)
            m_lastPhonetic = value
        End Set
    End Property

    Private m_nickName As String = String.Empty
    Public WriteOnly Property NickName() As String
        Set(ByVal value As String)
            m_nickName = value
        End Set
    End Property

    Private m_suffix As String = String.Empty
    Public WriteOnly Property Suffix() As String
        Set(ByVal value As String)
            m_suffix = value
        End Set
    End Property

    Private m_prefix As String = String.Empty
    Public WriteOnly Property Prefix() As String
        Set(ByVal value As String)
            m_prefix = value
        End Set
    End Property

    Private m_organization As String = String.Empty
    Public WriteOnly Property Organization() As String
        Set(ByVal value As String)
            m_organization = value
        End Set
    End Property

    Private m_department As String = String.Empty
    Public WriteOnly Property Department() As String
        Set(ByVal value As String)
            m_department = value
        End Set
    End Property

    Private m_jobTitle As String = String.Empty
    Public WriteOnly Property JobTitle() As String
        Set(ByVal value As String)
            m_jobTitle = value
        End Set
    End Property

    Private m_note As String = String.Empty
    Public WriteOnly Property Note() As String
        Set(ByVal value As String)
            m_note = value
        End Set
    End Property

    Private m_kind As Integer = 0
    Public WriteOnly Property Kind() As Integer
        Set(ByVal value As Integer)
            m_kind = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable so that an unknown birthday stays Nothing; a plain Date would fall back to its
    ''' minimum value.
    ''' </summary>
    Private m_birthday As Nullable(Of Date) = Nothing
    Public WriteOnly Property Birthday() As Nullable(Of Date)
        Set(ByVal value As Nullable(Of Date))
            m_birthday = value
        End Set
    End Property

    ''' <summary>
    ''' Both timestamps stay Nothing until set; nothing here fills them from the clock.
    ''' </summary>
    Private m_creationTime As Nullable(Of Date) = Nothing
    Public WriteOnly Property CreationTime() As Nullable(Of Date)
        Set(ByVal value As Nullable(Of Date))
            m_creationTime = value
        End Set
    End Property

    Private m_lastModificationTime As Nullable(Of Date) = Nothing
    Public WriteOnly Property LastModificationTime() As Nullable(Of Date)
        Set(ByVal value As Nullable(Of Date))
            m_lastModificationTime = value
        End Set
    End Property

    Private m_compositeNameFallback As String = String.Empty
    Public WriteOnly Property CompositeNameFallback() As String
        Set(ByVal value As String)
            m_compositeNameFallback = value
        End Set
    End Property

    ''' <summary>
    ''' Photo, Phote_Src and Photo_Thumbnail are separate slots. Each stays Nothing until assigned,
    ''' and none is derived from another.
    ''' </summary>
    Private m_photo As Photo = Nothing
    Public WriteOnly Property Photo() As Photo
        Set(ByVal value As Photo)
            m_photo = value
        End Set
    End Property

    Private m_phote_Src As Photo = Nothing
    ''' <summary>
    ''' Phote_Src is the public name as spelled; changing it changes the API for callers.
    ''' </summary>
    Public WriteOnly Property Phote_Src() As Photo
        Set(ByVal value As Photo)
            m_phote_Src = value
        End Set
    End Property

    Private m_photo_Thumbnail As Photo = Nothing
    Public WriteOnly Property Photo_Thumbnail() As Photo
        Set(ByVal value As Photo)
            m_photo_Thumbnail = value
        End Set
    End Property

    ''' <summary>
    ''' Created with the object and never replaced, since the property has no setter.
    ''' </summary>
    Private m_propertyList As New List(Of PropertyDTO)()
    Public ReadOnly Property PropertyList() As List(Of PropertyDTO)
        Get
        End Get
    End Property

#End Region

End Class
