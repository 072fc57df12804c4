' The pages of ModeSwitchView's two tab controls; InitializeComponent gives each its size.
Friend Class ParameterGrid : Inherits UserControl : End Class
Friend Class ChartPanel : Inherits UserControl : End Class
Friend Class LogPanel : Inherits UserControl : End Class
Friend Class ReportPanel : Inherits UserControl : End Class
Friend Class TrendPanel : Inherits UserControl : End Class
Friend Class AlarmPanel : Inherits UserControl : End Class
Friend Class StatusPanel : Inherits UserControl : End Class
Friend Class ProfilePanel : Inherits UserControl : End Class
Friend Class HistoryPanel : Inherits UserControl : End Class
Friend Class SummaryPanel : Inherits UserControl : End Class
Friend Class DetailPanel : Inherits UserControl : End Class
