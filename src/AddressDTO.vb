''' <summary>
''' Postal address parts. Every field starts as Nothing, unlike the String.Empty defaults in
''' ContactPerson.
''' </summary>
<Serializable()> _
Public Class AddressDTO

    Private m_street As String
    Public WriteOnly Property Street() As String
        Set(ByVal value As String)
            m_street = value
        End Set
    End Property

    Private m_state As String
    Public WriteOnly Property State() As String
        Set(ByVal value As String)
            m_state = value
        End Set
    End Property

    Private m_zip As String
    Public WriteOnly Property Zip() As String
        Set(ByVal value As String)
            m_zip = value
        End Set
    End Property

    Private m_city As String
    Public WriteOnly Property City() As String
        Set(ByVal value As String)
            m_city = value
        End Set
    End Property

    Private m_countryCode As String
    Public WriteOnly Property CountryCode() As String
        Set(ByVal value As String)
            m_countryCode = value
        End Set
    End Property

    ''' <summary>
    ''' Country and CountryCode are stored independently; nothing keeps them consistent.
    ''' </summary>
    Private m_country As String
    Public WriteOnly Property Country() As String
        Set(ByVal value As String)
            m_country = value
        End Set
    End Property

End Class
