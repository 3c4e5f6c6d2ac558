Imports PriviZo.ndUtility
Imports PriviZo.ndUtility.System
Imports Microsoft.VisualBasic.FileIO

Partial Public Class ExcelTool
    Implements IDisposable
    ''' <summary>
    ''' Held as Object, so calls on them are bound only at run time.
    ''' </summary>
    Private xlApp As Object = Nothing
    Private xlBooks As Object = Nothing
    Private xlSheet As Object = Nothing
    Protected disposed As Boolean = False

    ''' <summary>
    ''' Quits Excel if it was started and lets go of the objects held.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposed Then
            If xlApp IsNot Nothing Then xlApp.Quit()
            xlSheet = Nothing
            xlBooks = Nothing
            xlApp = Nothing
            disposed = True
        End If
    End Sub

End Class
