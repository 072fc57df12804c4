' Holds application-wide shared state as module fields: the RMX folder under My Documents and the
' connection string built from it, a Krypton theme manager, database and cache worker objects, the
' serial port list, and two DeviceModule.Commands stores. The nested LocoNumberPersister copies
' twelve loco-number settings into the _locoStore category values and writes them back to user
' settings. Every other part of the program reaches these objects through the module, so they
' share one instance each.
Option Strict off
Imports Microsoft.VisualBasic
Imports ComponentFactory.Krypton
Imports ComponentFactory.Krypton.Toolkit


Friend Module AppState


    Friend _documentsFolder As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\RMX"
    ''' <summary>
    ''' Module field initializers run in declaration order, so _documentsFolder must stay above this
    ''' line; moved below it, the folder would still be Nothing here and the path would lose its
    ''' folder part.
    ''' </summary>
    Friend _connectionString As String = "Data Source=" & _documentsFolder & "\MAIN.dbm"
    Friend _loggingEnabled As Boolean = False


#Region "KryptonManager1"

    Friend WithEvents KryptonManager1 As New KryptonManager

#End Region

    Friend _database As New DataServices.LocalDatabase
    Friend _dataCache As New ContextQueueHelpers.ContextQueueWorker
    Friend _isLoaded As Boolean = False
    Friend _label As String = ""
    ''' <summary>
    ''' An upper bound of 15 gives sixteen bytes, indices 0 through 15.
    ''' </summary>
    Friend _keyBuffer(15) As Byte
    ''' <summary>
    ''' Read once when the module initializes, so ports attached later are not listed; with no ports
    ''' the array is empty.
    ''' </summary>
    Friend _portNames() As String = IO.Ports.SerialPort.GetPortNames()
    Friend _locoStore As New DeviceModule.Commands
    Friend WithEvents _rmxStore As New DeviceModule.Commands

    Friend Function GetRmxStore() As DeviceModule.Commands
        Return _rmxStore
    End Function

    Friend Function GetManager() As KryptonManager
        Return KryptonManager1
    End Function

    Public NotInheritable Class LocoNumberPersister

        ''' <summary>
        ''' Category indices 1 to 12 map one-to-one onto the settings LocoNo1 to LocoNo12.
        ''' </summary>
        Public Sub LoadLocoNumbers()
            _locoStore.SetCategoryValue(1, My.Settings.LocoNo1)
            _locoStore.SetCategoryValue(2, My.Settings.LocoNo2)
            _locoStore.SetCategoryValue(3, My.Settings.LocoNo3)
            _locoStore.SetCategoryValue(4, My.Settings.LocoNo4)
            _locoStore.SetCategoryValue(5, My.Settings.LocoNo5)
            _locoStore.SetCategoryValue(6, My.Settings.LocoNo6)
            _locoStore.SetCategoryValue(7, My.Settings.LocoNo7)
            _locoStore.SetCategoryValue(8, My.Settings.LocoNo8)
            _locoStore.SetCategoryValue(9, My.Settings.LocoNo9)
            _locoStore.SetCategoryValue(10, My.Settings.LocoNo10)
            _locoStore.SetCategoryValue(11, My.Settings.LocoNo11)
            _locoStore.SetCategoryValue(12, My.Settings.LocoNo12)
        End Sub

        Public Sub SaveLocoNumbers()
            My.Settings.LocoNo1 = _locoStore.GetCategoryValue(1)
            My.Settings.LocoNo2 = _locoStore.GetCategoryValue(2)
            My.Settings.LocoNo3 = _locoStore.GetCategoryValue(3)
            My.Settings.LocoNo4 = _locoStore.GetCategoryValue(4)
            My.Settings.LocoNo5 = _locoStore.GetCategoryValue(5)
            My.Settings.LocoNo6 = _locoStore.GetCategoryValue(6)
            My.Settings.LocoNo7 = _locoStore.GetCategoryValue(7)
            My.Settings.LocoNo8 = _locoStore.GetCategoryValue(8)
            My.Settings.LocoNo9 = _locoStore.GetCategoryValue(9)
            My.Settings.LocoNo10 = _locoStore.GetCategoryValue(10)
            My.Settings.LocoNo11 = _locoStore.GetCategoryValue(11)
            My.Settings.LocoNo12 = _locoStore.GetCategoryValue(12)
            ' The assignments above only change in-memory settings; this call persists them.
            My.Settings.Save()
        End Sub

    End Class


End Module
