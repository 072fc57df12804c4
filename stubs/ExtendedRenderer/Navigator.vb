' Stand-in for the outside Windows Forms renderer library AC.ExtendedRenderer (assembly
' AC.ExtendedRenderer.Toolkit), namespace AC.ExtendedRenderer.Navigator: the OutlookBar with
' its buttons, and the tab control that shows its pages without tab headers.

Namespace AC.ExtendedRenderer.Navigator

    Public Enum Renderer
        Custom
    End Enum

    ''' <summary>One button of an OutlookBar, naming the pages it belongs with.</summary>
    Public Class OutlookBarButton
        Private _selected As Boolean
        Friend Owner As OutlookBar

        Public Property BuddyPage1() As String
        Public Property BuddyPage2() As String
        Public Property Tag1() As Object
        Public Property Tag2() As Object
        Public Property Image() As Icon
        Public Property Text() As String

        ''' <summary>Selecting a button of a bar makes it the bar's selected button.</summary>
        Public Property Selected() As Boolean
            Get
                Return _selected
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Owner IsNot Nothing Then
                    Owner.Select(Me)
                Else
                    _selected = value
                    Owner?.Invalidate()
                End If
            End Set
        End Property

        Friend Sub SetSelected(ByVal value As Boolean)
            _selected = value
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The buttons of an OutlookBar.</summary>
    Public Class OutlookBarButtonCollection
        Inherits Collection(Of OutlookBarButton)

        Private ReadOnly _bar As OutlookBar

        Friend Sub New(ByVal bar As OutlookBar)
            _bar = bar
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As OutlookBarButton)
            MyBase.InsertItem(index, item)
            item.Owner = _bar
            If item.Selected Then _bar.Select(item)
            _bar.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _bar.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' A stack of buttons, one selected at a time; clicking a button selects it and raises
    ''' SelectedButtonChanged.
    ''' </summary>
    Public Class OutlookBar
        Inherits Control

        Private _selectedButton As OutlookBarButton
        Private _hovering As Integer = -1
        Private _buttonHeight As Integer = 35

        Public Event SelectedButtonChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Buttons = New OutlookBarButtonCollection(Me)
        End Sub

        Public ReadOnly Property Buttons() As OutlookBarButtonCollection
        Public Property ButtonColorHoveringTop() As Color = Color.White
        Public Property ButtonColorHoveringBottom() As Color = Color.White
        Public Property ButtonColorPassiveTop() As Color = SystemColors.Control
        Public Property ButtonColorPassiveBottom() As Color = SystemColors.Control
        Public Property ButtonColorSelectedTop() As Color = SystemColors.Highlight
        Public Property ButtonColorSelectedBottom() As Color = SystemColors.Highlight
        Public Property ButtonColorSelectedAndHoveringTop() As Color = SystemColors.Highlight
        Public Property ButtonColorSelectedAndHoveringBottom() As Color = SystemColors.Highlight
        Public Property ForeColorSelected() As Color = SystemColors.HighlightText
        Public Property OutlookBarLineColor() As Color = SystemColors.ControlDark
        Public Property DrawBorders() As Boolean
        Public Property RemoveTopBorder() As Boolean
        Public Property Renderer() As Renderer

        Public Property ButtonHeight() As Integer
            Get
                Return _buttonHeight
            End Get
            Set(ByVal value As Integer)
                _buttonHeight = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property SelectedButton() As OutlookBarButton
            Get
                Return _selectedButton
            End Get
        End Property

        Friend Overloads Sub [Select](ByVal button As OutlookBarButton)
            For Each other As OutlookBarButton In Buttons
                other.SetSelected(other Is button)
            Next
            Invalidate()
            If button Is _selectedButton Then Return
            _selectedButton = button
            RaiseEvent SelectedButtonChanged(Me, EventArgs.Empty)
        End Sub

        Private Function ButtonAt(ByVal y As Integer) As Integer
            Dim index As Integer = y \ _buttonHeight
            Return If(y >= 0 AndAlso index < Buttons.Count, index, -1)
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim index As Integer = ButtonAt(e.Y)
            If index <> _hovering Then
                _hovering = index
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            _hovering = -1
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim index As Integer = ButtonAt(e.Y)
            If index >= 0 Then Buttons(index).Selected = True
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(ButtonColorPassiveBottom)
            Using line As New Pen(OutlookBarLineColor)
                For i As Integer = 0 To Buttons.Count - 1
                    Dim button As OutlookBarButton = Buttons(i)
                    Dim bounds As New Rectangle(0, i * _buttonHeight, Width, _buttonHeight)
                    Dim top, bottom As Color
                    If button.Selected AndAlso i = _hovering Then
                        top = ButtonColorSelectedAndHoveringTop : bottom = ButtonColorSelectedAndHoveringBottom
                    ElseIf button.Selected Then
                        top = ButtonColorSelectedTop : bottom = ButtonColorSelectedBottom
                    ElseIf i = _hovering Then
                        top = ButtonColorHoveringTop : bottom = ButtonColorHoveringBottom
                    Else
                        top = ButtonColorPassiveTop : bottom = ButtonColorPassiveBottom
                    End If
                    Using back As New Drawing2D.LinearGradientBrush(bounds, top, bottom, 90.0F)
                        g.FillRectangle(back, bounds)
                    End Using
                    Dim textLeft As Integer = 6
                    If button.Image IsNot Nothing Then
                        g.DrawIcon(button.Image, New Rectangle(6, bounds.Top + (_buttonHeight - 24) \ 2, 24, 24))
                        textLeft = 36
                    End If
                    Using bold As New Font(Font, FontStyle.Bold)
                        TextRenderer.DrawText(g, button.Text, bold, New Rectangle(textLeft, bounds.Top, Width - textLeft, _buttonHeight), If(button.Selected, ForeColorSelected, ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                    End Using
                    If i > 0 OrElse Not RemoveTopBorder Then g.DrawLine(line, 0, bounds.Top, Width, bounds.Top)
                Next
                If DrawBorders Then
                    g.DrawLine(line, 0, 0, 0, Height)
                    g.DrawLine(line, Width - 1, 0, Width - 1, Height)
                    g.DrawLine(line, 0, Height - 1, Width, Height - 1)
                End If
            End Using
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>A tab control that shows only its selected page, with no tab headers.</summary>
    Public Class KryptonEmptyTabControl
        Inherits TabControl

        Public Sub New()
            Appearance = TabAppearance.FlatButtons
            SizeMode = TabSizeMode.Fixed
            ItemSize = New Size(0, 1)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property DrawBorder() As Boolean
    End Class

End Namespace
