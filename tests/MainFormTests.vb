Public Class MainFormTests

    ' the start as the program makes it: MainForm from AppInfoProvider, its load restores the
    ' tiles' bus and address, the loco slots and the theme from the settings
    <Fact>
    Public Sub StartRestoresTheSavedState()
        AppSettings.GetSettings().WDActiveBus3 = 1
        AppSettings.GetSettings().WDAddr3 = 5
        AppSettings.GetSettings().LocoNo2 = 17
        AppSettings.GetSettings().KGlobalPalette = ComponentFactory.Krypton.Toolkit.PaletteModeManager.SparkleBlue
        Dim form As MainForm = AppInfoProvider.ana().aoe()
        Try
            form.Show()
            Assert.Equal(CByte(1), form.ThirdPage.GetActiveBus())
            Assert.Equal(5, form.ThirdPage.GetAddress())
            Assert.Equal(17, AppState.GetRmxStore().GetCategoryValue(2))
            Assert.Equal(ComponentFactory.Krypton.Toolkit.PaletteModeManager.SparkleBlue, AppState.GetManager().GlobalPaletteMode)
        Finally
            form.Close()
            AppSettings.GetSettings().Reset()
        End Try
    End Sub

    ' a View item hides its panel, and after a restart the item and the panel are as left
    <Fact>
    Public Sub ViewItemKeepsItsPanelHiddenAcrossRestart()
        AppSettings.GetSettings().MonitorVisible = True
        Dim form As MainForm = AppInfoProvider.ana().aoe()
        form.Show()
        form.ShowStatusMenuItem.PerformClick()
        Assert.False(form.ListHeaderGroup.Visible)
        form.Close()
        AppSettings.GetSettings().Reload()
        form = AppInfoProvider.ana().aoe()
        Try
            form.Show()
            Assert.False(form.ShowStatusMenuItem.Checked)
            Assert.False(form.ListHeaderGroup.Visible)
            form.ShowStatusMenuItem.PerformClick()
            Assert.True(form.ListHeaderGroup.Visible)
        Finally
            form.Close()
            AppSettings.GetSettings().Reset()
        End Try
    End Sub

End Class
