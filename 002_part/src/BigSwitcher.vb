''' <summary>
''' A switch symbol. Normally it draws ArrowCount arrows, each with its number counted from
''' ArrowOffset; as a theme (IsTheme) it draws eight arrows, filled for the set bits of LocoTheme,
''' and, with ShowText, LocoID above them. A click on a clickable switcher raises Number_Delete
''' with its loco and theme and takes the switcher off its parent.
''' </summary>
Friend Class BigSwitcher
    Inherits UserControl

    Public Event Number_Delete(ByVal LocoID As Integer, ByVal LocoTheme As Byte)

    Public Property ArrowCount As Integer = 1
    Public Property Clickable As Boolean = True
    Public Property ShowText As Boolean = True
    Public Property IsTheme As Boolean
    Public Property LocoID As Integer
    Public Property LocoTheme As Byte
    Private _arrowOffset As Byte

    Public Property ArrowOffset As Byte
        Get
            Return _arrowOffset
        End Get
        Set(ByVal value As Byte)
            _arrowOffset = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim count As Integer = If(IsTheme, 8, ArrowCount)
        Dim slot As Single = CSng(ClientSize.Width / count)
        Dim middle As Single = ClientSize.Height / 2.0F
        Dim tip As Single = Math.Min(slot, ClientSize.Height) / 4
        For i As Integer = 0 To count - 1
            Dim arrow() As PointF = {New PointF(i * slot + tip, middle - tip), New PointF(i * slot + tip, middle + tip), New PointF((i + 1) * slot - tip, middle)}
            If Not IsTheme OrElse (LocoTheme And (1 << i)) <> 0 Then
                e.Graphics.FillPolygon(SystemBrushes.ControlText, arrow)
            Else
                e.Graphics.DrawPolygon(SystemPens.ControlText, arrow)
            End If
            If Not IsTheme Then e.Graphics.DrawString(CStr(_arrowOffset + i), Font, SystemBrushes.ControlText, i * slot, 0)
        Next
        If IsTheme AndAlso ShowText Then e.Graphics.DrawString(CStr(LocoID), Font, SystemBrushes.ControlText, 0, 0)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        If Not Clickable Then Exit Sub
        RaiseEvent Number_Delete(LocoID, LocoTheme)
        If Parent IsNot Nothing Then Parent.Controls.Remove(Me)
        Dispose()
    End Sub

End Class
