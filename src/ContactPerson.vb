' Defines a contact record as a plain serializable data holder: a fixed set of name, organization,
' note and date fields, three independent photo slots, and an open-ended list of PropertyDTO
' entries for anything without its own field. No member validates or links to another; each
' property reads and writes its own backing field. Because the class is marked Serializable,
' binary serialization walks every field, so Photo and PropertyDTO, which are marked too, travel
' along with the contact.
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ComponentModel

''' <summary>
''' Serializable makes BinaryFormatter copy all fields, private ones included, so adding a field of
''' a type that is not serializable would make serializing a contact throw.
''' </summary>
<Serializable()> _
Public Class ContactPerson

#Region " Member-variables "

    ''' <summary>
    ''' An unset contact reads -1, not 0, so a test for a contact that has not been given an ID must
    ''' compare with -1.
    ''' </summary>
    Private m_ID As Integer = -1
    Public Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Every string field starts as String.Empty, so a new contact returns empty strings rather
    ''' than Nothing; only an explicit assignment of Nothing can make a getter return Nothing.
    ''' </summary>
    Private m_groupName As String = String.Empty
    Public Property GroupName() As String
        Get
            Return m_groupName
        End Get
        Set(ByVal value As String)
            m_groupName = value
        End Set
    End Property

    Private m_firstName As String = String.Empty
    Public Property FirstName() As String
        Get
            Return m_firstName
        End Get
        Set(ByVal value As String)
            m_firstName = value
        End Set
    End Property

    Private m_lastName As String = String.Empty
    Public Property LastName() As String
        Get
            Return m_lastName
        End Get
        Set(ByVal value As String)
            m_lastName = value
        End Set
    End Property

    Private m_middleName As String = String.Empty
    Public Property MiddleName() As String
        Get
            Return m_middleName
        End Get
        Set(ByVal value As String)
            m_middleName = value
        End Set
    End Property

    Private m_firstPhonetic As String = String.Empty
    Public Property FirstPhonetic() As String
        Get
            Return m_firstPhonetic
        End Get
        Set(ByVal value As String)
            m_firstPhonetic = value
        End Set
    End Property

    Private m_middlePhonetic As String = String.Empty
    Public Property MiddlePhonetic() As String
        Get
            Return m_middlePhonetic
        End Get
        Set(ByVal value As String)
            m_middlePhonetic = value
        End Set
    End Property

    Private m_lastPhonetic As String = String.Empty
    Public Property LastPhonetic() As String
        Get
            Return m_lastPhonetic
        End Get
        Set(ByVal value As String)
            m_lastPhonetic = value
        End Set
    End Property

    Private m_nickName As String = String.Empty
    Public Property NickName() As String
        Get
            Return m_nickName
        End Get
        Set(ByVal value As String)
            m_nickName = value
        End Set
    End Property

    Private m_suffix As String = String.Empty
    Public Property Suffix() As String
        Get
            Return m_suffix
        End Get
        Set(ByVal value As String)
            m_suffix = value
        End Set
    End Property

    Private m_prefix As String = String.Empty
    Public Property Prefix() As String
        Get
            Return m_prefix
        End Get
        Set(ByVal value As String)
            m_prefix = value
        End Set
    End Property

    Private m_organization As String = String.Empty
    Public Property Organization() As String
        Get
            Return m_organization
        End Get
        Set(ByVal value As String)
            m_organization = value
        End Set
    End Property

    Private m_department As String = String.Empty
    Public Property Department() As String
        Get
            Return m_department
        End Get
        Set(ByVal value As String)
            m_department = value
        End Set
    End Property

    Private m_jobTitle As String = String.Empty
    Public Property JobTitle() As String
        Get
            Return m_jobTitle
        End Get
        Set(ByVal value As String)
            m_jobTitle = value
        End Set
    End Property

    Private m_note As String = String.Empty
    Public Property Note() As String
        Get
            Return m_note
        End Get
        Set(ByVal value As String)
            m_note = value
        End Set
    End Property

    ''' <summary>
    ''' Kind is a bare Integer with no enum or range check, so any value is stored as given; it
    ''' defaults to 0.
    ''' </summary>
    Private m_kind As Integer = 0
    Public Property Kind() As Integer
        Get
            Return m_kind
        End Get
        Set(ByVal value As Integer)
            m_kind = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable dates start without a value; callers must test HasValue before reading Value, which
    ''' throws InvalidOperationException when the date is absent.
    ''' </summary>
    Private m_birthday As Nullable(Of Date) = Nothing
    Public Property Birthday() As Nullable(Of Date)
        Get
            Return m_birthday
        End Get
        Set(ByVal value As Nullable(Of Date))
            m_birthday = value
        End Set
    End Property

    Private m_creationTime As Nullable(Of Date) = Nothing
    Public Property CreationTime() As Nullable(Of Date)
        Get
            Return m_creationTime
        End Get
        Set(ByVal value As Nullable(Of Date))
            m_creationTime = value
        End Set
    End Property

    Private m_lastModificationTime As Nullable(Of Date) = Nothing
    Public Property LastModificationTime() As Nullable(Of Date)
        Get
            Return m_lastModificationTime
        End Get
        Set(ByVal value As Nullable(Of Date))
            m_lastModificationTime = value
        End Set
    End Property

    ''' <summary>
    ''' Stored separately from the name parts; nothing here builds it from FirstName, MiddleName or
    ''' LastName, so it changes only when set directly.
    ''' </summary>
    Private m_compositeNameFallback As String = String.Empty
    Public Property CompositeNameFallback() As String
        Get
            Return m_compositeNameFallback
        End Get
        Set(ByVal value As String)
            m_compositeNameFallback = value
        End Set
    End Property

    ''' <summary>
    ''' Photo, Phote_Src and Photo_Thumbnail are three separate references that start as Nothing.
    ''' Setting one leaves the others untouched, and the same Photo object may be assigned to more
    ''' than one of them.
    ''' </summary>
    Private m_photo As Photo = Nothing
    Public Property Photo() As Photo
        Get
            Return m_photo
        End Get
        Set(ByVal value As Photo)
            m_photo = value
        End Set
    End Property

    Private m_phote_Src As Photo = Nothing
    Public Property Phote_Src() As Photo
        Get
            Return m_phote_Src
        End Get
        Set(ByVal value As Photo)
            m_phote_Src = value
        End Set
    End Property

    Private m_photo_Thumbnail As Photo = Nothing
    Public Property Photo_Thumbnail() As Photo
        Get
            Return m_photo_Thumbnail
        End Get
        Set(ByVal value As Photo)
            m_photo_Thumbnail = value
        End Set
    End Property

    ''' <summary>
    ''' This initializer creates the list per instance, so each contact owns its own list. Because
    ''' the property is read-only, the list cannot be replaced, but it can still be filled or
    ''' cleared through Add, Remove or Clear.
    ''' </summary>
    Private m_propertyList As New List(Of PropertyDTO)()
    Public ReadOnly Property PropertyList() As List(Of PropertyDTO)
        Get
            Return m_propertyList
        End Get
    End Property

#End Region

End Class
