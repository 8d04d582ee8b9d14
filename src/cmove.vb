' Drags a control with the left mouse button; grabbed within edge pixels of its right or
' bottom edge, it is resized instead. Called from the control's MouseMove handler.
Public Class cmove
    ' Where the pointer last stood on the control, and which edges that grab resizes.
    Private Shared grab As Point
    Private Shared sizeX, sizeY As Boolean

    Public Shared Sub ResizeOBJ(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal frm As Form, ByVal edge As Integer)
        Dim obj As Control = sender
        If e.Button <> MouseButtons.Left Then
            grab = e.Location
            sizeX = e.X >= obj.Width - edge
            sizeY = e.Y >= obj.Height - edge
        ElseIf sizeX Or sizeY Then
            ' The top-left corner stays, so the new pointer place is the next grab point.
            If sizeX Then obj.Width += e.X - grab.X
            If sizeY Then obj.Height += e.Y - grab.Y
            grab = e.Location
        Else
            ' The grab point stays under the pointer as the control moves.
            obj.Location = New Point(obj.Left + e.X - grab.X, obj.Top + e.Y - grab.Y)
        End If
    End Sub
End Class
