''' <summary>
''' Stand-in for the maker's PriviZo.ndUtility library, which can't be had here. It holds only the
''' members that PriviZondUtilityPlus calls, each doing its work with the framework.
''' </summary>
Public Class Sys
    ''' <summary>
    ''' The folder the application runs from, ending with a separator.
    ''' </summary>
    Public Shared ReadOnly Property AppFolder() As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    ''' <summary>
    ''' The user's roaming data folder.
    ''' </summary>
    Public Shared ReadOnly Property UsersData() As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        End Get
    End Property
End Class

Public Class AppSys
    ''' <summary>
    ''' The system's temp folder.
    ''' </summary>
    Public Shared ReadOnly Property TempFolder() As String
        Get
            Return Path.GetTempPath()
        End Get
    End Property
End Class

''' <summary>
''' The address the connection checks use. A caller may point it at its own server.
''' </summary>
Public Module Settings
    ''' <summary>
    ''' Http.IsConnected posts here and HttpEx.IsConnectInternet connects here; by default this
    ''' machine.
    ''' </summary>
    Public index_x2_test_url As String = "http://localhost/"
End Module

Namespace System.IO
    Public Class PathEx
        Public Shared Function Combine(ByVal path1 As String, ByVal path2 As String) As String
            Return Path.Combine(path1, path2)
        End Function
    End Class
End Namespace

Namespace System.Net
    Public Class HttpEx
        ''' <summary>
        ''' True when a TCP connection to the host and port of index_x2_test_url opens.
        ''' </summary>
        Public Shared Function IsConnectInternet() As Boolean
            Dim address As New Uri(index_x2_test_url)
            Try
                Using client As New TcpClient()
                    client.Connect(address.Host, address.Port)
                    Return client.Connected
                End Using
            Catch ex As SocketException
                Return False
            End Try
        End Function
    End Class
End Namespace
