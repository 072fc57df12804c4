' Stand-in for the outside Windows Forms toolkit library ComponentFactory.Krypton.Toolkit: the
' palette and style enums and the state value objects that the forms' designer code sets. The
' controls of this stand-in read these values back and apply fonts, alignment and borders.

Namespace ComponentFactory.Krypton.Toolkit

    <Flags()>
    Public Enum PaletteDrawBorders
        None = 0
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
        All = 15
    End Enum

    Public Enum InheritBool
        Inherit
        [True]
        [False]
    End Enum

    Public Enum PaletteRelativeAlign
        Inherit = -1
        Near
        Center
        Far
    End Enum

    Public Enum PaletteRelativeEdgeAlign
        Inherit = -1
        Near
        Far
    End Enum

    Public Enum VisualOrientation
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum PaletteButtonSpecStyle
        ArrowLeft
        ArrowRight
        ArrowUp
        ArrowDown
    End Enum

    Public Enum PaletteMode
        [Global]
    End Enum

    Public Enum PaletteBackStyle
        PanelClient
        PanelCustom1
    End Enum

    Public Enum PaletteBorderStyle
        ButtonStandalone
        GridHeaderColumnList
    End Enum

    Public Enum LabelStyle
        NormalPanel
        TitlePanel
    End Enum

    Public Enum ButtonStyle
        Standalone
    End Enum

    Public Enum InputControlStyle
        Standalone
    End Enum

    Public Enum GridStyle
        Sheet
    End Enum

    Public Enum DataGridViewStyle
        Sheet
    End Enum

    ''' <summary>Background of a state: the colour that replaces the palette's.</summary>
    Public Class PaletteBack
        Private ReadOnly _changed As Action
        Private _color1 As Color = Color.Empty

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Public Property Color1() As Color
            Get
                Return _color1
            End Get
            Set(ByVal value As Color)
                _color1 = value
                _changed()
            End Set
        End Property
    End Class

    ''' <summary>Border of a state: which edges are drawn, their width and the corner rounding.</summary>
    Public Class PaletteBorder
        Private ReadOnly _changed As Action
        Private _drawBorders As PaletteDrawBorders = PaletteDrawBorders.All
        Private _draw As InheritBool = InheritBool.Inherit
        Private _width As Integer = 1

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Public Property DrawBorders() As PaletteDrawBorders
            Get
                Return _drawBorders
            End Get
            Set(ByVal value As PaletteDrawBorders)
                _drawBorders = value
                _changed()
            End Set
        End Property

        Public Property Draw() As InheritBool
            Get
                Return _draw
            End Get
            Set(ByVal value As InheritBool)
                _draw = value
                _changed()
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                _changed()
            End Set
        End Property

        Public Property Rounding() As Integer

        ''' <summary>The width taken on each edge that is drawn.</summary>
        Friend ReadOnly Property Edge(ByVal side As PaletteDrawBorders) As Integer
            Get
                If _draw = InheritBool.False OrElse (_drawBorders And side) = 0 Then Return 0
                Return _width
            End Get
        End Property

        ''' <summary>Fills the chosen edges of bounds with the border colour.</summary>
        Friend Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal color As Color)
            Using brush As New SolidBrush(color)
                g.FillRectangle(brush, bounds.Left, bounds.Top, bounds.Width, Edge(PaletteDrawBorders.Top))
                g.FillRectangle(brush, bounds.Left, bounds.Bottom - Edge(PaletteDrawBorders.Bottom), bounds.Width, Edge(PaletteDrawBorders.Bottom))
                g.FillRectangle(brush, bounds.Left, bounds.Top, Edge(PaletteDrawBorders.Left), bounds.Height)
                g.FillRectangle(brush, bounds.Right - Edge(PaletteDrawBorders.Right), bounds.Top, Edge(PaletteDrawBorders.Right), bounds.Height)
            End Using
        End Sub

        ''' <summary>The room the drawn edges take, as padding for the content.</summary>
        Friend Function ToPadding() As Padding
            Return New Padding(Edge(PaletteDrawBorders.Left), Edge(PaletteDrawBorders.Top), Edge(PaletteDrawBorders.Right), Edge(PaletteDrawBorders.Bottom))
        End Function
    End Class

    ''' <summary>Font and alignment of one text of a content.</summary>
    Public Class PaletteContentText
        Private ReadOnly _changed As Action
        Private _font As Font
        Private _textH As PaletteRelativeAlign = PaletteRelativeAlign.Inherit
        Private _textV As PaletteRelativeAlign = PaletteRelativeAlign.Inherit

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Public Property Font() As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
                _changed()
            End Set
        End Property

        Public Property TextH() As PaletteRelativeAlign
            Get
                Return _textH
            End Get
            Set(ByVal value As PaletteRelativeAlign)
                _textH = value
                _changed()
            End Set
        End Property

        Public Property TextV() As PaletteRelativeAlign
            Get
                Return _textV
            End Get
            Set(ByVal value As PaletteRelativeAlign)
                _textV = value
                _changed()
            End Set
        End Property

        ''' <summary>The alignment as a ContentAlignment, or fallback where neither is set.</summary>
        Friend Function ToAlignment(ByVal fallback As ContentAlignment) As ContentAlignment
            If _textH = PaletteRelativeAlign.Inherit AndAlso _textV = PaletteRelativeAlign.Inherit Then Return fallback
            Dim h As Integer = If(_textH = PaletteRelativeAlign.Inherit, PaletteRelativeAlign.Center, _textH)
            Dim v As Integer = If(_textV = PaletteRelativeAlign.Inherit, PaletteRelativeAlign.Center, _textV)
            ' ContentAlignment runs 1, 2, 4 across a row and steps by 16 for each row down.
            Return CType((1 << h) << (4 * v), ContentAlignment)
        End Function
    End Class

    ''' <summary>Content of a state: its short text, long text and input font.</summary>
    Public Class PaletteContent
        Private ReadOnly _changed As Action
        Private _font As Font

        Friend Sub New(ByVal changed As Action)
            _changed = changed
            ShortText = New PaletteContentText(changed)
            LongText = New PaletteContentText(changed)
        End Sub

        Public ReadOnly Property ShortText() As PaletteContentText
        Public ReadOnly Property LongText() As PaletteContentText

        Public Property Font() As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
                _changed()
            End Set
        End Property

        ''' <summary>The font set for this content, or Nothing.</summary>
        Friend ReadOnly Property AnyFont() As Font
            Get
                If _font IsNot Nothing Then Return _font
                Return ShortText.Font
            End Get
        End Property
    End Class

    ''' <summary>Back, border and content of one state of a control.</summary>
    Public Class PaletteTriple
        Friend Sub New(ByVal changed As Action)
            Back = New PaletteBack(changed)
            Border = New PaletteBorder(changed)
            Content = New PaletteContent(changed)
        End Sub

        Public ReadOnly Property Back() As PaletteBack
        Public ReadOnly Property Border() As PaletteBorder
        Public ReadOnly Property Content() As PaletteContent
    End Class

    ''' <summary>Text and image shown by a label, check box or radio button.</summary>
    Public Class LabelValues
        Protected ReadOnly _owner As Control
        Private _extraText As String = String.Empty
        Private _image As Image

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        Public Property Text() As String
            Get
                Return _owner.Text
            End Get
            Set(ByVal value As String)
                _owner.Text = value
            End Set
        End Property

        Public Property ExtraText() As String
            Get
                Return _extraText
            End Get
            Set(ByVal value As String)
                _extraText = value
                _owner.Invalidate()
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                Refresh()
            End Set
        End Property

        ''' <summary>Puts the image that fits the owner's state on the owner.</summary>
        Friend Overridable Sub Refresh()
            If TypeOf _owner Is Label Then
                DirectCast(_owner, Label).Image = _image
            ElseIf TypeOf _owner Is ButtonBase Then
                DirectCast(_owner, ButtonBase).Image = _image
            End If
        End Sub
    End Class

    ''' <summary>The images a check button shows while checked.</summary>
    Public Class CheckedImages
        Private ReadOnly _changed As Action
        Private _normal As Image

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Public Property ImageCheckedNormal() As Image
            Get
                Return _normal
            End Get
            Set(ByVal value As Image)
                _normal = value
                _changed()
            End Set
        End Property

        Public Property ImageCheckedPressed() As Image
        Public Property ImageCheckedTracking() As Image
    End Class

    ''' <summary>Text and images of a button; a checked check button shows its checked image.</summary>
    Public Class ButtonValues
        Inherits LabelValues

        Friend Sub New(ByVal owner As ButtonBase)
            MyBase.New(owner)
            ImageStates = New CheckedImages(AddressOf Refresh)
        End Sub

        Public ReadOnly Property ImageStates() As CheckedImages

        Friend Overrides Sub Refresh()
            Dim box As CheckBox = TryCast(_owner, CheckBox)
            If box IsNot Nothing AndAlso box.Checked AndAlso ImageStates.ImageCheckedNormal IsNot Nothing Then
                box.Image = ImageStates.ImageCheckedNormal
            Else
                DirectCast(_owner, ButtonBase).Image = Image
            End If
        End Sub
    End Class

    ''' <summary>Heading, description and image of a header.</summary>
    Public Class HeaderValues
        Private ReadOnly _changed As Action
        Private _heading As String = String.Empty
        Private _description As String = String.Empty
        Private _image As Image

        Friend Sub New(ByVal changed As Action)
            _changed = changed
        End Sub

        Public Property Heading() As String
            Get
                Return _heading
            End Get
            Set(ByVal value As String)
                _heading = value
                _changed()
            End Set
        End Property

        Public Property Description() As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
                _changed()
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
                _changed()
            End Set
        End Property
    End Class

End Namespace
