Public Class DBListView

    ''' <summary>
    ''' Exposes the protected DoubleBuffered flag, which the constructor already turns on.
    ''' </summary>
    Public Property EnableDoubleBuffering() As Boolean
        Get
            Return Me.DoubleBuffered
        End Get
        Set(ByVal value As Boolean)

            Me.DoubleBuffered = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DoubleBuffered = True

    End Sub

End Class
