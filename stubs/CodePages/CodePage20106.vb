' Stand-in for the code page 20106 (German 7-bit, DIN 66003) that Windows provides and Mono
' lacks: ASCII with eight places holding the German letters. Registered at start with
' Text.Encoding.RegisterProvider(New CodePages.CodePageProvider()).
Namespace CodePages

    Public NotInheritable Class CodePageProvider
        Inherits Text.EncodingProvider

        Public Overrides Function GetEncoding(ByVal codepage As Integer) As Text.Encoding
            If codepage = 20106 Then Return New CodePage20106()
            Return Nothing
        End Function

        Public Overrides Function GetEncoding(ByVal name As String) As Text.Encoding
            Return Nothing
        End Function
    End Class

    Public NotInheritable Class CodePage20106
        Inherits Text.Encoding

        Private Const AsciiPlaces As String = "@[\]{|}~"
        Private Const GermanLetters As String = "§ÄÖÜäöüß"

        Public Overrides ReadOnly Property CodePage() As Integer
            Get
                Return 20106
            End Get
        End Property

        Public Overrides Function GetByteCount(ByVal chars() As Char, ByVal index As Integer, ByVal count As Integer) As Integer
            Return count
        End Function

        Public Overrides Function GetBytes(ByVal chars() As Char, ByVal charIndex As Integer, ByVal charCount As Integer, ByVal bytes() As Byte, ByVal byteIndex As Integer) As Integer
            For i As Integer = 0 To charCount - 1
                Dim c As Char = chars(charIndex + i)
                Dim german As Integer = GermanLetters.IndexOf(c)
                If german >= 0 Then
                    bytes(byteIndex + i) = CByte(AscW(AsciiPlaces(german)))
                ElseIf AscW(c) < 128 AndAlso AsciiPlaces.IndexOf(c) < 0 Then
                    bytes(byteIndex + i) = CByte(AscW(c))
                Else
                    bytes(byteIndex + i) = CByte(AscW("?"c))
                End If
            Next
            Return charCount
        End Function

        Public Overrides Function GetCharCount(ByVal bytes() As Byte, ByVal index As Integer, ByVal count As Integer) As Integer
            Return count
        End Function

        Public Overrides Function GetChars(ByVal bytes() As Byte, ByVal byteIndex As Integer, ByVal byteCount As Integer, ByVal chars() As Char, ByVal charIndex As Integer) As Integer
            For i As Integer = 0 To byteCount - 1
                Dim b As Integer = bytes(byteIndex + i) And 127
                Dim ascii As Integer = AsciiPlaces.IndexOf(ChrW(b))
                chars(charIndex + i) = If(ascii >= 0, GermanLetters(ascii), ChrW(b))
            Next
            Return byteCount
        End Function

        Public Overrides Function GetMaxByteCount(ByVal charCount As Integer) As Integer
            Return charCount
        End Function

        Public Overrides Function GetMaxCharCount(ByVal byteCount As Integer) As Integer
            Return byteCount
        End Function
    End Class

End Namespace
