' Creates a WScript.Shell COM object for each instance and shares one KeysConverter among all
' instances; Dispose drops both COM references.
Partial Public Class WshShortcut
    Implements IDisposable
    'WshShortcut
    Private gComIWshShortcut As Object
    Private gComIWshShell3 As Object = CreateObject("WScript.Shell")
    Private Shared KeysConverter As New System.Windows.Forms.KeysConverter() 'For Hotkeys

    Public Sub Dispose() Implements IDisposable.Dispose
        gComIWshShortcut = Nothing
        gComIWshShell3 = Nothing
    End Sub

End Class
