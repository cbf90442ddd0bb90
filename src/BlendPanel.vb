Imports System.Drawing.Drawing2D

''' <summary>
''' A Panel painted with a blend from BackColor at the top to SecondColor at the bottom.
''' </summary>
Public Class BlendPanel : Inherits Panel

    Private m_SecondColor As Color = SystemColors.Control
    Public Property SecondColor() As Color
        Get
            Return m_SecondColor
        End Get
        Set(value As Color)
            m_SecondColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' A gradient brush cannot be made for an empty rectangle.
        If ClientRectangle.Width = 0 OrElse ClientRectangle.Height = 0 Then Exit Sub
        Using brush As New LinearGradientBrush(ClientRectangle, BackColor, m_SecondColor, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(brush, ClientRectangle)
        End Using
    End Sub
End Class
