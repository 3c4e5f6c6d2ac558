' Gathers the application's file locations: fixed paths under the application folder, its mobile
' subfolder and the users data folder, set once when the module is first used, plus two temp
' folders that are created on demand each time they are read.
Imports PriviZo.ndUtility
Imports PriviZo.ndUtility.System.IO
Imports PriviZo.ndUtility.System.Net
Imports PriviZo.ndUtility.System.Text
Public Module Folder
    Public ReadOnly AppFolder As String = Sys.AppFolder
    ''' <summary>
    ''' Module fields initialize in declaration order, so every path built from MobileFolder must
    ''' stay below this line, or it would be combined with Nothing.
    ''' </summary>
    Public ReadOnly MobileFolder As String = PathEx.Combine(Folder.AppFolder, "mobile\")
    Public ReadOnly DownloadPkg As String = PathEx.Combine(Folder.MobileFolder, "AppData\")
    Public ReadOnly DataFolder As String = PathEx.Combine(Sys.UsersData, "")
    Public ReadOnly BackupFolder As String = PathEx.Combine(Folder.MobileFolder, "backup\")
    Public ReadOnly ScreenSnapFolder As String = PathEx.Combine(Folder.MobileFolder, "screenSnap\")
    Public ReadOnly iPhoneIconsFolder As String = PathEx.Combine(Folder.MobileFolder, "icons\")
    Public ReadOnly PcSuiteFolder As String = PathEx.Combine(Folder.MobileFolder, "PcSuite\")
    Public ReadOnly UpdaterApp As String = PathEx.Combine(Folder.MobileFolder, "91MobileUpdater.exe")
    Public ReadOnly NewUpdaterApp As String = PathEx.Combine(Folder.MobileFolder, "91MobileUpdater_New.exe")
    Public ReadOnly NetworkErrorHtml As String = PathEx.Combine(AppSys.TempFolder, "NetworkError.html")
    Public ReadOnly ConfigIniFile As String = PathEx.Combine(Folder.MobileFolder, "config.ini")

    Public ReadOnly Property TempFolder() As String
        Get
            Dim folderPath As String = PathEx.Combine(Folder.DataFolder, "temp\")
            ' Each read checks the disk and creates the folder if it is missing, so callers can
            ' write into the returned path at once; reading ImeiTempFolder creates the temp folder
            ' first.
            If Directory.Exists(folderPath) = False Then
                Directory.CreateDirectory(folderPath)
            End If
            Return folderPath
        End Get
    End Property

    Public ReadOnly Property ImeiTempFolder() As String
        Get
            Dim folderPath As String = PathEx.Combine(Folder.TempFolder, "imei\")
            If Directory.Exists(folderPath) = False Then
                Directory.CreateDirectory(folderPath)
            End If
            Return folderPath
        End Get
    End Property

End Module
