Imports ComponentFactory.Krypton.Toolkit
Imports System.ComponentModel

<DefaultEvent("ValueChanged")> _
Public NotInheritable Class PaletteAwareControl
    Inherits PaletteControlBase

    Private _palette As IPalette
    Private _paletteRedirect As PaletteRedirect

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        UpdateStyles()

        ' We need to know when the global palette changes
        AddHandler KryptonManager.GlobalPaletteChanged, AddressOf OnGlobalPaletteChanged

        ' Use the current global palette
        _palette = KryptonManager.CurrentGlobalPalette

        ' Hook into the palette for changes
        _paletteRedirect = New PaletteRedirect(_palette)

        SetStatusStripColors()
    End Sub

    Private Sub SetStatusStripColors()
        Me.BackColor = CType(_palette.ColorTable, ProfessionalColorTable).ButtonSelectedGradientEnd
        Me.TransparencyKey = CType(_palette.ColorTable, ProfessionalColorTable).ButtonSelectedGradientEnd
        Me.ForeColor = _palette.ColorTable.StatusStripText
    End Sub

    Private Sub OnGlobalPaletteChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Use the current global palette
        _palette = KryptonManager.CurrentGlobalPalette

        ' Update the redirection to use the new palette
        _paletteRedirect.Target = _palette

        ' Update the panel with any change 
        If _palette IsNot Nothing Then
            SetStatusStripColors()
        End If

        Invalidate()
    End Sub

    Private Sub OnPaletteLayoutChanged(ByVal sender As Object, ByVal e As PaletteLayoutEventArgs)
    End Sub

End Class

''' <summary>
''' The form-like base of PaletteAwareControl, with the event its DefaultEvent names.
''' </summary>
Public Class PaletteControlBase
    Inherits Form
    Public Event ValueChanged As EventHandler
End Class
