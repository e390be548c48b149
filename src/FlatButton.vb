''' <summary>
''' Draws a flat button with a face in BaseColor, square or with rounded corners when Rounded is
''' set, and the Text centered in TextColor. OnPaint builds the face outline with the shared
''' RoundRect helper, which FlatToggle also uses for its track.
''' </summary>
Public Class FlatButton
    Inherits Control

    Public Property BaseColor As Color = Color.FromArgb(255, 128, 0)
    Public Property TextColor As Color = Color.FromArgb(243, 243, 243)
    Public Property Rounded As Boolean

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    'Rectangle with round corners (radius 0: square)
    Friend Shared Function RoundRect(ByVal r As Rectangle, ByVal radius As Integer) As GraphicsPath
        Dim path As New GraphicsPath()
        If radius <= 0 Then
            path.AddRectangle(r)
            Return path
        End If
        ' d is the size of each corner arc's box. For r (0,0,99,29) and radius 6, the arcs sit in
        ' 12x12 boxes at x 0 and 87 and at y 0 and 17.
        Dim d As Integer = radius * 2
        path.AddArc(r.X, r.Y, d, d, 180, 90)
        path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
        path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
        ' Each AddArc joins its start to the previous arc's end with a straight side, and
        ' CloseFigure adds the last, left side.
        path.CloseFigure()
        Return path
    End Function

    'Only the left button clicks; the right one opens the ContextMenuStrip
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        Dim m As MouseEventArgs = TryCast(e, MouseEventArgs)
        ' Plain EventArgs, such as EventArgs.Empty from a direct call, gives Nothing here and
        ' still clicks.
        If m Is Nothing OrElse m.Button = MouseButtons.Left Then MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        ' The face is one pixel smaller than the control so that its right and bottom edges stay
        ' inside the painted area.
        Using face As New SolidBrush(BaseColor), path As GraphicsPath = RoundRect(New Rectangle(0, 0, Width - 1, Height - 1), If(Rounded, 6, 0))
            e.Graphics.FillPath(face, path)
        End Using
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
