''' <summary>
''' Event payload whose only content is the milliseconds elapsed, per Environment.TickCount, since
''' the instance was constructed.
''' </summary>
Public Class LongTimeTaskEventArgs
    Inherits System.EventArgs

    Private startTime As Int32

    Public ReadOnly Property TimeLapsed() As Int32
        Get
            Return Environment.TickCount - startTime
        End Get
    End Property


    Public Sub New()
        MyBase.New()
        startTime = Environment.TickCount
    End Sub

End Class
