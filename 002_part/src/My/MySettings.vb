Namespace My

    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CentralHeaderVisible() As Boolean
            Get
                Return CType(Me("CentralHeaderVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CentralHeaderVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property MonitorVisible() As Boolean
            Get
                Return CType(Me("MonitorVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MonitorVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SwitchboardVisible() As Boolean
            Get
                Return CType(Me("SwitchboardVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SwitchboardVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property LocoboardVisible() As Boolean
            Get
                Return CType(Me("LocoboardVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocoboardVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Locoboard2Visible() As Boolean
            Get
                Return CType(Me("Locoboard2Visible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Locoboard2Visible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SystemPanelCollapsed() As Boolean
            Get
                Return CType(Me("SystemPanelCollapsed"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SystemPanelCollapsed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property KGlobalPalette() As Integer
            Get
                Return CType(Me("KGlobalPalette"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("KGlobalPalette") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LocoAlphaSorting() As Boolean
            Get
                Return CType(Me("LocoAlphaSorting"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocoAlphaSorting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property MonitorRMXMode() As Boolean
            Get
                Return CType(Me("MonitorRMXMode"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("MonitorRMXMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property MonitorSXBus() As Integer
            Get
                Return CType(Me("MonitorSXBus"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("MonitorSXBus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo1() As Integer
            Get
                Return CType(Me("LocoNo1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo2() As Integer
            Get
                Return CType(Me("LocoNo2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo3() As Integer
            Get
                Return CType(Me("LocoNo3"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo4() As Integer
            Get
                Return CType(Me("LocoNo4"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo5() As Integer
            Get
                Return CType(Me("LocoNo5"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo6() As Integer
            Get
                Return CType(Me("LocoNo6"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo7() As Integer
            Get
                Return CType(Me("LocoNo7"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo8() As Integer
            Get
                Return CType(Me("LocoNo8"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo9() As Integer
            Get
                Return CType(Me("LocoNo9"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo10() As Integer
            Get
                Return CType(Me("LocoNo10"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo11() As Integer
            Get
                Return CType(Me("LocoNo11"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo11") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property LocoNo12() As Integer
            Get
                Return CType(Me("LocoNo12"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LocoNo12") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus1() As Byte
            Get
                Return CType(Me("WDActiveBus1"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus2() As Byte
            Get
                Return CType(Me("WDActiveBus2"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus3() As Byte
            Get
                Return CType(Me("WDActiveBus3"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus4() As Byte
            Get
                Return CType(Me("WDActiveBus4"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus5() As Byte
            Get
                Return CType(Me("WDActiveBus5"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus6() As Byte
            Get
                Return CType(Me("WDActiveBus6"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus7() As Byte
            Get
                Return CType(Me("WDActiveBus7"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus8() As Byte
            Get
                Return CType(Me("WDActiveBus8"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDActiveBus9() As Byte
            Get
                Return CType(Me("WDActiveBus9"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDActiveBus9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr1() As Byte
            Get
                Return CType(Me("WDAddr1"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr2() As Byte
            Get
                Return CType(Me("WDAddr2"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr3() As Byte
            Get
                Return CType(Me("WDAddr3"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr4() As Byte
            Get
                Return CType(Me("WDAddr4"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr5() As Byte
            Get
                Return CType(Me("WDAddr5"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr6() As Byte
            Get
                Return CType(Me("WDAddr6"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr7() As Byte
            Get
                Return CType(Me("WDAddr7"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr8() As Byte
            Get
                Return CType(Me("WDAddr8"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WDAddr9() As Byte
            Get
                Return CType(Me("WDAddr9"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("WDAddr9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RMXPort() As String
            Get
                Return CType(Me("RMXPort"), String)
            End Get
            Set(ByVal value As String)
                Me("RMXPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("57600")> _
        Public Property RMXBaudRate() As Integer
            Get
                Return CType(Me("RMXBaudRate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RMXBaudRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property RMXWatchDog() As Boolean
            Get
                Return CType(Me("RMXWatchDog"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RMXWatchDog") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SaveRMX0() As Boolean
            Get
                Return CType(Me("SaveRMX0"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SaveRMX0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SaveRMX1() As Boolean
            Get
                Return CType(Me("SaveRMX1"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SaveRMX1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property StopOnDisconnect() As Boolean
            Get
                Return CType(Me("StopOnDisconnect"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("StopOnDisconnect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property HSXPort() As String
            Get
                Return CType(Me("HSXPort"), String)
            End Get
            Set(ByVal value As String)
                Me("HSXPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("19200")> _
        Public Property HSXBaudRate() As Integer
            Get
                Return CType(Me("HSXBaudRate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HSXBaudRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property HSXIType() As Integer
            Get
                Return CType(Me("HSXIType"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HSXIType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property HSXAutoConnect() As Boolean
            Get
                Return CType(Me("HSXAutoConnect"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("HSXAutoConnect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property HSXBus0() As Integer
            Get
                Return CType(Me("HSXBus0"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HSXBus0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property HSXBus1() As Integer
            Get
                Return CType(Me("HSXBus1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HSXBus1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property HSXBus2() As Integer
            Get
                Return CType(Me("HSXBus2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HSXBus2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property HSXBus0Enabled() As Boolean
            Get
                Return CType(Me("HSXBus0Enabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("HSXBus0Enabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property HSXBus1Enabled() As Boolean
            Get
                Return CType(Me("HSXBus1Enabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("HSXBus1Enabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property HSXBus2Enabled() As Boolean
            Get
                Return CType(Me("HSXBus2Enabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("HSXBus2Enabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property VRMXPort() As String
            Get
                Return CType(Me("VRMXPort"), String)
            End Get
            Set(ByVal value As String)
                Me("VRMXPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("57600")> _
        Public Property VRMXBaudRate() As Integer
            Get
                Return CType(Me("VRMXBaudRate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("VRMXBaudRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property VRMXEventHandling() As Boolean
            Get
                Return CType(Me("VRMXEventHandling"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VRMXEventHandling") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property VRMXAutoConnect() As Boolean
            Get
                Return CType(Me("VRMXAutoConnect"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VRMXAutoConnect") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property VSXPort() As String
            Get
                Return CType(Me("VSXPort"), String)
            End Get
            Set(ByVal value As String)
                Me("VSXPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("19200")> _
        Public Property VSXBaudRate() As Integer
            Get
                Return CType(Me("VSXBaudRate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("VSXBaudRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property VSXEventHandling() As Boolean
            Get
                Return CType(Me("VSXEventHandling"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VSXEventHandling") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property VSXSecondBus() As Boolean
            Get
                Return CType(Me("VSXSecondBus"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VSXSecondBus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property VSXExpertMode() As Boolean
            Get
                Return CType(Me("VSXExpertMode"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VSXExpertMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property VSXBus0() As Integer
            Get
                Return CType(Me("VSXBus0"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("VSXBus0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property VSXBus1() As Integer
            Get
                Return CType(Me("VSXBus1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("VSXBus1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property VSXTimeout() As Integer
            Get
                Return CType(Me("VSXTimeout"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("VSXTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RMXDataConnectionString() As String
            Get
                Return CType(Me("RMXDataConnectionString"), String)
            End Get
            Set(ByVal value As String)
                Me("RMXDataConnectionString") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
