''' <summary>
''' Checks that both sync helpers report Enable when CreateObject finds the Outlook classes in the
''' application folder, and report false without throwing when it does not. It also checks that
''' WshShortcut makes and releases its shell, and that ExcelTool's Dispose can run twice. The
''' no-Outlook case runs in a separate AppDomain whose base folder holds only the copied assemblies.
''' Its results come back through the domain's named data slots.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub ContactsHelperConnectsToOutlook()
        Assert.True(New AddressBookSyncHelper().Enable)
    End Sub

    <Fact>
    Public Sub CalendarHelperConnectsToOutlook()
        Assert.True(New CalendarSyncHelper().Enable)
    End Sub

    ''' <summary>
    ''' CreateObject looks for the stand-ins in the application's folder, so a domain whose folder
    ''' lacks them has no Outlook and no Windows Script Host.
    ''' </summary>
    <Fact>
    Public Sub WithoutOutlookTheHelpersAreNotEnabledAndDoNotThrow()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        ' Only these three assemblies are copied, which is enough for the new domain to load the
        ' helpers and this test method.
        For Each name As String In {"PriviZondUtilityPlus.dll", "PriviZo.ndUtility.dll", "PriviZondUtilityPlus.Tests.dll"}
            IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(folder, name))
        Next
        Dim domain As AppDomain = AppDomain.CreateDomain("no Outlook", Nothing, New AppDomainSetup() With {.ApplicationBase = folder})
        Try
            ' The callback runs inside the new domain and returns nothing, so it leaves its
            ' results as Booleans under named keys that GetData reads back here.
            domain.DoCallBack(AddressOf MakeHelpersWithoutOutlook)
            Assert.Equal(False, domain.GetData("contacts"))
            Assert.Equal(False, domain.GetData("calendar"))
            Assert.Equal(True, domain.GetData("shortcut failed"))
        Finally
            AppDomain.Unload(domain)
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Sub MakeHelpersWithoutOutlook()
        AppDomain.CurrentDomain.SetData("contacts", New AddressBookSyncHelper().Enable)
        AppDomain.CurrentDomain.SetData("calendar", New CalendarSyncHelper().Enable)
        Try
            Dim shortcut As New WshShortcut()
            AppDomain.CurrentDomain.SetData("shortcut failed", False)
        Catch ex As Exception
            AppDomain.CurrentDomain.SetData("shortcut failed", True)
        End Try
    End Sub

    <Fact>
    Public Sub ShortcutMakesAShellAndReleasesItOnDispose()
        ' gComIWshShell3 is private, so reflection reads it before and after Dispose; afterwards
        ' it must be Nothing.
        Dim shell As FieldInfo = GetType(WshShortcut).GetField("gComIWshShell3", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim shortcut As New WshShortcut()
        Assert.Equal("WScript.Shell", shell.GetValue(shortcut).GetType().FullName)
        shortcut.Dispose()
        Assert.Null(shell.GetValue(shortcut))
    End Sub

    Private Class ExcelToolProbe
        Inherits ExcelTool
        Public ReadOnly Property IsDisposed() As Boolean
            Get
                Return disposed
            End Get
        End Property
    End Class

    <Fact>
    Public Sub ExcelToolIsDisposedOnce()
        Dim tool As New ExcelToolProbe()
        Assert.False(tool.IsDisposed)
        ' The second Dispose must not throw, and disposed stays true.
        tool.Dispose()
        tool.Dispose()
        Assert.True(tool.IsDisposed)
    End Sub

End Class
