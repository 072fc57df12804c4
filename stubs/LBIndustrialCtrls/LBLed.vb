' Stand-in for the outside Windows Forms control library LBIndustrialCtrls, namespace
' LBSoft.IndustrialCtrls.Leds: the LED that is off, on, or blinking on a timer, drawn in its
' LED colour with its label beside it.

Namespace LBSoft.IndustrialCtrls.Leds

    ''' <summary>Draws an LED; an LED with no renderer of its own uses this one.</summary>
    Public Class LBLedRenderer
        Public Overridable Sub Draw(ByVal g As Graphics, ByVal led As LBLed)
            Dim client As Rectangle = led.ClientRectangle
            Dim size As Size = Drawing.Size.Ceiling(led.LedSize)
            Dim labelSize As Size = If(String.IsNullOrEmpty(led.Label), Drawing.Size.Empty, TextRenderer.MeasureText(led.Label, led.Font))
            Dim ledBox As Rectangle
            Dim labelBox As Rectangle
            Select Case led.LabelPosition
                Case LBLed.LedLabelPosition.Top
                    labelBox = New Rectangle(0, 0, client.Width, labelSize.Height)
                    ledBox = New Rectangle((client.Width - size.Width) \ 2, labelSize.Height + (client.Height - labelSize.Height - size.Height) \ 2, size.Width, size.Height)
                Case LBLed.LedLabelPosition.Left
                    labelBox = New Rectangle(0, 0, labelSize.Width, client.Height)
                    ledBox = New Rectangle(labelSize.Width + (client.Width - labelSize.Width - size.Width) \ 2, (client.Height - size.Height) \ 2, size.Width, size.Height)
                Case LBLed.LedLabelPosition.Right
                    labelBox = New Rectangle(client.Width - labelSize.Width, 0, labelSize.Width, client.Height)
                    ledBox = New Rectangle((client.Width - labelSize.Width - size.Width) \ 2, (client.Height - size.Height) \ 2, size.Width, size.Height)
                Case Else
                    labelBox = New Rectangle(0, client.Height - labelSize.Height, client.Width, labelSize.Height)
                    ledBox = New Rectangle((client.Width - size.Width) \ 2, (client.Height - labelSize.Height - size.Height) \ 2, size.Width, size.Height)
            End Select
            Dim color As Color = If(led.IsLit, led.LedColor, ControlPaint.Dark(led.LedColor, 0.5F))
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using fill As New SolidBrush(color), rim As New Pen(ControlPaint.Dark(led.LedColor))
                If led.Style = LBLed.LedStyle.Rectangle Then
                    g.FillRectangle(fill, ledBox)
                    g.DrawRectangle(rim, ledBox)
                Else
                    g.FillEllipse(fill, ledBox)
                    g.DrawEllipse(rim, ledBox)
                End If
            End Using
            If led.IsLit Then
                ' A small highlight makes a lit LED look like it glows.
                Using shine As New SolidBrush(Color.FromArgb(140, Color.White))
                    g.FillEllipse(shine, ledBox.X + ledBox.Width \ 4, ledBox.Y + ledBox.Height \ 5, ledBox.Width \ 3, ledBox.Height \ 4)
                End Using
            End If
            If labelSize.Width > 0 Then
                TextRenderer.DrawText(g, led.Label, led.Font, labelBox, led.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    Public Class LBLed
        Inherits Control

        Public Enum LedState
            Off
            [On]
            Blink
        End Enum

        Public Enum LedStyle
            Circle
            Rectangle
        End Enum

        Public Enum LedLabelPosition
            Left
            Top
            Right
            Bottom
        End Enum

        Private Shared ReadOnly _defaultRenderer As New LBLedRenderer
        Private ReadOnly _blinkTimer As New System.Windows.Forms.Timer With {.Interval = 500}
        Private _state As LedState = LedState.Off
        Private _blinkOn As Boolean
        Private _label As String = String.Empty
        Private _labelPosition As LedLabelPosition = LedLabelPosition.Top
        Private _ledColor As Color = Color.Red
        Private _ledSize As New SizeF(10.0F, 10.0F)
        Private _style As LedStyle = LedStyle.Circle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            AddHandler _blinkTimer.Tick, AddressOf OnBlinkTick
        End Sub

        Public Property Renderer() As LBLedRenderer

        Public Property State() As LedState
            Get
                Return _state
            End Get
            Set(ByVal value As LedState)
                _state = value
                _blinkOn = True
                _blinkTimer.Enabled = value = LedState.Blink
                Invalidate()
            End Set
        End Property

        Public Property BlinkInterval() As Integer
            Get
                Return _blinkTimer.Interval
            End Get
            Set(ByVal value As Integer)
                _blinkTimer.Interval = value
            End Set
        End Property

        Public Property Label() As String
            Get
                Return _label
            End Get
            Set(ByVal value As String)
                _label = value
                Invalidate()
            End Set
        End Property

        Public Property LabelPosition() As LedLabelPosition
            Get
                Return _labelPosition
            End Get
            Set(ByVal value As LedLabelPosition)
                _labelPosition = value
                Invalidate()
            End Set
        End Property

        Public Property LedColor() As Color
            Get
                Return _ledColor
            End Get
            Set(ByVal value As Color)
                _ledColor = value
                Invalidate()
            End Set
        End Property

        Public Property LedSize() As SizeF
            Get
                Return _ledSize
            End Get
            Set(ByVal value As SizeF)
                _ledSize = value
                Invalidate()
            End Set
        End Property

        Public Property Style() As LedStyle
            Get
                Return _style
            End Get
            Set(ByVal value As LedStyle)
                _style = value
                Invalidate()
            End Set
        End Property

        ''' <summary>True while the LED shows its colour: when on, and in the lit half of a blink.</summary>
        Friend ReadOnly Property IsLit() As Boolean
            Get
                Return _state = LedState.On OrElse (_state = LedState.Blink AndAlso _blinkOn)
            End Get
        End Property

        Private Sub OnBlinkTick(ByVal sender As Object, ByVal e As EventArgs)
            _blinkOn = Not _blinkOn
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim painter As LBLedRenderer = If(Renderer, _defaultRenderer)
            painter.Draw(e.Graphics, Me)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _blinkTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
