Imports System.Management

''' <summary>
''' Holds the application's licence state in module-level fields, along with the routines that fill
''' those fields and test against them. LoadLicense reads a stored serial from the local-machine
''' registry and passes it to LicenseReader.TryReadLicense. TryReadLicense decodes the key with
''' KeyCodec, checks two XOR checksums from ChecksumCalculator, parses an embedded date, and
''' compares two embedded integers with hashes of the processor ID and the user name. On success it
''' writes the licence kind, two validation codes, the date and the flag bits back into the module
''' fields. LicenseValidator later accepts a 16-byte registration buffer only if the integer derived
''' from it is nonzero and equals one of the stored ValidationCodes. Because those codes start at
''' zero and zero never validates, LoadLicense has to run first.
''' </summary>
Friend Module LicenseModule

    ''' <summary>
    ''' ValidateLicense fills this field and the next two through ByRef parameters of
    ''' ReadLicenseFields. The date can be written even when that read then returns 0.
    ''' </summary>
    Friend LicenseDate As DateTime
    Friend LicenseCode As Integer
    Friend LicenseKey As String
    Friend LicenseSerial As String
    ''' <summary>
    ''' Set by TryReadLicense, which resets it to None before it checks anything.
    ''' </summary>
    Friend ActiveLicenseKind As LicenseKind
    ''' <summary>
    ''' Receives the low three bits of decoded key byte 5, so its range is 0 to 7. A failed read
    ''' leaves its earlier value.
    ''' </summary>
    Friend LicenseFlags As Byte
    Friend ActivationToken As String
    Friend ActivationDate As DateTime
    Private _random As New Random(Now.Millisecond)
    ''' <summary>
    ''' Two elements, at indices 0 and 1. They receive the two integers embedded in the product key,
    ''' and ValidateLicense compares a registration buffer's value against them.
    ''' </summary>
    Friend ValidationCodes(1) As Integer

    ''' <summary>
    ''' Reads the serial the licence dialog stores and sets the licence state from it. Without a
    ''' key that TryReadLicense accepts, the kind stays None and the codes 0.
    ''' </summary>
    Friend Sub LoadLicense()
        ' Any failure here, including a missing registry key that leaves regKey as Nothing, is
        ' swallowed. LicenseSerial then keeps its previous value, and the read below still runs.
        Try
            Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StringDecoder.DecodeString(2001813101), False)
            LicenseSerial = CStr(regKey.GetValue(StringDecoder.DecodeString(2001813055)))
            regKey.Close()
        Catch ex As Exception
        End Try
        ' The Boolean result is discarded. TryReadLicense resets the kind and both codes before
        ' checking anything, so a rejected key leaves None and zeros.
        Call New LicenseReader().TryReadLicense(LicenseSerial, ActiveLicenseKind, ValidationCodes(0), ValidationCodes(1), ActivationDate, LicenseFlags)
    End Sub

    Private NotInheritable Class KeyCodec

        ''' <summary>
        ''' Turns a 24-symbol key into 15 bytes. Each symbol's 0-based position in AppState._label
        ''' supplies 5 bits, which gives 120 bits in total. After the two reversals and the per-byte
        ''' reversal, symbol j of the reversed key feeds stream bits 5j to 5j+4, lowest bit first,
        ''' and byte i takes stream bits 8i to 8i+7 with bit 0 lowest. For example, a first reversed
        ''' symbol at position 1 sets only bit 0 of byte 0. Callers must check IsValidKeyFormat
        ''' first.
        ''' </summary>
        Friend Shared Function DecodeKey(ByVal eStringToDecode As String) As Byte()
            Dim lngBase(23) As Integer
            Dim btBytesToDecode(14) As Byte
            Dim strBytesInBits As String = String.Empty
            eStringToDecode = Replace(eStringToDecode, "-", String.Empty)
            eStringToDecode = StrReverse(eStringToDecode)
            Dim i As Integer = 0
            Do
                lngBase(i) = InStr(AppState._label, eStringToDecode.Substring(i, 1)) - 1
                strBytesInBits = IntToBits(lngBase(i)) & strBytesInBits
                i = i + 1
            Loop While i <= 23
            strBytesInBits = StrReverse(strBytesInBits)
            i = 0
            Do
                btBytesToDecode(i) = CByte(BitsToInt(StrReverse(strBytesInBits.Substring(i * 8, 8))))
                i = i + 1
            Loop While i <= 14
            Return btBytesToDecode
        End Function

        ''' <summary>
        ''' Dashes are removed first, so the key may be grouped in any way. After that it needs
        ''' exactly 24 characters, and every one must appear in AppState._label.
        ''' </summary>
        Friend Shared Function IsValidKeyFormat(ByVal eKey As String) As Boolean
            eKey = Replace(eKey, "-", String.Empty)
            If Len(eKey) = 24 Then
                Dim i As Integer = 0
                Do
                    If InStr(AppState._label, eKey.Substring(i, 1)) <= 0 Then
                        Return False
                    End If
                    i = i + 1
                Loop While i <= 23
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns the eight bits of a byte, most significant first, using masks 128 down to 1.
        ''' </summary>
        Private Shared Function ByteToBits(ByVal eByte As Byte) As String
            Dim i As Byte
            Dim strReturn As String = String.Empty
            i = 1
            Do
                If (eByte And CByte(256 / (2 ^ i))) > 0 Then
                    strReturn = strReturn & "1"
                Else
                    strReturn = strReturn & "0"
                End If
                i = CByte(i + 1)
            Loop While i <= &H8
            Return strReturn
        End Function

        ''' <summary>
        ''' Returns the low five bits of a value, most significant first, using masks 16 down to 1.
        ''' For example, 1 becomes "00001", and higher bits are dropped.
        ''' </summary>
        Private Shared Function IntToBits(ByVal eByte As Integer) As String
            Dim i As Byte
            Dim strReturn As String = String.Empty
            i = 1
            Do
                If (eByte And CInt(32 / (2 ^ i))) > 0 Then
                    strReturn = strReturn & "1"
                Else
                    strReturn = strReturn & "0"
                End If
                i = CByte(i + 1)
            Loop While i <= 5
            Return strReturn
        End Function

        ''' <summary>
        ''' Reads a string of binary digits, most significant first. For example, "00000101" gives
        ''' 5. An empty string gives 0, and any character other than a digit makes CInt throw.
        ''' </summary>
        Private Shared Function BitsToInt(ByVal eString As String) As Integer
            Dim Result As Integer = 0
            If eString.Length > 0 Then
                eString = StrReverse(eString)
                Dim Loopv As Integer
                For Loopv = 0 To eString.Length - 1
                    Result = Result + (CInt(eString.Substring(Loopv, 1)) * CInt((2 ^ Loopv)))
                Next
            End If
            Return Result
        End Function

    End Class

    Private NotInheritable Class ChecksumCalculator

        ''' <summary>
        ''' XORs every byte together and then inverts the result. For example, &amp;H12 and &amp;H34
        ''' give &amp;H26, which becomes &amp;HD9. An empty array gives &amp;HFF. Callers zero the
        ''' slot that stores the checksum before calling this.
        ''' </summary>
        Friend Shared Function ComputeChecksum(ByVal eByteArray() As Byte) As Byte
            Dim btResult As Byte
            For i As Integer = 0 To UBound(eByteArray)
                btResult = CByte(eByteArray(i) Xor btResult)
            Next
            btResult = CByte(btResult Xor &HFF)
            Return btResult
        End Function

    End Class

    Friend NotInheritable Class LicenseReader

        ''' <summary>
        ''' Returns True and fills every output only when all checks pass. Any failing step returns
        ''' False with the kind set to None and both hashes set to 0, while dayofyear and eOsTeec
        ''' are left untouched.
        ''' </summary>
        Friend Function TryReadLicense(ByVal eProductKey As String, ByRef Pssd_Licen As LicenseKind, ByRef hash_device As Integer, ByRef hash_proc As Integer, ByRef dayofyear As Date, ByRef eOsTeec As Byte) As Boolean
            Dim cpuID As Integer
            Dim btProductKey() As Byte = New Byte(14) {}
            Dim crcHD() As Byte = New Byte(3) {}
            Dim crcMD() As Byte = New Byte(3) {}
            Dim crcSD() As Byte = New Byte(7) {}
            Dim Msg_HD As Integer, Msg_MD As Integer
            ' cargando parámetros en variables locales
            Dim btClaveCalculo As Byte
            Dim i As Integer
            Pssd_Licen = LicenseKind.None
            hash_device = 0
            hash_proc = 0
            If KeyCodec.IsValidKeyFormat(eProductKey) Then
                btProductKey = KeyCodec.DecodeKey(eProductKey)
                ' Byte 8 names a position from 0 to 14 whose byte is swapped with byte 5. A value
                ' of 5 makes the swap a no-op. The swap happens before the checksum test, so the
                ' checksum covers the swapped layout.
                btClaveCalculo = btProductKey(&H8)
                If btClaveCalculo > &HE Then
                    Return False
                End If
                Dim dtFecha As Date
                Dim btTemp As Byte = btProductKey(btClaveCalculo)
                btProductKey(btClaveCalculo) = btProductKey(&H5)
                btProductKey(&H5) = btTemp
                ' Byte 14 stores the checksum of all 15 bytes, computed with byte 14 itself set to
                ' zero.
                Dim btProductKeyCRC As Byte = btProductKey(&HE)
                btProductKey(&HE) = &H0
                If btProductKeyCRC = ChecksumCalculator.ComputeChecksum(btProductKey) Then
                    Try
                        ' Builds the date as month/day/year in en-US using Integer arithmetic. For
                        ' example, b8=3 and b0=243 give month 9, b11=80 gives day 16, and b3=100
                        ' gives the two-digit year 90, which the culture's calendar resolves. A
                        ' negative or invalid part makes the parse throw, and the method returns
                        ' False.
                        dtFecha = Date.Parse((&HFF - btProductKey(&H8) - btProductKey(&H0)) & "/" & (&H63 - btClaveCalculo - btProductKey(&HB)) & "/" & (&HC1 - btProductKey(&H8) - btProductKey(&H3)), New System.Globalization.CultureInfo("en-US", True))
                    Catch ex As Exception
                        Return False
                    End Try
                    ' A date later than the current time is rejected.
                    If IsDate(dtFecha) = False Or dtFecha > Now Then
                        Return False
                    End If
                    ' aaaabbbbddddeeee------
                    crcHD(0) = btProductKey(&H9) '--------aaaa
                    crcHD(1) = btProductKey(&H7) '--------bbbb
                    crcHD(2) = btProductKey(&HC) '------ddddd
                    crcHD(3) = btProductKey(&H2) '-------eeeee

                    crcMD(0) = btProductKey(&HA) 'ffffffffgggg
                    crcMD(1) = btProductKey(&H1) 'ffffffffgggg
                    crcMD(2) = btProductKey(&H4) 'ffffghhggggg
                    crcMD(3) = btProductKey(&H6) 'iiiiijgggggg

                    i = 0
                    Do
                        crcSD(i) = crcHD(i)
                        crcSD(i + &H4) = CByte(crcMD(i))
                        i = i + 1
                    Loop While i <= 3

                    If btProductKey(&HD) = ChecksumCalculator.ComputeChecksum(crcSD) Then
                        ' BitConverter reads each group of four bytes as one Integer in the
                        ' platform's byte order.
                        Msg_HD = BitConverter.ToInt32(crcHD, &H0)
                        Msg_MD = BitConverter.ToInt32(crcMD, &H0)

                        Try
                            ' cpuID takes the absolute hash of the ProcessorId from the last
                            ' processor object returned. A WMI failure returns False.
                            Dim mc As New ManagementObjectSearcher( _
                                "Win32_Processor", "SELECT ProcessorId FROM Win32_Processor")
                            ' Select returns a collection of objects
                            For Each proc As ManagementObject In mc.Get()
                                ' Should only be one instance
                                cpuID = Math.Abs(proc.Item("ProcessorId").GetHashCode)
                            Next
                        Catch e As Exception
                            ' assume that there were permission issues
                            Return False
                        End Try

                        Dim hash_procc As Integer = Math.Abs(My.User.Name.GetHashCode())

                        ' When both embedded integers match the local hashes exactly, only kind
                        ' Licensed (&H80 in the upper five bits of byte 5) is accepted. A
                        ' processor match combined with a user-name mismatch falls through to the
                        ' function's default result, False. A match that carries any other kind
                        ' does not fall back to the Mod 3 branch.
                        If Msg_HD = cpuID Then
                            If Msg_MD = hash_procc Then
                                Select Case CByte(btProductKey(&H5) And &HF8)
                                    Case &H80
                                        Pssd_Licen = LicenseKind.Licensed
                                        eOsTeec = CByte(btProductKey(&H5) And &H7)
                                        hash_device = Msg_HD
                                        hash_proc = Msg_MD
                                        dayofyear = dtFecha
                                        Return True
                                    Case Else
                                        Return False
                                End Select
                            End If
                        ElseIf Msg_HD Mod 3 = 1 Or Msg_HD Mod 3 = 2 Then
                            If Msg_MD Mod 3 = 1 Or Msg_MD Mod 3 = 2 Then
                                Select Case CByte(btProductKey(&H5) And &HF8)
                                    Case &H40, &H20, &H10, &H8, &HC0
                                        ' &HC0 matches no single LicenseKind member and is stored
                                        ' as that raw value.
                                        Pssd_Licen = CType(CByte(btProductKey(&H5) And &HF8), LicenseKind)
                                        eOsTeec = CByte(btProductKey(&H5) And &H7)
                                        hash_device = Msg_HD
                                        hash_proc = Msg_MD
                                        dayofyear = dtFecha
                                        Return True
                                    Case Else
                                        Return False
                                End Select
                            End If
                        Else
                            Return False
                        End If
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

    End Class

    Friend NotInheritable Class LicenseValidator

        ''' <summary>
        ''' ReadLicenseFields writes its outputs straight into LicenseDate, LicenseCode and
        ''' LicenseKey.
        ''' </summary>
        Friend Function ValidateLicense(ByVal eRegistration As Byte()) As ValidationResult
            Dim RetVal_aux As Integer = ReadLicenseFields(eRegistration, LicenseDate, LicenseCode, LicenseKey)
            ' Success needs a nonzero result that equals one of the two codes set by LoadLicense.
            ' Only then is the buffer copied into AppState._keyBuffer, starting at offset 0.
            If (RetVal_aux <> 0) And ((RetVal_aux = ValidationCodes(0)) Or (RetVal_aux = ValidationCodes(1))) Then
                eRegistration.CopyTo(AppState._keyBuffer, 0)
                Return ValidationResult.Succes
            End If
            Return ValidationResult.NotSucces
        End Function

        ''' <summary>
        ''' Returns the integer rebuilt from the buffer when every check passes, and 0 otherwise.
        ''' The buffer must hold exactly 16 bytes with byte 0 equal to zero, and byte 12 must equal
        ''' the checksum of the buffer computed with byte 12 zeroed.
        ''' </summary>
        Friend Function ReadLicenseFields(ByRef msg_buffer As Byte(), ByRef dayofyear As Date, ByRef Ano As Integer, ByRef ostype As String) As Integer
            Dim crcBytes_Pseudo(3) As Byte
            Dim crcBytes_Pseudo_temp(7) As Byte
            Dim OsType_temp As String = String.Empty
            Dim CrcMsgByte As Byte
            Dim retVal As Integer
            retVal = 0
            Try
                If UBound(msg_buffer) = 15 Then
                    If msg_buffer(0) = &H0 Then
                        CrcMsgByte = msg_buffer(12)
                        msg_buffer(12) = &H0
                        If ChecksumCalculator.ComputeChecksum(msg_buffer) = CrcMsgByte Then
                            msg_buffer(12) = CrcMsgByte
                            ' descomponiendo el Crc
                            crcBytes_Pseudo_temp(0) = CByte(msg_buffer(6) - &HC1) 'le resto C1 (11000001) para eliminar la posibilidad que CrcBytes tenga un valor nulo
                            ' Each byte of the rebuilt integer is the sum of one byte minus &HC1
                            ' and another byte minus 3. Every difference and every sum must fit in
                            ' a Byte, or CByte throws and the outer handler returns 0. For
                            ' example, byte 6 = &HC5 and byte 15 = &H05 give 4 + 2 = 6.
                            crcBytes_Pseudo_temp(2) = CByte(msg_buffer(3) - &HC1) 'le resto C1 (11000001) para eliminar la posibilidad que CrcBytes tenga un valor nulo
                            crcBytes_Pseudo_temp(4) = CByte(msg_buffer(10) - &HC1) 'le resto C1 (11000001) para eliminar la posibilidad que CrcBytes tenga un valor nulo
                            crcBytes_Pseudo_temp(6) = CByte(msg_buffer(8) - &HC1) 'le resto C1 (11000001) para eliminar la posibilidad que CrcBytes tenga un valor nulo

                            crcBytes_Pseudo_temp(1) = CByte(msg_buffer(15) - &H3) 'le resto 3 (00000011) para eliminar la posibilidad que CrcBytes tenga un valor nulo
                            crcBytes_Pseudo_temp(3) = CByte(msg_buffer(7) - &H3) 'le resto 3 (00000011) para eliminar la posibilidad que CrcBytes tenga un valor nulo
                            crcBytes_Pseudo_temp(5) = CByte(msg_buffer(2) - &H3) 'le resto 3 (00000011) para eliminar la posibilidad que CrcBytes tenga un valor nulo
                            crcBytes_Pseudo_temp(7) = CByte(msg_buffer(4) - &H3) 'le resto 3 (00000011) para eliminar la posibilidad que CrcBytes tenga un valor nulo

                            Dim i_ As Integer = 0
                            ' armando el Crc
                            Do
                                crcBytes_Pseudo(i_) = CByte(crcBytes_Pseudo_temp((i_ * 2)) + crcBytes_Pseudo_temp((i_ * 2) + 1))
                                i_ = i_ + 1
                            Loop While i_ <= 3

                            'Convirtiendo al byte crcBytes_Pseudo para operar sobre el
                            Dim bytvalue As Integer = BitConverter.ToInt32(crcBytes_Pseudo, 0)

                            ' Every later check that fails returns 0 explicitly, so this value
                            ' reaches the caller only when all of them pass.
                            retVal = bytvalue ' retorno de valor
                            ' cuantos caracteres tiene la cadena
                            If CStr(bytvalue).Length >= 8 Then ' busca si es de longitud 8 o mas
                                'prueba si es modulo 3
                                If (bytvalue) Mod 3 = 1 Then
                                    Try
                                        ' Month, day and year are byte 13 minus bytes 1, 5 and 9
                                        ' respectively. A negative difference or an invalid date
                                        ' throws, and the method returns 0.
                                        dayofyear = Date.Parse(CByte(msg_buffer(13) - msg_buffer(1)) & "/" & CByte(msg_buffer(13) - msg_buffer(5)) & "/" & CByte(msg_buffer(13) - msg_buffer(9)), New System.Globalization.CultureInfo("en-US", True))
                                    Catch ex As Exception
                                        Return 0
                                    End Try
                                    If IsDate(dayofyear) = False Or Now < dayofyear Then ' prueba si fecha no es valida
                                        Return 0
                                    End If
                                    ' Only values from 0 to 5 are accepted and written to Ano.
                                    If msg_buffer(14) <= 5 Then 'prueba permisologia
                                        Ano = CType(msg_buffer(14), Integer) ' extrayendo permisologia
                                    Else
                                        Return 0
                                    End If
                                    ' Byte 11 is decoded as a single character with code page
                                    ' 20106. Only "S" or "N" is accepted and stored in ostype.
                                    OsType_temp = System.Text.Encoding.GetEncoding(20106).GetString(msg_buffer, 11, 1)
                                    Select Case OsType_temp
                                        Case "S", "N"
                                            ostype = OsType_temp
                                        Case Else
                                            Return 0
                                    End Select
                                Else
                                    Return 0
                                End If
                            Else
                                Return 0
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any exception not handled above, including a Byte overflow, yields 0.
                retVal = 0
            End Try
            Return retVal
        End Function

    End Class

    ''' <summary>
    ''' Each value is an upper-five-bit pattern of decoded key byte 5. TryReadLicense accepts
    ''' Licensed only on an exact hash match and the other nonzero kinds only on the Mod 3 branch.
    ''' </summary>
    Friend Enum LicenseKind As Byte
        None = 0
        Demo = &H8
        ICM = &H10
        Trial = &H20
        Unlimited = &H40
        Licensed = 128
    End Enum

    Friend Enum ValidationResult As Integer
        NotSucces = 0
        Succes = 1
    End Enum

End Module
