''' <summary>
''' A container control whose Transparent flag switches BackColor between Color.Transparent and
''' Color.Empty. While it is transparent, OnPaintBackground lets the base paint what lies behind,
''' then lays a TransparentColor tint over the client area.
''' </summary>
Public Class TransparentControl
    Inherits Control

    Public Property Opacity As Double = 0.5
    Public Property TransparentColor As Color = Color.White

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ContainerControl Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    'Transparent: the form's background shows through, tinted with TransparentColor at the given Opacity
    Public Property Transparent As Boolean
        Get
            Return BackColor = Color.Transparent
        End Get
        Set(ByVal value As Boolean)
            BackColor = If(value, Color.Transparent, Color.Empty)
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
        If Transparent Then
            ' Opacity must stay within 0 to 1, or FromArgb throws. The default 0.5 gives alpha
            ' 128, because CInt rounds 127.5 to the even number.
            Using tint As New SolidBrush(Color.FromArgb(CInt(Opacity * 255), TransparentColor))
                e.Graphics.FillRectangle(tint, ClientRectangle)
            End Using
        End If
    End Sub
End Class
