Imports System.Text

''' <summary>
''' Conversions between text and hex characters. Char mode takes one character for one byte.
''' </summary>
Module ByteProcess

    ' one character a byte, both ways
    Private ReadOnly encSingleByte As Encoding = Encoding.GetEncoding("ISO-8859-1")

    ' ---------------------------------------------------------------------
    ' "0A 1b" -> {&H0A, &H1B}; spaces are ignored
    Public Function HexCharsToBytes(ByVal strHex As String) As Byte()
        ' Spaces must go before the pairs are cut, so "0A 1b" becomes "0A1B"; Convert.ToByte with
        ' base 16 reads either case.
        strHex = NormalizeHexChars(strHex)
        ' Integer division sets the size: "0A1" gives one byte and drops the lone last digit, and
        ' "" gives an empty array.
        Dim bytes(strHex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            ' A pair that is not hex, such as "G1", throws FormatException to the caller.
            bytes(i) = Convert.ToByte(strHex.Substring(i * 2, 2), 16)
        Next
        Return bytes
    End Function

    ' ---------------------------------------------------------------------
    ' {&H0A, &H1B} -> "0A1B"
    Public Function BytesToHexChars(ByVal bytes() As Byte) As String
        ' BitConverter writes upper-case pairs joined by dashes, "0A-1B"; removing the dashes
        ' gives the form HexCharsToBytes reads back.
        Return BitConverter.ToString(bytes).Replace("-", "")
    End Function

    Public Function HexCharsToString(ByVal strHex As String) As String
        ' ISO-8859-1 turns each byte 0-255 into the character with the same code, so any byte
        ' string survives the round trip through text.
        Return encSingleByte.GetString(HexCharsToBytes(strHex))
    End Function

    Public Function StringToHexChars(ByVal strData As String) As String
        Return BytesToHexChars(StringToBytes(strData))
    End Function

    ' one byte a character
    Public Function StringToBytes(ByVal strData As String) As Byte()
        ' A character above U+00FF has no byte in ISO-8859-1 and comes out as '?' under the
        ' encoding's default fallback.
        Return encSingleByte.GetBytes(strData)
    End Function

    ' ---------------------------------------------------------------------
    ' UTF-16, bigEndian True: "A" -> "0041", False: "4100"
    Public Function StringToUnicodeHexChars(ByVal strData As String, ByVal bigEndian As Boolean) As String
        ' Each UTF-16 code unit gives two bytes, so each character takes four hex chars, and
        ' bigEndian sets the order of the pair.
        Return BytesToHexChars(New UnicodeEncoding(bigEndian, False).GetBytes(strData))
    End Function

    Public Function UnicodeHexCharsToString(ByVal strHex As String, ByVal bigEndian As Boolean) As String
        Return New UnicodeEncoding(bigEndian, False).GetString(HexCharsToBytes(strHex))
    End Function

    ' ---------------------------------------------------------------------
    ' spaces out, upper case
    Public Function NormalizeHexChars(ByVal strHex As String) As String
        Return DeleteSpaceFromHexChars(strHex).ToUpper
    End Function

    ' ---------------------------------------------------------------------
    ' "0A1B" -> "0A 1B"
    Public Function InsertSpaceToHexChars(ByVal strHex As String) As String
        strHex = DeleteSpaceFromHexChars(strHex)
        Dim sb As New StringBuilder
        For i As Integer = 0 To strHex.Length - 1 Step 2
            If i > 0 Then sb.Append(" "c)
            ' Math.Min lets an odd last digit stand alone: "0A1" gives "0A 1".
            sb.Append(strHex.Substring(i, Math.Min(2, strHex.Length - i)))
        Next
        Return sb.ToString
    End Function

    Public Function DeleteSpaceFromHexChars(ByVal strHex As String) As String
        ' Only the plain space is removed; a tab or line break stays and later fails
        ' Convert.ToByte.
        Return TrimAllChar(strHex, " ", "")
    End Function

    ' ---------------------------------------------------------------------
    ' ("ABC", " "c) -> "A B C"
    Public Function InsertCharToString(ByVal strData As String, ByVal ch As Char) As String
        Return String.Join(ch, strData.Select(Function(c) c.ToString))
    End Function

    ' ---------------------------------------------------------------------
    ' replaces every strOld with strNew
    Public Function TrimAllChar(ByVal strData As String, ByVal strOld As String, ByVal strNew As String) As String
        Return strData.Replace(strOld, strNew)
    End Function

End Module
