''' <summary>
''' Progress payload with 64-bit counts and an elapsed-time clock that starts when the instance is
''' built.
''' </summary>
Public Class ExecutingEventArgs
    Inherits System.EventArgs

    ''' <summary>
    ''' Total and Current have Friend setters, so only code in this assembly can change them;
    ''' handlers elsewhere can only read them.
    ''' </summary>
    Private total_task As Int64
    Public Property Total() As Int64
        Get
            Return total_task
        End Get
        Friend Set(ByVal value As Int64)
            total_task = value
        End Set
    End Property

    Private current_task As Int64
    Public Property Current() As Int64
        Get
            Return current_task
        End Get
        Friend Set(ByVal value As Int64)
            current_task = value
        End Set
    End Property

    Private startTime As Int32

    ''' <summary>
    ''' Milliseconds since construction, from Environment.TickCount; built at tick 1000 and read at
    ''' tick 3500, it returns 2500.
    ''' </summary>
    Public ReadOnly Property TimeLapsed() As Int32
        Get
            Return Environment.TickCount - startTime
        End Get
    End Property


    Public Sub New()
        MyClass.New(0, 0)
    End Sub

    Public Sub New(ByVal total_task As Int64, ByVal current_task As Int64)
        MyBase.New()
        Me.total_task = total_task
        Me.current_task = current_task
        startTime = Environment.TickCount
    End Sub

End Class
