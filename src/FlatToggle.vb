''' <summary>
''' An on/off switch control where a click flips Checked, and the Checked setter repaints and raises
''' CheckedChanged only when the value really changes. OnPaint draws a pill-shaped track via
''' FlatButton.RoundRect, a round knob, and an ON or OFF label on the side opposite the knob.
''' </summary>
Public Class FlatToggle
    Inherits Control

    Enum _Options
        Style3
    End Enum

    Private _Checked As Boolean
    Private _Option As _Options

    Public Event CheckedChanged(ByVal sender As Object)

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Options As _Options
        Get
            Return _Option
        End Get
        Set(ByVal value As _Options)
            _Option = value
        End Set
    End Property

    Public Property Checked As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            ' Assigning the current value does nothing. The event fires after the repaint is
            ' requested, so handlers read the new value.
            If _Checked <> value Then
                _Checked = value
                Invalidate()
                RaiseEvent CheckedChanged(Me)
            End If
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        ' Click handlers run before the flip and see the old value. Unlike FlatButton, any mouse
        ' button toggles.
        MyBase.OnClick(e)
        Checked = Not Checked
    End Sub

    'Switch: orange track with the knob on the right when on, grey with the knob on the left when off
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim track As New Rectangle(0, 0, Width - 1, Height - 1)
        ' Example with Width 60 and Height 24: the knob is 18x18 at y 3, with x 38 when on and x 3
        ' when off. The track radius of 11 makes its ends fully round.
        Dim knob As New Rectangle(If(Checked, Width - Height + 2, 3), 3, Height - 6, Height - 6)
        Using back As New SolidBrush(If(Checked, Color.FromArgb(255, 128, 0), Color.FromArgb(64, 64, 64))), path As GraphicsPath = FlatButton.RoundRect(track, Height \ 2 - 1)
            e.Graphics.FillPath(back, path)
        End Using
        e.Graphics.FillEllipse(Brushes.WhiteSmoke, knob)
        ' The label takes the width left beside the knob, for example (0,0,36,24) when on and
        ' (24,0,36,24) when off.
        Dim label As New Rectangle(If(Checked, 0, Height), 0, Width - Height, Height)
        TextRenderer.DrawText(e.Graphics, If(Checked, "ON", "OFF"), Font, label, Color.FromArgb(243, 243, 243), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
