''' <summary>
''' Check values and framing. Hex text goes in and upper-case hex text comes out; in char mode the
''' check is taken over the bytes of the text.
''' </summary>
Module ParityProcess

    ' ---------------------------------------------------------------------
    ' bytes of a hex or char string
    Public Function GetBytes(ByVal strData As String, ByVal nMode As Integer) As Byte()
        If nMode = DisplayMode.HexMode Then Return ByteProcess.HexCharsToBytes(strData)
        Return ByteProcess.StringToBytes(strData)
    End Function

    ' ---------------------------------------------------------------------
    ' XOR of the bytes, 2 hex chars
    Public Function xorStrValue(ByVal strData As String, ByVal nMode As Integer) As String
        Dim nValue As Byte = 0
        For Each b As Byte In GetBytes(strData, nMode)
            nValue = nValue Xor b
        Next
        Return nValue.ToString("X2")
    End Function

    ' ---------------------------------------------------------------------
    ' sum of the bytes mod 256, 2 hex chars
    Public Function addStrValue(ByVal strData As String, ByVal nMode As Integer) As String
        Dim nValue As Integer = 0
        For Each b As Byte In GetBytes(strData, nMode)
            nValue = (nValue + b) And &HFF
        Next
        Return nValue.ToString("X2")
    End Function

    ' ---------------------------------------------------------------------
    ' CRC-16/MODBUS (poly A001 reflected, init FFFF), low byte first, 4 hex chars
    Public Function crcStrValue(ByVal strData As String, ByVal nMode As Integer) As String
        Dim nCrc As Integer = &HFFFF
        For Each b As Byte In GetBytes(strData, nMode)
            nCrc = nCrc Xor b
            For i As Integer = 1 To 8
                If (nCrc And 1) = 1 Then
                    nCrc = (nCrc >> 1) Xor &HA001
                Else
                    nCrc >>= 1
                End If
            Next
        Next
        Return LowByteFirst(nCrc)
    End Function

    ' ---------------------------------------------------------------------
    ' TCP/IP checksum: ones' complement of the ones' complement sum of the 16-bit words, low byte
    ' first, 4 hex chars; a last odd byte is left out
    Public Function addStrBCSValue(ByVal strData As String, ByVal nMode As Integer) As String
        Dim bytes() As Byte = GetBytes(strData, nMode)
        Dim nSum As Integer = 0
        For i As Integer = 0 To bytes.Length - 2 Step 2
            nSum += (CInt(bytes(i)) << 8) Or bytes(i + 1)
            nSum = (nSum And &HFFFF) + (nSum >> 16)
        Next
        Return LowByteFirst((Not nSum) And &HFFFF)
    End Function

    Private Function LowByteFirst(ByVal nValue As Integer) As String
        Return (nValue And &HFF).ToString("X2") & (nValue >> 8).ToString("X2")
    End Function

    ' ---------------------------------------------------------------------
    ' check value of the data, "" for none
    Private Function GetCheck(ByVal strData As String, ByVal nCheck As Integer, ByVal nMode As Integer) As String
        Select Case nCheck
            Case CheckMode.Chk_Xor
                Return xorStrValue(strData, nMode)
            Case CheckMode.Chk_Add
                Return addStrValue(strData, nMode)
            Case CheckMode.Chk_CRC
                Return crcStrValue(strData, nMode)
            Case CheckMode.Chk_BCS
                Return addStrBCSValue(strData, nMode)
        End Select
        Return ""
    End Function

    ' ---------------------------------------------------------------------
    ' end mark as hex chars or as text
    Private Function GetEndMark(ByVal nEnd As Integer, ByVal nMode As Integer) As String
        Dim strEnd As String = ""
        If nEnd = EndMark.Add_CR Then strEnd = vbCr
        If nEnd = EndMark.Add_CRLF Then strEnd = vbCrLf
        If nMode = DisplayMode.HexMode Then Return ByteProcess.StringToHexChars(strEnd)
        Return strEnd
    End Function

    ' ---------------------------------------------------------------------
    ' data + check + end mark
    Public Function GetEntirePackage(ByVal strData As String, ByVal nCheck As Integer, ByVal nEnd As Integer, ByVal nMode As Integer) As String
        Return strData & GetCheck(strData, nCheck, nMode) & GetEndMark(nEnd, nMode)
    End Function

    ' ---------------------------------------------------------------------
    ' the data of a frame whose end mark and check are right, else ""
    Public Function PickPurePackage(ByVal strFrame As String, ByVal nCheck As Integer, ByVal nEnd As Integer, ByVal nMode As Integer) As String
        If nMode = DisplayMode.HexMode Then strFrame = ByteProcess.NormalizeHexChars(strFrame)

        Dim strEnd As String = GetEndMark(nEnd, nMode)
        If Not strFrame.EndsWith(strEnd) Then Return ""
        strFrame = strFrame.Substring(0, strFrame.Length - strEnd.Length)

        Dim nCheckLength As Integer = GetCheck("", nCheck, nMode).Length
        If strFrame.Length < nCheckLength Then Return ""
        Dim strData As String = strFrame.Substring(0, strFrame.Length - nCheckLength)
        If GetCheck(strData, nCheck, nMode) <> strFrame.Substring(strData.Length).ToUpper Then Return ""
        Return strData
    End Function

End Module
