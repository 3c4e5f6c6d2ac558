''' <summary>
''' Checks that UrlDecoder keeps a url with the prefix used below and returns each value
''' percent-decoded by its key, or an empty string for an absent key. A url without that prefix
''' keeps and decodes nothing.
''' </summary>
Public Class UrlDecoderTests

    <Fact>
    Public Sub DecodesEachValueByItsKey()
        Dim decoder As New UrlDecoder("91mobile:action=install&name=My%20App&id=42")
        Assert.Equal("91mobile:action=install&name=My%20App&id=42", decoder.Url)
        Assert.Equal("install", decoder.GetValue("action"))
        Assert.Equal("My App", decoder.GetValue("name"))
        Assert.Equal("42", decoder.GetValue("id"))
        Assert.Equal("", decoder.GetValue("missing"))
    End Sub

    <Fact>
    Public Sub AUrlWithoutTheMarkIsNotDecoded()
        Dim decoder As New UrlDecoder("http://example.invalid/?action=install")
        Assert.Equal("", decoder.Url)
        Assert.Equal("", decoder.GetValue("action"))
    End Sub

End Class
