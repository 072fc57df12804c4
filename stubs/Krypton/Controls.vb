' Stand-in for the outside Windows Forms toolkit library ComponentFactory.Krypton.Toolkit: the
' form, buttons, check buttons and their check set, labels, input controls, border edge and grid.
' Each derives from the Windows Forms control it stands for; its Values and StateCommon objects
' put their text, images, fonts and alignment on that control.

Namespace ComponentFactory.Krypton.Toolkit

    ''' <summary>States of a form: the font of its caption header.</summary>
    Public Class FormStates
        Friend Sub New()
            Header = New PaletteTriple(Sub() Return)
        End Sub

        Public ReadOnly Property Header() As PaletteTriple
    End Class

    Public Class KryptonForm
        Inherits Form

        Public ReadOnly Property StateCommon() As New FormStates
    End Class

    Public Class KryptonButton
        Inherits Button

        Public Sub New()
            Values = New ButtonValues(Me)
            StateCommon = New PaletteTriple(AddressOf ApplyState)
            TextImageRelation = TextImageRelation.ImageBeforeText
            Dim hook As New PaletteHook(Me, Sub() KryptonManager.ApplyText(Me, _textColor))
        End Sub

        Private _textColor As Color

        Public ReadOnly Property Values() As ButtonValues
        Public ReadOnly Property StateCommon() As PaletteTriple
        Public Property ButtonStyle() As ButtonStyle
        Public Property PaletteMode() As PaletteMode

        Private Sub ApplyState()
            If StateCommon.Content.AnyFont IsNot Nothing Then Font = StateCommon.Content.AnyFont
            TextAlign = StateCommon.Content.ShortText.ToAlignment(ContentAlignment.MiddleCenter)
        End Sub
    End Class

    ''' <summary>A button that stays pressed while checked; a click toggles it.</summary>
    Public Class KryptonCheckButton
        Inherits CheckBox

        Public Sub New()
            Appearance = Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
            Values = New ButtonValues(Me)
            StateCommon = New PaletteTriple(AddressOf ApplyState)
            Dim hook As New PaletteHook(Me, Sub() KryptonManager.ApplyText(Me, _textColor))
        End Sub

        Private _textColor As Color

        Public ReadOnly Property Values() As ButtonValues
        Public ReadOnly Property StateCommon() As PaletteTriple

        Public Property AutoSizeMode() As AutoSizeMode
            Get
                Return GetAutoSizeMode()
            End Get
            Set(ByVal value As AutoSizeMode)
                SetAutoSizeMode(value)
            End Set
        End Property

        Private Sub ApplyState()
            If StateCommon.Content.AnyFont IsNot Nothing Then Font = StateCommon.Content.AnyFont
        End Sub

        ''' <summary>A checked button shows the palette's selection colour.</summary>
        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            BackColor = If(Checked, KryptonManager.Colors.ButtonSelectedGradientEnd, Color.Empty)
            ForeColor = If(Checked, Color.Black, _textColor)
            Values.Refresh()
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    ''' <summary>The check buttons of a check set.</summary>
    Public Class KryptonCheckButtonCollection
        Inherits Collection(Of KryptonCheckButton)

        Private ReadOnly _set As KryptonCheckSet

        Friend Sub New(ByVal owner As KryptonCheckSet)
            _set = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As KryptonCheckButton)
            MyBase.InsertItem(index, item)
            AddHandler item.CheckedChanged, AddressOf _set.OnButtonCheckedChanged
            If item.Checked Then _set.CheckedButton = item
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            RemoveHandler Me(index).CheckedChanged, AddressOf _set.OnButtonCheckedChanged
            If Me(index) Is _set.CheckedButton Then _set.CheckedButton = Nothing
            MyBase.RemoveItem(index)
        End Sub
    End Class

    ''' <summary>Keeps exactly one of its check buttons checked once one has been chosen.</summary>
    Public Class KryptonCheckSet
        Inherits Component
        Implements ISupportInitialize

        Private _checkedButton As KryptonCheckButton

        Public Sub New()
            CheckButtons = New KryptonCheckButtonCollection(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property CheckButtons() As KryptonCheckButtonCollection

        Public Property CheckedButton() As KryptonCheckButton
            Get
                Return _checkedButton
            End Get
            Set(ByVal value As KryptonCheckButton)
                _checkedButton = value
                For Each button As KryptonCheckButton In CheckButtons
                    button.Checked = button Is value
                Next
            End Set
        End Property

        Friend Sub OnButtonCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As KryptonCheckButton = DirectCast(sender, KryptonCheckButton)
            If button.Checked Then
                If button IsNot _checkedButton Then CheckedButton = button
            ElseIf button Is _checkedButton Then
                ' Clicking the checked button again leaves it checked.
                button.Checked = True
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonCheckBox
        Inherits CheckBox

        Shared Sub New()
            ValuePropertyProvider.Register(GetType(KryptonCheckBox), "Checked")
        End Sub

        Public Sub New()
            AutoSize = True
            Values = New LabelValues(Me)
            StateCommon = New PaletteContent(AddressOf ApplyState)
            Dim hook As New PaletteHook(Me, Sub() KryptonManager.ApplyText(Me, _textColor))
        End Sub

        Private _textColor As Color

        Public ReadOnly Property Values() As LabelValues
        Public ReadOnly Property StateCommon() As PaletteContent

        Private Sub ApplyState()
            If StateCommon.AnyFont IsNot Nothing Then Font = StateCommon.AnyFont
        End Sub
        Public Property LabelStyle() As LabelStyle
        Public Property PaletteMode() As PaletteMode
    End Class

    Public Class KryptonRadioButton
        Inherits RadioButton

        Public Sub New()
            AutoSize = True
            Values = New LabelValues(Me)
            Dim hook As New PaletteHook(Me, Sub() KryptonManager.ApplyText(Me, _textColor))
        End Sub

        Private _textColor As Color

        Public ReadOnly Property Values() As LabelValues
        Public Property LabelStyle() As LabelStyle
        Public Property PaletteMode() As PaletteMode
    End Class

    Public Class KryptonLabel
        Inherits Label

        Public Sub New()
            AutoSize = True
            Values = New LabelValues(Me)
            StateCommon = New PaletteContent(AddressOf ApplyState)
            Dim hook As New PaletteHook(Me, Sub() KryptonManager.ApplyText(Me, _textColor))
        End Sub

        Private _textColor As Color

        Public ReadOnly Property Values() As LabelValues
        Public ReadOnly Property StateCommon() As PaletteContent
        Public Property LabelStyle() As LabelStyle
        Public Property PaletteMode() As PaletteMode

        ''' <summary>The control that a click on the label gives the focus to.</summary>
        Public Property Target() As Control

        Private Sub ApplyState()
            If StateCommon.AnyFont IsNot Nothing Then Font = StateCommon.AnyFont
            TextAlign = StateCommon.ShortText.ToAlignment(TextAlign)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            If Target IsNot Nothing AndAlso Target IsNot Me Then Target.Focus()
        End Sub
    End Class

    Public Class KryptonWrapLabel
        Inherits Label

        Private _textColor As Color

        Public Sub New()
            AutoSize = True
            Dim hook As New PaletteHook(Me, Sub() KryptonManager.ApplyText(Me, _textColor))
        End Sub
    End Class

    Public Class KryptonTextBox
        Inherits TextBox

        Shared Sub New()
            ValuePropertyProvider.Register(GetType(KryptonTextBox), "Text")
        End Sub

        Public Sub New()
            StateCommon = New PaletteTriple(AddressOf ApplyState)
        End Sub

        Public ReadOnly Property StateCommon() As PaletteTriple
        Public Property InputControlStyle() As InputControlStyle

        Private Sub ApplyState()
            If StateCommon.Content.AnyFont IsNot Nothing Then Font = StateCommon.Content.AnyFont
        End Sub
    End Class

    Public Class KryptonMaskedTextBox
        Inherits MaskedTextBox
    End Class

    Public Class KryptonNumericUpDown
        Inherits NumericUpDown

        Shared Sub New()
            ValuePropertyProvider.Register(GetType(KryptonNumericUpDown), "Value")
        End Sub

        Public Sub New()
            StateCommon = New PaletteTriple(AddressOf ApplyState)
        End Sub

        Public ReadOnly Property StateCommon() As PaletteTriple
        Public Property InputControlStyle() As InputControlStyle

        Private Sub ApplyState()
            If StateCommon.Content.AnyFont IsNot Nothing Then Font = StateCommon.Content.AnyFont
        End Sub
    End Class

    ''' <summary>States of a list box: its border and its items.</summary>
    Public Class ListStates
        Friend Sub New(ByVal changed As Action)
            Border = New PaletteBorder(changed)
            Item = New PaletteTriple(changed)
        End Sub

        Public ReadOnly Property Border() As PaletteBorder
        Public ReadOnly Property Item() As PaletteTriple
    End Class

    Public Class KryptonListBox
        Inherits ListBox

        Public Sub New()
            StateCommon = New ListStates(AddressOf ApplyState)
        End Sub

        Public ReadOnly Property StateCommon() As ListStates

        Private Sub ApplyState()
            If StateCommon.Item.Content.AnyFont IsNot Nothing Then Font = StateCommon.Item.Content.AnyFont
        End Sub
    End Class

    ''' <summary>States of a combo box: its edit box and its list items.</summary>
    Public Class ComboBoxStates
        Friend Sub New(ByVal changed As Action)
            ComboBox = New PaletteTriple(changed)
            Item = New PaletteTriple(changed)
        End Sub

        Public ReadOnly Property ComboBox() As PaletteTriple
        Public ReadOnly Property Item() As PaletteTriple
    End Class

    Public Class KryptonComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Shared Sub New()
            ValuePropertyProvider.Register(GetType(KryptonComboBox), "SelectedValue")
        End Sub

        Public Sub New()
            StateCommon = New ComboBoxStates(AddressOf ApplyState)
        End Sub

        Public ReadOnly Property StateCommon() As ComboBoxStates
        Public Property InputControlStyle() As InputControlStyle
        Public Property DropBackStyle() As PaletteBackStyle
        Public Property DropButtonStyle() As ButtonStyle
        Public Property ItemStyle() As ButtonStyle
        Public Property PaletteMode() As PaletteMode

        Private Sub ApplyState()
            If StateCommon.ComboBox.Content.AnyFont IsNot Nothing Then Font = StateCommon.ComboBox.Content.AnyFont
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A line along one edge, in the palette's border colour.</summary>
    Public Class KryptonBorderEdge
        Inherits Control

        Private _orientation As Orientation = Orientation.Horizontal

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            Dim hook As New PaletteHook(Me, AddressOf Invalidate)
        End Sub

        Public Property Orientation() As Orientation
            Get
                Return _orientation
            End Get
            Set(ByVal value As Orientation)
                _orientation = value
                Invalidate()
            End Set
        End Property

        Public Property BorderStyle() As PaletteBorderStyle

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using pen As New Pen(KryptonManager.Colors.Border)
                If _orientation = Orientation.Vertical Then
                    e.Graphics.DrawLine(pen, Width \ 2, 0, Width \ 2, Height)
                Else
                    e.Graphics.DrawLine(pen, 0, Height \ 2, Width, Height \ 2)
                End If
            End Using
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>The style of each part of a grid.</summary>
    Public Class DataGridViewStyles
        Public Property Style() As DataGridViewStyle
        Public Property StyleColumn() As GridStyle
        Public Property StyleDataCells() As GridStyle
        Public Property StyleRow() As GridStyle
        Public Property StyleBackground() As PaletteBackStyle
    End Class

    ''' <summary>States of a grid: its background and its column headers.</summary>
    Public Class DataGridViewStates
        Friend Sub New(ByVal changed As Action)
            Background = New PaletteBack(changed)
            HeaderColumn = New PaletteTriple(changed)
        End Sub

        Public ReadOnly Property Background() As PaletteBack
        Public Property BackStyle() As PaletteBackStyle
        Public ReadOnly Property HeaderColumn() As PaletteTriple
    End Class

    Public Class KryptonDataGridView
        Inherits DataGridView

        Public Sub New()
            StateCommon = New DataGridViewStates(AddressOf ApplyState)
        End Sub

        Public ReadOnly Property GridStyles() As New DataGridViewStyles
        Public ReadOnly Property StateCommon() As DataGridViewStates

        ''' <summary>Leaves out the border around the grid.</summary>
        Public Property HideOuterBorders() As Boolean
            Get
                Return BorderStyle = BorderStyle.None
            End Get
            Set(ByVal value As Boolean)
                BorderStyle = If(value, BorderStyle.None, BorderStyle.FixedSingle)
            End Set
        End Property

        Private Sub ApplyState()
            If Not StateCommon.Background.Color1.IsEmpty Then BackgroundColor = StateCommon.Background.Color1
            If StateCommon.HeaderColumn.Content.AnyFont IsNot Nothing Then ColumnHeadersDefaultCellStyle.Font = StateCommon.HeaderColumn.Content.AnyFont
        End Sub
    End Class

End Namespace
