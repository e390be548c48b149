''' <summary>
''' A context menu drawn by a professional renderer with its own color table: a dark drop-down
''' background and border, and an orange fill and border for the selected item. Colors that the
''' table does not override keep the ProfessionalColorTable defaults.
''' </summary>
Public Class FlatContextMenuStrip
    Inherits ContextMenuStrip

    Public Sub New()
        Renderer = New ToolStripProfessionalRenderer(New FlatColors())
    End Sub

    'Dark flat menu with an orange highlight
    Private Class FlatColors
        Inherits ProfessionalColorTable

        Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
            Get
                ' Background and border share one color, so the border does not stand out.
                Return Color.FromArgb(45, 47, 49)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuBorder As Color
            Get
                Return Color.FromArgb(45, 47, 49)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemSelected As Color
            Get
                Return Color.FromArgb(255, 128, 0)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemBorder As Color
            Get
                Return Color.FromArgb(255, 128, 0)
            End Get
        End Property
    End Class
End Class
