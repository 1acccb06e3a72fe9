''' <summary>
''' Lets the user move a borderless form by dragging one of its controls with the left button.
''' The handlers added to the control hold this object, so the caller need not keep a reference.
''' </summary>
Public Class MoveFormWithoutBorder

    Private ReadOnly target As Form
    ' Screen position of the pointer and of the form when the button went down.
    Private grabPoint As Point
    Private formStart As Point

    Public Sub New(ByVal c As Control, ByVal f As Form)
        target = f
        AddHandler c.MouseDown, AddressOf Control_MouseDown
        AddHandler c.MouseMove, AddressOf Control_MouseMove
    End Sub

    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            grabPoint = Control.MousePosition
            formStart = target.Location
        End If
    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            Dim p As Point = Control.MousePosition
            target.Location = New Point(formStart.X + p.X - grabPoint.X, formStart.Y + p.Y - grabPoint.Y)
        End If
    End Sub

End Class
