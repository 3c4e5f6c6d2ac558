''' <summary>
''' Event data for a long-running task; only the elapsed time is exposed.
''' </summary>
Public Class LongTimeTaskEventArgs
    Inherits System.EventArgs

    Private startTime As Int32

    Public ReadOnly Property TimeLapsed() As Int32
        Get

        End Get
    End Property


    Public Sub New()
        MyBase.New()
    End Sub

End Class
