' Renders label text anti-aliased by setting graphics hints before the base label paints.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class SmoothLabel : Inherits Label

    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.TextRenderingHint = TextRenderingHint.AntiAlias
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        ' The base drawing runs after the hints so it uses them.
        MyBase.OnPaint(e)
    End Sub

End Class
