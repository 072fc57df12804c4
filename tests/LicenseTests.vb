Public Class LicenseTests

    ' The shipped key alphabet is empty, so no key has a valid form, and a refused key leaves
    ' kind and codes cleared whatever they held.
    <Theory>
    <InlineData("ABCD")>
    <InlineData("ABCDE-FGHIJ-KLMNO-PQRST-UVWX")>
    Public Sub EveryKeyIsRefusedWithTheShippedAlphabet(ByVal key As String)
        Dim kind As LicenseModule.LicenseKind = LicenseModule.LicenseKind.Unlimited
        Dim code1 As Integer = 7, code2 As Integer = 8, licenseDate As Date, flag As Byte
        Assert.False(New LicenseModule.LicenseReader().TryReadLicense(key, kind, code1, code2, licenseDate, flag))
        Assert.Equal(LicenseModule.LicenseKind.None, kind)
        Assert.Equal(0, code1)
        Assert.Equal(0, code2)
    End Sub

    <Fact>
    Public Sub StartReadWithoutStoredSerialLeavesTheProgramUnlicensed()
        LicenseModule.ActiveLicenseKind = LicenseModule.LicenseKind.Unlimited
        LicenseModule.ValidationCodes(0) = 5
        LicenseModule.LoadLicense()
        Assert.Equal(LicenseModule.LicenseKind.None, LicenseModule.ActiveLicenseKind)
        Assert.Equal(0, LicenseModule.ValidationCodes(0))
        Assert.Equal(0, LicenseModule.ValidationCodes(1))
    End Sub

    ' Blocks from the central that fail the length, first-byte or checksum rule, or that meet no
    ' key codes, are refused and not kept.
    <Fact>
    Public Sub DeviceBlocksAreRefusedWithoutKeyCodes()
        Dim validator As New LicenseModule.LicenseValidator
        LicenseModule.ValidationCodes(0) = 0
        LicenseModule.ValidationCodes(1) = 0
        Array.Clear(AppState._keyBuffer, 0, 16)
        Dim good(15) As Byte
        For i As Integer = 1 To 15
            good(i) = CByte(i * 17)
        Next
        good(12) = 0
        Dim sum As Byte = 0
        For Each b As Byte In good
            sum = sum Xor b
        Next
        good(12) = sum Xor CByte(&HFF)
        Dim badSum As Byte() = CType(good.Clone(), Byte())
        badSum(12) = badSum(12) Xor CByte(1)
        Dim badFirst As Byte() = CType(good.Clone(), Byte())
        badFirst(0) = 1
        For Each block As Byte() In {New Byte(14) {}, badFirst, badSum, good}
            Assert.Equal(LicenseModule.ValidationResult.NotSucces, validator.ValidateLicense(block))
        Next
        ' The checksum byte is consumed when it does not match and given back when it does.
        Assert.Equal(0, badSum(12))
        Assert.Equal(sum Xor CByte(&HFF), good(12))
        Assert.Equal(New Byte(15) {}, AppState._keyBuffer)
    End Sub

End Class
