''' <summary>
''' Draws a horizontal strip where each stored index from zero to Maximum becomes a vertical bar at
''' a proportional x position. Main points use the chosen brush and sub-points use its inverted
''' colour. AddPoint and AddSubPoint paint one bar at once. Paint, Resize and the setters redraw
''' every stored point through PaintMe, which uses the same position and width formulas.
''' </summary>
Public Class PieceIndexView

    Private il As New List(Of Integer)
    Private il2 As New List(Of Integer)
    Private maxim As Integer = 100
    Private bc As Color = Color.White
    Private brush As SolidBrush = Brushes.Indigo
    Private brush2 As SolidBrush = Brushes.Yellow
    Public Property BrushColor As Color
        Get
            Return brush.Color
        End Get
        Set(value As Color)
            brush = New SolidBrush(value)
            ' Not on each Byte channel gives 255 minus that channel, so red 200 becomes 55 in the
            ' sub-point brush.
            brush2 = New SolidBrush(System.Drawing.Color.FromArgb(Not value.R, Not value.G, Not value.B))
        End Set
    End Property
    Public Property Maximum As Integer
        Get
            Return maxim
        End Get
        Set(value As Integer)
            maxim = value
            ' Only the main list is replaced, so sub-points stay and are redrawn at positions
            ' scaled to the new maximum.
            il = New List(Of Integer)
            Using g As Graphics = CreateGraphics()
                PaintMe(g)
            End Using
        End Set
    End Property
    Public Property PanelBackColor As Color
        Get
            Return BackColor
        End Get
        Set(value As Color)
            ' The stored colour is applied as BackColor only when PaintMe next runs.
            bc = value
            Using g As Graphics = CreateGraphics()
                PaintMe(g)
            End Using
        End Set
    End Property
    Public Property Points As List(Of Integer)
        Get
            Return il
        End Get
        Set(value As List(Of Integer))
            il = value
        End Set
    End Property
    Public Sub AddPoint(ByVal i As Integer)
        ' Only the upper bound is checked, and an index already present is skipped so that each
        ' one is drawn once.
        If i > maxim Then Throw New ArgumentException("Point cannot be bigger than maximum")
        If il.IndexOf(i) = -1 Then
            il.Add(i)
            Using g As Graphics = CreateGraphics()
                PaintPoint(g, i)
            End Using
        End If
    End Sub
    Public Sub AddSubPoint(ByVal i As Integer)
        If i > maxim Then Throw New ArgumentException("Point cannot be bigger than maximum")
        ' The duplicate test looks in the main list, so a sub-point that matches a main point is
        ' dropped.
        If il.IndexOf(i) = -1 Then
            il2.Add(i)
            Using g As Graphics = CreateGraphics()
                PaintSubPoint(g, i)
            End Using
        End If
    End Sub
    Public Sub FakeFill()
        il.Clear()
        Using g As Graphics = CreateGraphics()
            g.FillRectangle(brush, 0, 0, Width, Height)
        End Using
    End Sub
    Public Sub Empty()
        il.Clear()
        il2.Clear()
        Using g As Graphics = CreateGraphics()
            g.FillRectangle(Brushes.White, 0, 0, Width, Height)
        End Using
    End Sub
    Private Sub PieceIndexView_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        PaintMe(e.Graphics)
    End Sub
    Public Sub PaintMe(e As Graphics)
        BackColor = bc
        ' The division is truncated and one pixel is added so that neighbouring bars overlap
        ' rather than leave gaps: width 250 over maximum 100 gives 2.5, then 3.
        Dim pieceWidth As Integer = Fix(Width / maxim) + 1
        For Each i As Integer In il
            e.FillRectangle(brush, GetRelativePoint(i), 0, pieceWidth, Height)
        Next
        For Each i As Integer In il2
            e.FillRectangle(brush2, GetRelativePoint(i), 0, pieceWidth, Height)
        Next
    End Sub
    Public Sub PaintPoint(e As Graphics, x As Integer)
        BackColor = bc
        Dim pieceWidth As Integer = Fix(Width / maxim) + 1
        e.FillRectangle(brush, GetRelativePoint(x), 0, pieceWidth, Height)
    End Sub

    Public Sub PaintSubPoint(e As Graphics, x As Integer)
        BackColor = bc
        Dim pieceWidth As Integer = Fix(Width / maxim) + 1
        e.FillRectangle(brush2, GetRelativePoint(x), 0, pieceWidth, Height)
    End Sub
    Private Function GetRelativePoint(i As Integer) As Integer
        ' The division here is floating point and the result is rounded on return: index 37 of 100
        ' on a 250-pixel strip gives 92.5, stored as 92.
        Return i / maxim * Size.Width
    End Function

    Private Sub PieceIndexView_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' The strip is blanked and its kept points are drawn again at the new size.
        Using g As Graphics = CreateGraphics()
            g.FillRectangle(Brushes.White, 0, 0, Width, Height)
            PaintMe(g)
        End Using
    End Sub
End Class
