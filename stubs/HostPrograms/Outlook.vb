''' <summary>
''' Plain stand-in for Outlook's automation object, which these machines lack. There is no COM here:
''' CreateObject("Outlook.Application") makes this class by its full name when its assembly lies in
''' the application's folder. It holds only what AddressBookSyncHelper and CalendarSyncHelper call.
''' </summary>
Namespace Outlook
    Public Class Application
        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            Return New [NameSpace]()
        End Function
    End Class

    Public Class [NameSpace]
        ''' <summary>
        ''' The session is the namespace itself.
        ''' </summary>
        Public ReadOnly Property Session() As [NameSpace]
            Get
                Return Me
            End Get
        End Property

        Public Function GetDefaultFolder(ByVal folderType As Integer) As MAPIFolder
            Return New MAPIFolder()
        End Function
    End Class

    ''' <summary>
    ''' An empty folder; the helpers call nothing on it.
    ''' </summary>
    Public Class MAPIFolder
    End Class
End Namespace
