Imports TestPort

''' <summary>
''' Tools > Parity, and the check values and framing that the port jobs rest on.
''' </summary>
Public Class ParityTests
    Inherits FormsTest

    ''' <summary>
    ''' Returns the result box's text, so a click that computes nothing shows up as the previous
    ''' result.
    ''' </summary>
    Private Function Calculate(ByVal parity As frmParity, ByVal option1 As RadioButton, ByVal strHex As String) As String
        option1.Checked = True
        parity.txtHex.Text = strHex
        parity.btCalculate.PerformClick()
        Return parity.txtResult.Text
    End Function

    <Fact>
    Public Sub Calculate_GivesTheChosenCheckOfTheHexBox()
        Dim parity As frmParity = Forms.frmParity
        parity.Show()
        ' The same Modbus frame and CRC 840A that the send test puts on the wire.
        Assert.Equal("840A", Calculate(parity, parity.rb_CRC, "010300000001"))
        ' An IPv4 header: the words sum to 2479C, folding gives 479E, its complement is B861, and
        ' it is written low byte first as 61B8.
        Assert.Equal("61B8", Calculate(parity, parity.rb_CheckSum, "450000730000400040110000C0A80001C0A800C7"))
        Assert.Equal("03", Calculate(parity, parity.rb_Xor, "0102"))
        ' 80 + 81 = 101; only the low byte 01 is kept, and spaces in the box are allowed.
        Assert.Equal("01", Calculate(parity, parity.rb_Add, "80 81"))
        ' Length counts bytes, not characters: three pairs give 3.
        Assert.Equal("3", Calculate(parity, parity.rb_Length, "0A 1B 2C"))
        ' an empty box leaves the result as it was
        Assert.Equal("3", Calculate(parity, parity.rb_Xor, ""))
    End Sub

    <Fact>
    Public Sub Transform_ConvertsBetweenTextAndHexInTheChosenEncoding()
        Dim parity As frmParity = Forms.frmParity
        parity.Show()
        ' A is 41 and B is 42; the two Unicode orders put the 00 byte before or after each.
        For Each item In {(parity.rb_ASCII, "4142"), (parity.rb_Unicode_Big, "00410042"), (parity.rb_Unicode_Little, "41004200")}
            item.Item1.Checked = True
            parity.txtHex.Clear()
            parity.txtString.Text = "AB"
            parity.btTransform.PerformClick()
            Assert.Equal(item.Item2, parity.txtHex.Text)

            ' With the string box cleared, the same button converts hex back to text, so the
            ' direction follows whichever box is empty.
            parity.txtString.Clear()
            parity.btTransform.PerformClick()
            Assert.Equal("AB", parity.txtString.Text)
        Next

        ' with both boxes filled the direction is unclear and nothing changes
        parity.txtHex.Text = "43"
        parity.btTransform.PerformClick()
        Assert.Equal("AB", parity.txtString.Text)
    End Sub

    <Fact>
    Public Sub Transform_MainData_FollowsTheMainWindowsMode()
        Dim parity As frmParity = Forms.frmParity
        parity.Show()
        ' With chkMain set, the source is the main window's data box, read by the global display
        ' mode.
        parity.chkMain.Checked = True

        nDisplayMode = DisplayMode.CharMode
        Forms.frmMain.txtData.Text = "AB"
        parity.btTransform.PerformClick()
        ' Char mode turns the main text into hex and leaves the string box empty.
        Assert.Equal("4142", parity.txtHex.Text)
        Assert.Equal("", parity.txtString.Text)

        nDisplayMode = DisplayMode.HexMode
        Forms.frmMain.txtData.Text = "43 44"
        parity.btTransform.PerformClick()
        ' Hex mode reads 43 44 as bytes, giving "CD", and leaves the hex box empty.
        Assert.Equal("CD", parity.txtString.Text)
        Assert.Equal("", parity.txtHex.Text)
    End Sub

    <Fact>
    Public Sub Split_SpacesTheHexBox()
        Dim parity As frmParity = Forms.frmParity
        parity.Show()
        parity.txtHex.Text = "0A1B2C"
        parity.btSplit.PerformClick()
        Assert.Equal("0A 1B 2C", parity.txtHex.Text)
    End Sub

    <Fact>
    Public Sub TcpIpChecksum_FoldsTheCarryAndLeavesAnOddByteOut()
        ' FFFF + 0001 carries into the low bit: sum 0001, complement FFFE, low byte first
        Assert.Equal("FEFF", addStrBCSValue("FFFF0001", DisplayMode.HexMode))
        ' The trailing odd byte 07 is ignored, so the sum is the same as without it.
        Assert.Equal(addStrBCSValue("FFFF0001", DisplayMode.HexMode), addStrBCSValue("FFFF000107", DisplayMode.HexMode))
    End Sub

    <Fact>
    Public Sub CharMode_ChecksTheBytesOfTheText()
        ' "AB" is 41 42
        Assert.Equal("03", xorStrValue("AB", DisplayMode.CharMode))
        ' Char mode checks the text's bytes, so CRC of "AB" equals CRC of hex 4142.
        Assert.Equal(crcStrValue("4142", DisplayMode.HexMode), crcStrValue("AB", DisplayMode.CharMode))
    End Sub

    <Fact>
    Public Sub EntirePackage_AppendsCheckAndEndMark()
        Assert.Equal("010300000001840A0D", GetEntirePackage("010300000001", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
        ' Add: 01 + 02 = 03, then CR LF as 0D0A.
        Assert.Equal("010203" & "0D0A", GetEntirePackage("0102", CheckMode.Chk_Add, EndMark.Add_CRLF, DisplayMode.HexMode))
        ' In char mode the xor 03 goes in as the text "03", and the end mark as real CR LF
        ' characters.
        Assert.Equal("AB03" & vbCrLf, GetEntirePackage("AB", CheckMode.Chk_Xor, EndMark.Add_CRLF, DisplayMode.CharMode))
        Assert.Equal("AB", GetEntirePackage("AB", CheckMode.Chk_None, EndMark.Add_None, DisplayMode.CharMode))
    End Sub

    <Fact>
    Public Sub PurePackage_UndoesTheFrameOrGivesEmptyWhenItIsWrong()
        ' Every check and end mark pair must survive a round trip through framing and unframing.
        For Each nCheck As Integer In {CheckMode.Chk_None, CheckMode.Chk_Xor, CheckMode.Chk_Add, CheckMode.Chk_CRC, CheckMode.Chk_BCS}
            For Each nEnd As Integer In {EndMark.Add_None, EndMark.Add_CR, EndMark.Add_CRLF}
                Dim strFrame As String = GetEntirePackage("01030002", nCheck, nEnd, DisplayMode.HexMode)
                Assert.Equal("01030002", PickPurePackage(strFrame, nCheck, nEnd, DisplayMode.HexMode))
            Next
        Next
        Assert.Equal("AB", PickPurePackage("AB03" & vbCr, CheckMode.Chk_Xor, EndMark.Add_CR, DisplayMode.CharMode))

        ' a wrong check, a missing end mark, a frame shorter than its check
        Assert.Equal("", PickPurePackage("010300000001840B0D", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
        Assert.Equal("", PickPurePackage("010300000001840A", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
        ' After the 0D is removed only one byte remains, too short to hold a two-byte CRC.
        Assert.Equal("", PickPurePackage("0A0D", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
        ' The xor of 41 and 42 is 03, so a frame ending in 04 is refused.
        Assert.Equal("", PickPurePackage("AB04" & vbCr, CheckMode.Chk_Xor, EndMark.Add_CR, DisplayMode.CharMode))
    End Sub

End Class
