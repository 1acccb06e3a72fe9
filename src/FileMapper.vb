' Draws a strip where each stored MapPoint fills a vertical bar at its index, scaled to the
' control's width. PaintPoint records a point and draws it at once, while Paint and Resize redraw
' every point recorded in il.
Imports System.Drawing
Imports System.Math
Imports Microsoft.VisualBasic.FileIO

Public Class FileMapper

    ''' <summary>
    ''' Points kept for repainting; cleared whenever Maximum changes.
    ''' </summary>
    Dim il As New List(Of MapPoint)
    Dim maxim As Integer = 100
    Dim bc As Color = Color.White
    Public Property Maximum() As Integer
        Get
            Return maxim
        End Get
        Set(ByVal value As Integer)
            maxim = value
            il.Clear()
            Using g As Graphics = Me.CreateGraphics
                PaintMe(g)
            End Using
        End Set
    End Property
    Public Property PanelBackColor() As Color
        Get
            Return Me.BackColor
        End Get
        Set(ByVal value As Color)
            bc = value
            Using g As Graphics = Me.CreateGraphics
                PaintMe(g)
            End Using
        End Set
    End Property
    Public Sub Empty()
        Using g As Graphics = Me.CreateGraphics
            g.FillRectangle(Brushes.White, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub FileMapper_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        PaintMe(e.Graphics)
    End Sub
    Public Sub PaintMe(ByVal e As Graphics)

        Me.BackColor = bc

        ' Bar width is one index's share of the width plus a pixel, e.g. width 400 and maximum 20
        ' give 21, so neighboring bars overlap instead of leaving gaps.
        Dim act As Integer = (Fix(Me.Width / maxim) + 1)
        For Each mppoint As MapPoint In il
            Using b As New SolidBrush(mppoint.Color)
                e.FillRectangle(b, GetRelativePoint(mppoint.Index), 0, act, Me.Height)
            End Using
        Next
    End Sub

    Public Sub PaintPoint(ByVal x As Integer, ByVal c As Color)
        Me.BackColor = bc
        Dim mp As New MapPoint
        mp.Color = c
        mp.Index = x
        il.Add(mp)
        Dim act As Integer = (Fix(Me.Width / maxim) + 1)
        Using g As Graphics = Me.CreateGraphics, b As New SolidBrush(c)
            g.FillRectangle(b, GetRelativePoint(x), 0, act, Me.Height)
        End Using
    End Sub

    Private Function GetRelativePoint(ByVal i As Integer) As Integer
        ' The / is floating division, so index 5 of maximum 20 on a 400-pixel control lands at x
        ' 100.
        Return (i / maxim) * Size.Width
    End Function

    Private Sub FileMapper_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Whites out the old bars first so they are redrawn at the new scale.
        Empty()
        Using g As Graphics = Me.CreateGraphics
            PaintMe(g)
        End Using
    End Sub

    Private Sub FileMapper_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class

Public Class MapPoint
    Public Color As Color
    Public Index As Integer
End Class
