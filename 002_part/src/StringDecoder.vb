''' <summary>
''' Stand-in for the program's hidden-string table: it returns the number's decimal digits as
''' text, with no table and no decoding. Resources, tables and columns that the code looks up by
''' such a string are stored under the same number.
''' </summary>
Friend NotInheritable Class StringDecoder

    Friend Shared Function DecodeString(ByVal id As Integer) As String
        Return id.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
