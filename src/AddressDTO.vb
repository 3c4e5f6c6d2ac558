''' <summary>
''' Postal address parts. Every field starts as Nothing, unlike the String.Empty defaults in
''' ContactPerson.
''' </summary>
<Serializable()> _
Public Class AddressDTO

    ''' <summary>
    ''' The private m_ fields, not the properties, are what runtime serialization writes for a
    ''' Serializable class, so renaming a field changes the serialized form.
    ''' </summary>
    Private m_street As String
    Public Property Street() As String
        Get
            Return m_street
        End Get
        Set(ByVal value As String)
            ' Each setter stores the value exactly as given, with no trimming or validation, so
            ' Nothing and an empty string stay distinct.
            m_street = value
        End Set
    End Property

    Private m_state As String
    Public Property State() As String
        Get
            Return m_state
        End Get
        Set(ByVal value As String)
            m_state = value
        End Set
    End Property

    Private m_zip As String
    ''' <summary>
    ''' Zip is held as a String, so leading zeros and non-digit postal codes are kept as entered.
    ''' </summary>
    Public Property Zip() As String
        Get
            Return m_zip
        End Get
        Set(ByVal value As String)
            m_zip = value
        End Set
    End Property

    Private m_city As String
    Public Property City() As String
        Get
            Return m_city
        End Get
        Set(ByVal value As String)
            m_city = value
        End Set
    End Property

    Private m_countryCode As String
    ''' <summary>
    ''' CountryCode is not checked for length, case or format; any string is accepted.
    ''' </summary>
    Public Property CountryCode() As String
        Get
            Return m_countryCode
        End Get
        Set(ByVal value As String)
            m_countryCode = value
        End Set
    End Property

    ''' <summary>
    ''' Country and CountryCode are stored independently; nothing keeps them consistent.
    ''' </summary>
    Private m_country As String
    Public Property Country() As String
        Get
            Return m_country
        End Get
        Set(ByVal value As String)
            m_country = value
        End Set
    End Property

End Class
