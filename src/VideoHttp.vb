' Defers the connectivity check to HttpEx.IsConnectInternet, keeps a referer flag that defaults to
' True, and declares a progress event carrying VideoDownLoadEventArgs.
Imports PriviZo.ndUtility.System.Net
Public Class VideoHttp
    Private referer As Boolean = True

    Public Shared ReadOnly Property IsConnected() As Boolean
        Get
            Return HttpEx.IsConnectInternet()
        End Get
    End Property

    Public Sub New(bln As Boolean)
        referer = bln
    End Sub

    Public Sub New()
        referer = True
    End Sub

    Public Event ProgressChanged(ByVal sender As Object, ByVal e As VideoDownLoadEventArgs)

End Class
