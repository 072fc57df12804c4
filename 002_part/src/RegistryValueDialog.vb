''' <summary>
''' Lets the user view and enter a serial. On load, the text box is filled from a value stored under
''' a LocalMachine registry key. Each edit re-checks the text through the shared LicenseReader to
''' decide whether the accept button and label are shown. Accepting writes a readable serial back to
''' the same key and value name, then closes with OK.
''' </summary>
Friend NotInheritable Class RegistryValueDialog
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Private regKey As Microsoft.Win32.RegistryKey
    Private serial As String
    Private reader As New LicenseModule.LicenseReader
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub RegistryValueDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The key is opened read-only. If the key is missing, the next line throws and the
            ' empty Catch leaves the box blank.
            Me.regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StringDecoder.DecodeString(2001813101), False)
            Me.serial = CStr(Me.regKey.GetValue(StringDecoder.DecodeString(2001813055)))
            Me.regKey.Close()
            Me.KryptonMaskedTextBox1.Text = Me.serial
        Catch ex As Exception
        End Try
    End Sub

    Private Sub KryptonMaskedTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonMaskedTextBox1.TextChanged
        Dim firstValue, secondValue As Integer
        Dim licenseDate As Date
        Dim flag As Byte
        Dim kind As LicenseModule.LicenseKind
        If (Me.reader.TryReadLicense(Me.KryptonMaskedTextBox1.Text, kind, firstValue, secondValue, licenseDate, flag)) Then
            ' A Trial serial enables accepting only when flag is 1. Any other kind that reads
            ' successfully enables it.
            If ((kind = LicenseModule.LicenseKind.Trial) And Not (flag = 1)) Then
                Me.KryptonButton2.Enabled = False
                Me.KryptonWrapLabel2.Visible = False
                Exit Sub
            Else
                Me.KryptonButton2.Enabled = True
                Me.KryptonWrapLabel2.Visible = True
                Exit Sub
            End If
        End If
        ' Reached only when the text does not read as a license.
        Me.KryptonButton2.Enabled = False
        Me.KryptonWrapLabel2.Visible = False
    End Sub

    Private Sub KryptonButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton2.Click
        Me.serial = Me.KryptonMaskedTextBox1.Text
        Dim kind As LicenseModule.LicenseKind
        Dim firstValue, secondValue As Integer
        Dim licenseDate As Date
        Dim flag As Byte
        If (Me.reader.TryReadLicense(Me.serial, kind, firstValue, secondValue, licenseDate, flag)) Then
            Try
                ' The key is opened writable. Any failure here, such as a missing key or no write
                ' access, is swallowed, so nothing is saved.
                Me.regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StringDecoder.DecodeString(2001813101), True)
                Me.regKey.SetValue(StringDecoder.DecodeString(2001813055), Me.serial)
                Me.regKey.Close()
            Catch ex As System.Exception

            End Try
        End If
        ' OK is returned even when the serial was unreadable or the write failed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
