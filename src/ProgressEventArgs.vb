''' <summary>
''' Progress payload with a step and total as Single values, a text, a Tag for any extra object, and
''' two flags, Cancel and Interrupt, that handlers may set.
''' </summary>
Public Class ProgressEventArgs
    Inherits System.EventArgs

    Private cancelex As Boolean

    Public Property Cancel() As Boolean
        Get
            Return cancelex
        End Get
        Set(ByVal value As Boolean)
            cancelex = value
        End Set
    End Property

    Private interruptex As Boolean

    Public Property Interrupt() As Boolean
        Get
            Return interruptex
        End Get
        Set(ByVal value As Boolean)
            interruptex = value
        End Set
    End Property

    Private stepex As Single = 0

    Public Property [Step]() As Single
        Get
            Return stepex
        End Get
        Set(ByVal value As Single)
            stepex = value
        End Set
    End Property

    Private tagex As Object

    Public Property Tag() As Object
        Get
            Return tagex
        End Get
        Set(ByVal value As Object)
            tagex = value
        End Set
    End Property

    Private textex As String

    Public Property Text() As String
        Get
            Return textex
        End Get
        Set(ByVal value As String)
            textex = value
        End Set
    End Property

    Private totalex As Single

    Public Property Total() As Single
        Get
            Return totalex
        End Get
        Set(ByVal value As Single)
            totalex = value
        End Set
    End Property

#Region "constructures"
    ''' <summary>
    ''' New() chains to step 0, total 100 and empty text, with Interrupt False.
    ''' </summary>
    Public Sub New()
        Me.New(0, 100, String.Empty)
    End Sub

    ''' <summary>
    ''' The constructor parameters are Integer and widen to Single when stored, so fractional steps
    ''' can only be set through the Step property after construction.
    ''' </summary>
    Public Sub New(ByVal [step] As Integer, ByVal total As Integer, ByVal text As String)
        Me.New([step], total, text, False)
    End Sub

    Public Sub New(ByVal [step] As Integer, ByVal total As Integer, ByVal text As String, ByVal interrupt As Boolean)
        Me.Step = [step]
        Me.Total = total
        Me.Text = text
        ' Every constructor forces Cancel to False, so only a handler or a later assignment can
        ' turn it on.
        Me.Cancel = False
        Me.Interrupt = interrupt
    End Sub
#End Region

End Class
