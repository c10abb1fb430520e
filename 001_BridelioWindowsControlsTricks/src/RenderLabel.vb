' A Label that paints itself with double buffering and repaints fully on resize, so custom drawing
' in its Paint event redraws whole without flicker.
Option Explicit On 

Imports System.Windows.Forms
Namespace Bridelio.Windows.ControlsTricks
    Public Class RenderLabel
        Inherits System.Windows.Forms.Label

        Public Sub New()
            MyBase.New()

            ' Avoid tearing, background erase of double buffering.
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.DoubleBuffer, True)
            SetStyle(ControlStyles.UserPaint, True)
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

    End Class
End Namespace
