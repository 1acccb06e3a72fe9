''' <summary>
''' Paints a progress bar by hand: a white background, a filled block whose width is Value scaled
''' against the maximum, and optional text in the inverted bar colour. Every setter and the Paint
''' handler call RePaint, which draws straight onto a CreateGraphics surface.
''' </summary>
Public Class npb
    Private _maximum As Integer = 100
    Private _value As Integer = 0
    Private Brush As SolidBrush = Brushes.Blue
    Private UserText As String = ""
    Public Property ProgressText As String
        Get
            Return UserText
        End Get
        Set(value As String)
            UserText = value
            RePaint()
        End Set
    End Property
    Public Property Maxmimu As Integer
        Get
            Return _maximum
        End Get
        Set(value As Integer)
            _maximum = value
            RePaint()
        End Set
    End Property
    Public Property Value As Integer
        Get
            Return _value
        End Get
        Set(value As Integer)
            _value = value
            RePaint()
        End Set
    End Property
    Public Property Color As Color
        Get
            Return Brush.Color
        End Get
        Set(value As Color)
            Brush = New SolidBrush(value)
            RePaint()
        End Set
    End Property
    Public Sub RePaint()
        Using g As Graphics = CreateGraphics()
            g.FillRectangle(Brushes.White, 0, 0, Width, Height)
            g.FillRectangle(Brush, 0, 0, GetW, Height)
            If UserText <> "" Then
                Using textBrush As New SolidBrush(System.Drawing.Color.FromArgb(Not Color.R, Not Color.G, Not Color.B))
                    ' The text starts ten maximum-units in, so it sits at 20 pixels on a 200-wide
                    ' bar with maximum 100.
                    g.DrawString(UserText, Font, textBrush, CInt(10 * Width / _maximum), 0)
                End Using
            End If
        End Using
    End Sub
    Public Function GetW() As Integer
        ' Value 30 against maximum 100 on a 200-pixel control gives 60 pixels. Values are not
        ' clamped, so a value above the maximum asks for a width past the edge.
        Return _value * Width / _maximum
    End Function


    Private Sub npb_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        RePaint()
    End Sub
End Class
