''' <summary>
''' Carries a value from the programming screens to ModeSwitchView, which moves the arrows of its
''' big switchers: SwitchBig1 those of KSwitcherBig1/3, SwitchBig2 those of KSwitcherBig2/4. The
''' events are Shared, so any instance's SetValue reaches every view.
''' </summary>
Friend NotInheritable Class DisplayController

    Public Shared Event SwitchBig1(ByVal value As Byte)
    Public Shared Event SwitchBig2(ByVal value As Byte)

    ''' <summary>
    ''' The one value the screens send is the second address (PreferencesDialog's NumericUpDown2,
    ''' shown only for a two-address signal), so it goes to the second switcher pair.
    ''' </summary>
    Public Sub SetValue(ByVal value As Byte)
        RaiseEvent SwitchBig2(value)
    End Sub

End Class
