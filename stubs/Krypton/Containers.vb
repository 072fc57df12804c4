' Stand-in for the outside Windows Forms toolkit library ComponentFactory.Krypton.Toolkit: the
' panel, group, group box, header, header group and split container, and the button specs
' that headers show. Panels take the global palette's colour; a header draws its heading and
' hosts its button specs; a header group holds its children in .Panel under a header strip and
' folds up to its header when its arrow button spec is clicked.

Namespace ComponentFactory.Krypton.Toolkit

    Public Class KryptonPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Dim hook As New PaletteHook(Me, AddressOf ApplyPalette)
        End Sub

        Public Property PanelBackStyle() As PaletteBackStyle
        Public Property PaletteMode() As PaletteMode

        Private Sub ApplyPalette()
            BackColor = KryptonManager.Colors.PanelBack
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel inside a border drawn on the edges StateCommon.Border names.</summary>
    Public Class KryptonGroup
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            StateCommon = New PaletteTriple(AddressOf ApplyState)
            Panel = New KryptonPanel With {.Dock = DockStyle.Fill}
            Controls.Add(Panel)
            Dim hook As New PaletteHook(Me, AddressOf Invalidate)
            ApplyState()
        End Sub

        Public ReadOnly Property Panel() As KryptonPanel
        Public ReadOnly Property StateCommon() As PaletteTriple
        Public Property GroupBackStyle() As PaletteBackStyle
        Public Property GroupBorderStyle() As PaletteBorderStyle
        Public Property PaletteMode() As PaletteMode

        Private Sub ApplyState()
            Padding = StateCommon.Border.ToPadding()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            StateCommon.Border.Paint(e.Graphics, ClientRectangle, KryptonManager.Colors.Border)
            MyBase.OnPaint(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A group box whose children go in .Panel and whose caption is Values.Heading.</summary>
    Public Class KryptonGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub New()
            Values = New HeaderValues(Sub() Text = Values.Heading)
            Panel = New KryptonPanel With {.Dock = DockStyle.Fill}
            Controls.Add(Panel)
        End Sub

        Public ReadOnly Property Panel() As KryptonPanel
        Public ReadOnly Property Values() As HeaderValues
        Public ReadOnly Property StateCommon() As New PaletteTriple(Sub() Return)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A button that a header shows; clicking it raises Click on the spec.</summary>
    Public MustInherit Class ButtonSpec
        Inherits Component

        Private _type As PaletteButtonSpecStyle
        Private _edge As PaletteRelativeEdgeAlign = PaletteRelativeEdgeAlign.Inherit
        Private _visible As Boolean = True
        Friend ReadOnly View As New SpecButton(Me)

        Public Event Click As EventHandler

        Public Property Type() As PaletteButtonSpecStyle
            Get
                Return _type
            End Get
            Set(ByVal value As PaletteButtonSpecStyle)
                _type = value
                View.Invalidate()
            End Set
        End Property

        Public Property Edge() As PaletteRelativeEdgeAlign
            Get
                Return _edge
            End Get
            Set(ByVal value As PaletteRelativeEdgeAlign)
                _edge = value
                View.Parent?.PerformLayout()
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                View.Visible = value
                View.Parent?.PerformLayout()
            End Set
        End Property

        Public Property UniqueName() As String

        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonSpecAny
        Inherits ButtonSpec
    End Class

    Public Class ButtonSpecHeaderGroup
        Inherits ButtonSpec
    End Class

    ''' <summary>The flat button that shows a spec's arrow.</summary>
    Friend Class SpecButton
        Inherits Button

        Friend ReadOnly Spec As ButtonSpec

        Friend Sub New(ByVal spec As ButtonSpec)
            Me.Spec = spec
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            BackColor = Color.Transparent
            TabStop = False
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Spec.PerformClick()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim c As New Point(Width \ 2, Height \ 2)
            Dim s As Integer = Math.Max(2, Math.Min(Width, Height) \ 4)
            Dim arrow() As Point
            Select Case Spec.Type
                Case PaletteButtonSpecStyle.ArrowUp
                    arrow = {New Point(c.X - s, c.Y + s \ 2), New Point(c.X + s, c.Y + s \ 2), New Point(c.X, c.Y - s \ 2 - 1)}
                Case PaletteButtonSpecStyle.ArrowDown
                    arrow = {New Point(c.X - s, c.Y - s \ 2), New Point(c.X + s, c.Y - s \ 2), New Point(c.X, c.Y + s \ 2 + 1)}
                Case PaletteButtonSpecStyle.ArrowLeft
                    arrow = {New Point(c.X + s \ 2, c.Y - s), New Point(c.X + s \ 2, c.Y + s), New Point(c.X - s \ 2 - 1, c.Y)}
                Case Else
                    arrow = {New Point(c.X - s \ 2, c.Y - s), New Point(c.X - s \ 2, c.Y + s), New Point(c.X + s \ 2 + 1, c.Y)}
            End Select
            Using brush As New SolidBrush(If(Parent IsNot Nothing, Parent.ForeColor, ForeColor))
                e.Graphics.FillPolygon(brush, arrow)
            End Using
        End Sub
    End Class

    ''' <summary>The button specs of a header; each added spec is shown on the host header.</summary>
    Public Class ButtonSpecCollection(Of T As ButtonSpec)
        Inherits Collection(Of T)

        Private ReadOnly _host As Control
        Private ReadOnly _added As Action(Of T)

        Friend Sub New(ByVal host As Control, ByVal added As Action(Of T))
            _host = host
            _added = added
        End Sub

        Public Sub AddRange(ByVal specs() As T)
            For Each spec As T In specs
                Add(spec)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            _host.Controls.Add(item.View)
            _added?.Invoke(item)
            _host.PerformLayout()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            _host.Controls.Remove(Me(index).View)
            MyBase.RemoveItem(index)
            _host.PerformLayout()
        End Sub
    End Class

    ''' <summary>A strip showing a heading, an image and button specs, across or down its length.</summary>
    Public Class KryptonHeader
        Inherits Control

        Private _orientation As VisualOrientation = VisualOrientation.Top
        Private _textStart As Integer = 5

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Values = New HeaderValues(AddressOf Invalidate)
            StateNormal = New PaletteTriple(AddressOf Invalidate)
            ButtonSpecs = New ButtonSpecCollection(Of ButtonSpecAny)(Me, Nothing)
            Dim hook As New PaletteHook(Me, AddressOf Invalidate)
        End Sub

        Public ReadOnly Property Values() As HeaderValues
        Public ReadOnly Property StateNormal() As PaletteTriple
        Public ReadOnly Property ButtonSpecs() As ButtonSpecCollection(Of ButtonSpecAny)

        Public Property Orientation() As VisualOrientation
            Get
                Return _orientation
            End Get
            Set(ByVal value As VisualOrientation)
                _orientation = value
                PerformLayout()
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property Vertical() As Boolean
            Get
                Return _orientation = VisualOrientation.Left OrElse _orientation = VisualOrientation.Right
            End Get
        End Property

        Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
            Dim thickness As Integer = Font.Height + 12
            Return If(Vertical, New Size(thickness, Height), New Size(Width, thickness))
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            PerformLayout()
        End Sub

        ''' <summary>Puts near specs at the start and the others at the end of the strip.</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim side As Integer = Math.Max(8, Math.Min(20, If(Vertical, Width, Height) - 6))
            Dim nearPos As Integer = 3
            Dim farPos As Integer = If(Vertical, Height, Width) - 3
            For Each view As SpecButton In Controls.OfType(Of SpecButton)()
                If Not view.Spec.Visible Then Continue For
                Dim pos As Integer
                If view.Spec.Edge = PaletteRelativeEdgeAlign.Near Then
                    pos = nearPos
                    nearPos += side + 2
                Else
                    farPos -= side
                    pos = farPos
                    farPos -= 2
                End If
                If Vertical Then
                    view.SetBounds((Width - side) \ 2, pos, side, side)
                Else
                    view.SetBounds(pos, (Height - side) \ 2, side, side)
                End If
            Next
            _textStart = nearPos + 2
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim colors As KryptonColorTable = KryptonManager.Colors
            Dim g As Graphics = e.Graphics
            Using back As New Drawing2D.LinearGradientBrush(ClientRectangle, ControlPaint.Light(colors.HeaderBack), colors.HeaderBack, If(Vertical, 0.0F, 90.0F))
                g.FillRectangle(back, ClientRectangle)
            End Using
            StateNormal.Border.Paint(g, ClientRectangle, colors.Border)
            ForeColor = colors.HeaderText
            Dim start As Integer = _textStart
            If Vertical Then
                g.TranslateTransform(If(_orientation = VisualOrientation.Right, Width, 0), If(_orientation = VisualOrientation.Right, 0, Height))
                g.RotateTransform(If(_orientation = VisualOrientation.Right, 90.0F, -90.0F))
                If _orientation = VisualOrientation.Left Then start = 3
            End If
            Dim length As Integer = If(Vertical, Height, Width)
            Dim thickness As Integer = If(Vertical, Width, Height)
            If Values.Image IsNot Nothing Then
                g.DrawImage(Values.Image, start, (thickness - 16) \ 2, 16, 16)
                start += 20
            End If
            Using heading As New Font(Font, FontStyle.Bold)
                Dim text As String = Values.Heading
                If Not String.IsNullOrEmpty(Values.Description) Then text &= " - " & Values.Description
                TextRenderer.DrawText(g, text, heading, New Rectangle(start, 0, Math.Max(0, length - start), thickness), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End Using
            g.ResetTransform()
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>
    ''' A header over a panel: children go in .Panel, ValuesPrimary.Heading shows in the header,
    ''' and an arrow spec folds the group up to its header and back.
    ''' </summary>
    Public Class KryptonHeaderGroup
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _primary As New KryptonHeader With {.Dock = DockStyle.Top, .Height = 26}
        Private ReadOnly _secondary As New KryptonHeader With {.Dock = DockStyle.Bottom, .Height = 22}
        Private _collapsed As Boolean
        Private _expandedHeight As Integer

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            Panel = New KryptonPanel With {.Dock = DockStyle.Fill}
            Controls.Add(Panel)
            Controls.Add(_secondary)
            Controls.Add(_primary)
            Padding = New Padding(1)
            ButtonSpecs = New ButtonSpecCollection(Of ButtonSpecHeaderGroup)(_primary, AddressOf OnSpecAdded)
            Dim hook As New PaletteHook(Me, AddressOf Invalidate)
        End Sub

        Public ReadOnly Property Panel() As KryptonPanel
        Public ReadOnly Property ButtonSpecs() As ButtonSpecCollection(Of ButtonSpecHeaderGroup)

        Public ReadOnly Property ValuesPrimary() As HeaderValues
            Get
                Return _primary.Values
            End Get
        End Property

        Public ReadOnly Property ValuesSecondary() As HeaderValues
            Get
                Return _secondary.Values
            End Get
        End Property

        Public Property HeaderVisibleSecondary() As Boolean
            Get
                Return _secondary.Visible
            End Get
            Set(ByVal value As Boolean)
                _secondary.Visible = value
            End Set
        End Property

        Private Sub OnSpecAdded(ByVal spec As ButtonSpecHeaderGroup)
            AddHandler spec.Click, AddressOf OnSpecClick
        End Sub

        ''' <summary>An up or down arrow folds the group to its header or opens it again.</summary>
        Private Sub OnSpecClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim spec As ButtonSpec = DirectCast(sender, ButtonSpec)
            If spec.Type <> PaletteButtonSpecStyle.ArrowUp AndAlso spec.Type <> PaletteButtonSpecStyle.ArrowDown Then Return
            _collapsed = Not _collapsed
            spec.Type = If(_collapsed, PaletteButtonSpecStyle.ArrowDown, PaletteButtonSpecStyle.ArrowUp)
            Panel.Visible = Not _collapsed
            If _collapsed Then
                _expandedHeight = Height
                Height = HeaderHeight()
            ElseIf Not AutoSize Then
                Height = _expandedHeight
            End If
            Parent?.PerformLayout()
        End Sub

        Private Function HeaderHeight() As Integer
            Return _primary.Height + If(_secondary.Visible, _secondary.Height, 0) + Padding.Vertical
        End Function

        Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
            If _collapsed Then Return New Size(Width, HeaderHeight())
            Dim inner As Size = Panel.GetPreferredSize(proposedSize)
            Return New Size(Math.Max(Width, inner.Width + Padding.Horizontal), inner.Height + HeaderHeight())
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using pen As New Pen(KryptonManager.Colors.Border)
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
            MyBase.OnPaint(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel of a split container.</summary>
    Public Class KryptonSplitterPanel
        Inherits KryptonPanel
    End Class

    ''' <summary>
    ''' A split container whose two sides are panels of this toolkit, filling the container's own
    ''' panels. A splitter width of 0 leaves the thinnest splitter Windows Forms allows.
    ''' </summary>
    Public Class KryptonSplitContainer
        Inherits SplitContainer

        Public Sub New()
            Panel1 = New KryptonSplitterPanel With {.Dock = DockStyle.Fill}
            Panel2 = New KryptonSplitterPanel With {.Dock = DockStyle.Fill}
            MyBase.Panel1.Controls.Add(Panel1)
            MyBase.Panel2.Controls.Add(Panel2)
        End Sub

        Public Shadows ReadOnly Property Panel1() As KryptonSplitterPanel
        Public Shadows ReadOnly Property Panel2() As KryptonSplitterPanel

        Public Shadows Property SplitterWidth() As Integer
            Get
                Return MyBase.SplitterWidth
            End Get
            Set(ByVal value As Integer)
                MyBase.SplitterWidth = Math.Max(1, value)
            End Set
        End Property
    End Class

End Namespace
