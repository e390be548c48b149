' Stand-in for the Awesomium web renderer, which no package serves. It renders no page: it shows
' the address in Source as its one link, and reports that link as the target while the pointer is
' over it.
Namespace Awesomium.Core
    Public Class UrlEventArgs
        Inherits EventArgs
    End Class
End Namespace

Namespace Awesomium.Windows.Forms
    Public Class WebControl
        Inherits Control

        Private _HasTargetURL As Boolean

        Public Event TargetURLChanged(sender As Object, e As Core.UrlEventArgs)

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property Source As Uri

        Public ReadOnly Property HasTargetURL As Boolean
            Get
                Return _HasTargetURL
            End Get
        End Property

        Public ReadOnly Property TargetURL As Uri
            Get
                Return If(_HasTargetURL, Source, Nothing)
            End Get
        End Property

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            MyBase.OnMouseEnter(e)
            _HasTargetURL = True
            RaiseEvent TargetURLChanged(Me, New Core.UrlEventArgs())
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            _HasTargetURL = False
            RaiseEvent TargetURLChanged(Me, New Core.UrlEventArgs())
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Source IsNot Nothing Then
                TextRenderer.DrawText(e.Graphics, Source.ToString(), Font, ClientRectangle, Drawing.Color.Blue, TextFormatFlags.WordBreak)
            End If
        End Sub
    End Class
End Namespace
