' Stand-in for the outside Windows Forms toolkit library ComponentFactory.Krypton.Toolkit: the
' manager of the global palette, the palettes it hands out and their colour tables. The
' controls of this stand-in take their panel, header and border colours from the global palette
' and repaint when it changes.

Namespace ComponentFactory.Krypton.Toolkit

    Public Enum PaletteModeManager
        ProfessionalSystem
        ProfessionalOffice2003
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
        SparkleBlue
        SparkleOrange
        SparklePurple
    End Enum

    Public Interface IPalette
        ReadOnly Property ColorTable() As KryptonColorTable
    End Interface

    ''' <summary>The colours of one palette mode.</summary>
    Public Class KryptonColorTable
        Inherits ProfessionalColorTable

        ' Panel, header, border, text and selection colours of each mode, in the order of
        ' PaletteModeManager; ProfessionalSystem takes the system colours instead.
        Private Shared ReadOnly _schemes As Integer()() = {
            Nothing,
            New Integer() {&HFFE3EFFF, &HFF5987D6, &HFF002D96, &HFF000000, &HFFFFDF9A},
            New Integer() {&HFFBFDBFF, &HFFE3EFFF, &HFF6593CF, &HFF15428B, &HFFFFE7A2},
            New Integer() {&HFFD0D4DD, &HFFEBEEF2, &HFF6F7074, &HFF4C535C, &HFFFFE7A2},
            New Integer() {&HFF535353, &HFF767676, &HFF2B2B2B, &HFFFFFFFF, &HFFFFE7A2},
            New Integer() {&HFFCFDDEE, &HFFBBCEE6, &HFFA0B2CC, &HFF1E395B, &HFFFFE294},
            New Integer() {&HFFE9EDF1, &HFFDCE2EA, &HFFA4ABB6, &HFF3B3B3B, &HFFFFE294},
            New Integer() {&HFF717171, &HFF505050, &HFF282828, &HFFFFFFFF, &HFFFFE294},
            New Integer() {&HFF2C384A, &HFF435775, &HFF111925, &HFFFFFFFF, &HFFFFCA69},
            New Integer() {&HFF363636, &HFFFA9632, &HFF1E1E1E, &HFFFFFFFF, &HFFFFCA69},
            New Integer() {&HFF363636, &HFFA06EC8, &HFF1E1E1E, &HFFFFFFFF, &HFFE0B0FF}}

        Private ReadOnly _colors() As Color

        Friend Sub New(ByVal mode As PaletteModeManager)
            Dim scheme As Integer() = _schemes(mode)
            If scheme Is Nothing Then
                _colors = New Color() {SystemColors.Control, SystemColors.GradientActiveCaption, SystemColors.ControlDark, SystemColors.ControlText, MyBase.ButtonSelectedGradientEnd}
            Else
                _colors = Array.ConvertAll(scheme, Function(argb) Color.FromArgb(argb))
            End If
        End Sub

        Friend ReadOnly Property PanelBack() As Color
            Get
                Return _colors(0)
            End Get
        End Property

        Friend ReadOnly Property HeaderBack() As Color
            Get
                Return _colors(1)
            End Get
        End Property

        Friend ReadOnly Property Border() As Color
            Get
                Return _colors(2)
            End Get
        End Property

        Public ReadOnly Property StatusStripText() As Color
            Get
                Return _colors(3)
            End Get
        End Property

        ''' <summary>Text on a header: light on dark headers, else the palette's text colour.</summary>
        Friend ReadOnly Property HeaderText() As Color
            Get
                Return If(HeaderBack.GetBrightness() < 0.45F, Color.White, _colors(3))
            End Get
        End Property

        Public Overrides ReadOnly Property ButtonSelectedGradientEnd() As Color
            Get
                Return _colors(4)
            End Get
        End Property
    End Class

    ''' <summary>A palette built in for one palette mode.</summary>
    Public Class PaletteBuiltIn
        Implements IPalette

        Private ReadOnly _colorTable As KryptonColorTable

        Friend Sub New(ByVal mode As PaletteModeManager)
            _colorTable = New KryptonColorTable(mode)
        End Sub

        Public ReadOnly Property ColorTable() As KryptonColorTable Implements IPalette.ColorTable
            Get
                Return _colorTable
            End Get
        End Property
    End Class

    ''' <summary>Hands every request on to the palette it points at.</summary>
    Public Class PaletteRedirect
        Implements IPalette

        Public Sub New(ByVal target As IPalette)
            Me.Target = target
        End Sub

        Public Property Target() As IPalette

        Public ReadOnly Property ColorTable() As KryptonColorTable Implements IPalette.ColorTable
            Get
                Return Target.ColorTable
            End Get
        End Property
    End Class

    Public Class PaletteLayoutEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Holds the palette mode shared by every control; a change raises GlobalPaletteChanged.</summary>
    Public Class KryptonManager
        Inherits Component

        Private Shared _mode As PaletteModeManager = PaletteModeManager.Office2007Blue
        Private Shared _palette As IPalette = New PaletteBuiltIn(_mode)

        Public Shared Event GlobalPaletteChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property GlobalPaletteMode() As PaletteModeManager
            Get
                Return _mode
            End Get
            Set(ByVal value As PaletteModeManager)
                If value = _mode Then Return
                _mode = value
                _palette = New PaletteBuiltIn(value)
                RaiseEvent GlobalPaletteChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shared ReadOnly Property CurrentGlobalPalette() As IPalette
            Get
                Return _palette
            End Get
        End Property

        Friend Shared ReadOnly Property Colors() As KryptonColorTable
            Get
                Return _palette.ColorTable
            End Get
        End Property

        ''' <summary>
        ''' Gives the control the palette's text colour, unless its colour was set apart from the
        ''' palette; applied keeps the colour given last.
        ''' </summary>
        Friend Shared Sub ApplyText(ByVal c As Control, ByRef applied As Color)
            Dim ambient As Color = If(c.Parent IsNot Nothing, c.Parent.ForeColor, Control.DefaultForeColor)
            If c.ForeColor = applied OrElse (applied.IsEmpty AndAlso c.ForeColor = ambient) Then
                applied = Colors.StatusStripText
                c.ForeColor = applied
            End If
        End Sub
    End Class

    ''' <summary>Runs apply when the owner's handle is made and whenever the global palette changes.</summary>
    Friend NotInheritable Class PaletteHook
        Private ReadOnly _apply As Action

        Friend Sub New(ByVal owner As Control, ByVal apply As Action)
            _apply = apply
            AddHandler owner.HandleCreated, AddressOf Attach
            AddHandler owner.HandleDestroyed, AddressOf Detach
        End Sub

        Private Sub Attach(ByVal sender As Object, ByVal e As EventArgs)
            AddHandler KryptonManager.GlobalPaletteChanged, AddressOf Changed
            _apply()
        End Sub

        Private Sub Detach(ByVal sender As Object, ByVal e As EventArgs)
            RemoveHandler KryptonManager.GlobalPaletteChanged, AddressOf Changed
        End Sub

        Private Sub Changed(ByVal sender As Object, ByVal e As EventArgs)
            _apply()
        End Sub
    End Class

End Namespace
