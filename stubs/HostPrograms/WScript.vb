''' <summary>
''' Plain stand-in for the Windows Script Host's WScript.Shell object, which these machines lack.
''' There is no COM here: CreateObject("WScript.Shell") makes this class by its full name when its
''' assembly lies in the application's folder. WshShortcut only makes and releases it, so it holds
''' no members.
''' </summary>
Namespace WScript
    Public Class Shell
    End Class
End Namespace
