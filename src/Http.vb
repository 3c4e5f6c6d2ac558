' Holds a referer flag set by the constructors (True by default), declares a progress event
' carrying DownLoadEventArgs, and offers a shared connectivity test.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports PriviZo.ndUtility
Imports PriviZo.ndUtility.System.IO
Imports PriviZo.ndUtility.System.Net
Imports PriviZo.ndUtility.System.Text

Public Class Http
    Private referer_ndLink As String = "http://store.example"
    Private referer As Boolean = True

    Public Shared ReadOnly Property IsConnected() As Boolean
        Get
            Dim request As HttpWebRequest = CType(WebRequest.Create(index_x2_test_url), HttpWebRequest)
            request.AllowAutoRedirect = True
            request.CookieContainer = New CookieContainer()
            request.Method = "POST"
            request.Timeout = 1000 * 5
            ' The test sends a POST with a 5-second timeout; any exception, including a timeout or
            ' an HTTP error status, makes IsConnected return False.
            Try
                Dim response As HttpWebResponse = CType(request.GetResponse, HttpWebResponse)
                ' The response is closed at once, since only its success matters.
                response.Close()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Public Sub New(bln As Boolean)
        referer = bln
    End Sub

    Public Sub New()
        referer = True
    End Sub

    Public Event ProgressChanged(ByVal sender As Object, ByVal e As DownLoadEventArgs)

End Class
