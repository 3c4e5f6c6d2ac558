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

End Class
