''' <summary>
''' Checks that Folder builds each path under the application, roaming data or temp folder, and that
''' reading the temp folder properties creates their directories.
''' </summary>
Public Class FolderTests

    <Fact>
    Public Sub PathsLieUnderTheAppAndUserFoldersAndTempFoldersAreMadeOnRead()
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory, Folder.AppFolder)
        Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mobile\"), Folder.MobileFolder)
        Assert.Equal(Path.Combine(Folder.MobileFolder, "config.ini"), Folder.ConfigIniFile)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Folder.DataFolder)
        Assert.Equal(Path.Combine(Path.GetTempPath(), "NetworkError.html"), Folder.NetworkErrorHtml)

        Dim imei As String = Path.Combine(Folder.DataFolder, "temp\", "imei\")
        ' Deleting first means the Exists check below can pass only if reading ImeiTempFolder made
        ' the folder again.
        If Directory.Exists(imei) Then Directory.Delete(imei, True)
        Assert.Equal(imei, Folder.ImeiTempFolder)
        Assert.True(Directory.Exists(Folder.TempFolder))
        Assert.True(Directory.Exists(imei))
    End Sub

End Class
