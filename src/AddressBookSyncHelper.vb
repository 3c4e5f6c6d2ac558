''' <summary>
''' Connects to the default Outlook contacts folder through late-bound COM calls and reports success
''' through Enable. The constructor does all the work: it creates the application object, gets the
''' MAPI namespace, then fetches the contacts folder. Any exception or Nothing along the way leaves
''' Enable False.
''' </summary>
Public Class AddressBookSyncHelper

    Private mOutlookApp As Object = Nothing
    Private outlookNamespace As Object = Nothing
    Private contactFolders As Object = Nothing
    Private m_enable As Boolean = False

    Public ReadOnly Property Enable() As Boolean
        Get
            Return m_enable
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        Try
            mOutlookApp = CreateObject("Outlook.Application")
            If Not (mOutlookApp Is Nothing) Then
                outlookNamespace = mOutlookApp.GetNamespace("mapi")
            Else
                m_enable = False
                Exit Sub
            End If

            If Not (outlookNamespace Is Nothing) Then
                ' The folder number comes from CalendarSyncHelper's enum, so both helpers share
                ' one set of folder constants.
                contactFolders = outlookNamespace.GetDefaultFolder(CalendarSyncHelper.OlDefaultFolders.olFolderContacts)
            Else
                m_enable = False
                Exit Sub
            End If
            m_enable = True
        Catch ex As Exception
            m_enable = False
        End Try
    End Sub

    Public Event OnDataConflict As EventHandler(Of DataConflictEventArgs)
    Public Event OnExportConatct As EventHandler(Of ImOrExportEventArgs)
    Public Event OnImportConatct As EventHandler(Of ImOrExportEventArgs)

End Class
