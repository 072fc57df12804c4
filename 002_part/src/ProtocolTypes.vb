Friend Module ProtocolTypes

    ''' <summary>
    ''' The SX interface kinds. Setting HSXIType stores the number, so each member keeps its value.
    ''' </summary>
    Friend Enum InterfaceType
        Serial115k = 0
        HsxControllerBox = 1
        DmpNano = 2
        Serial57600 = 3
        AutoHsxController = 4
        MidiTimingFix = 5
        SerialUsb = 6
        ParallelPort = 7
    End Enum

End Module
