''' <summary>
''' Mirrors a handful of Outlook enumeration values and, on construction, binds to the default
''' calendar folder through late-bound COM calls, exposing success through Enable. Unlike the
''' address book helper, a missing application or namespace does not exit early. The namespace check
''' simply skips the folder lookup, so Enable stays at its False default.
''' </summary>
Public Class CalendarSyncHelper

    ''' <summary>
    ''' Each day is a distinct power of two, so days can be combined with Or; Monday Or Wednesday is
    ''' 2 + 8 = 10.
    ''' </summary>
    Public Enum OlDaysOfWeek
        olSunday = 1
        olMonday = 2
        olTuesday = 4
        olWednesday = 8
        olThursday = 16
        olFriday = 32
        olSaturday = 64
    End Enum
    'OlDaysOfWeek

    Public Enum OlDefaultFolders
        olFolderCalendar = 9
        olFolderContacts = 10
        olFolderTasks = 13
        olFolderCities = 101
        olFolderInfrared = 102
    End Enum
    'OlDefaultFolders

    Public Enum OlItemType
        olAppointmentItem = 1
        olContactItem = 2
        olTaskItem = 3
        olCityItem = 102
    End Enum
    'OlItemType

    Public Enum OlRecurrenceType
        ''' <summary>
        ''' The hex literal &amp;HFFFFFFFF is the Integer -1, so this member sorts below every other
        ''' recurrence value.
        ''' </summary>
        olRecursOnce = &HFFFFFFFF
        olRecursDaily = 0
        olRecursWeekly = 1
        olRecursMonthly = 2
        olRecursMonthNth = 3
        olRecursYearly = 5
        olRecursYearNth = 6
    End Enum
    'OlRecurrenceType


    Private mOutlookApp As Object = Nothing
    Private mOutlookNamespace As Object = Nothing
    Private mCalendarFolders As Object = Nothing
    Private m_enable As Boolean = False

    Public ReadOnly Property Enable
        Get
            Return m_enable
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        Try
            mOutlookApp = CreateObject("Outlook.Application")
            If Not (mOutlookApp Is Nothing) Then
                mOutlookNamespace = mOutlookApp.GetNamespace("mapi")
            End If

            If Not mOutlookNamespace Is Nothing Then
                mCalendarFolders = mOutlookNamespace.Session.GetDefaultFolder(OlDefaultFolders.olFolderCalendar)
                m_enable = True
            End If
        Catch ex As Exception
            m_enable = False
        End Try
    End Sub

    Public Event ExportCalendar As EventHandler(Of ImOrExportEventArgs)
    Public Event ImportCalendar As EventHandler(Of ImOrExportEventArgs)

End Class
