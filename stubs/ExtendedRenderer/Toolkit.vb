' Stand-in for the outside Windows Forms renderer library AC.ExtendedRenderer (assembly
' AC.ExtendedRenderer.Toolkit), namespace AC.ExtendedRenderer.Toolkit: the progress bar that
' fills its done part with a gradient from StartColor to EndColor and shows the percentage.

Namespace AC.ExtendedRenderer.Toolkit

    Public Class KryptonProgressBar
        Inherits ProgressBar

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property StartColor() As Color = Color.White
        Public Property EndColor() As Color = Color.White

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim bounds As New Rectangle(0, 0, Width - 1, Height - 1)
            Dim span As Integer = Math.Max(1, Maximum - Minimum)
            Dim done As Integer = CInt(CLng(bounds.Width) * (Value - Minimum) \ span)
            Using back As New SolidBrush(If(BackColor.A < 255 AndAlso Parent IsNot Nothing, Parent.BackColor, BackColor))
                g.FillRectangle(back, ClientRectangle)
            End Using
            If done > 0 Then
                Using fill As New Drawing2D.LinearGradientBrush(bounds, StartColor, EndColor, 90.0F)
                    g.FillRectangle(fill, 0, 0, done, Height - 1)
                End Using
            End If
            g.DrawRectangle(SystemPens.ControlDark, bounds)
            TextRenderer.DrawText(g, ((Value - Minimum) * 100 \ span) & " %", Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

End Namespace
