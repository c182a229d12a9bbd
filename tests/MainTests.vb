Imports System.IO
Imports System.IO.Ports
Imports TestPort

''' <summary>
''' The main window's jobs over the port pair: the port's far end (/dev/ttyS91) plays the device.
''' </summary>
Public Class MainTests
    Inherits FormsTest

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test opens the far end
    ''' afresh, and OpenFarEnd drops any bytes left waiting from an earlier test.
    ''' </summary>
    Private ReadOnly far As SerialPort = OpenFarEnd()

    ''' <summary>
    ''' The far end is closed first, then the base class closes every open window and pumps.
    ''' </summary>
    Public Overrides Sub Dispose()
        far.Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Turns a query's table into a list so the assertions can index rows by position.
    ''' </summary>
    Private Function Rows(ByVal strQuery As String) As List(Of DataRow)
        Return Table(strQuery).Rows.Cast(Of DataRow).ToList
    End Function

    <Fact>
    Public Sub Open_WithNoSuchPortSaysSo()
        ' This test skips ShowMain, so the port is set by hand to a name that is not one of the
        ' pair.
        Settings.PortName = "COM1"
        Dim main As frmMain = Forms.frmMain
        main.Show()
        ' Answer must be armed before the click: PerformClick does not return while the message
        ' box is up, and the timer ticks inside the box's loop, records its text and presses OK.
        Dim message = Answer("OK")
        main.Item_Open.PerformClick()
        Assert.Equal("Port is in use or no such port!", message())
        Assert.False(main.Item_Send.Enabled)
    End Sub

    <Fact>
    Public Sub Load_WithoutTheDatabaseGreysItsMenusAndWorksInNormalMode()
        ' Without ShowMain the serial event thread has to be started here.
        StartSerialEvents()
        ' saved settings of a Slave that stores unknown frames
        Settings.PortName = "/dev/ttyS90"
        Settings.DisplayMode = DisplayMode.HexMode
        Settings.WorkMode = WorkMode.Slave
        Settings.RecordProtocol = True
        Dim strFile As String = Path.Combine(GetAppPath, "PortBytes.accdb")
        ' Moving the database away makes the program load with no data path; the Finally puts it
        ' back so later tests can still copy it in FreshDatabase.
        File.Move(strFile, strFile & ".away")
        Try
            Dim main As frmMain = Forms.frmMain
            main.Show()
            Assert.Equal("", strDataPath)
            Assert.False(main.Item_Protocols.Enabled)
            Assert.False(main.Item_PhoneBook.Enabled)
            Assert.False(main.Item_Report.Enabled)

            ' with no protocol table a frame that arrives is only shown
            main.Item_Open.PerformClick()
            WriteFarEnd(far, "0102")
            Pump(500)
            Assert.Equal("0102", main.txtData.Text)
            ' The saved Slave mode has fallen back to Normal, since with no database there is no
            ' protocol table to answer from.
            Assert.Equal(WorkMode.Normal, nWorkMode)
        Finally
            File.Move(strFile & ".away", strFile)
        End Try
    End Sub

    <Fact>
    Public Sub Setup_OKAppliesThePortAndModes()
        Dim main As frmMain = ShowMain(DisplayMode.CharMode, WorkMode.Normal, CheckMode.Chk_None, EndMark.Add_None)
        Dim setup As frmSetup = Forms.frmSetup
        setup.Show()
        ' Both ends of the port pair must be offered in the port list.
        Assert.Contains("/dev/ttyS90", setup.cmbPort.Items.Cast(Of String))
        Assert.Contains("/dev/ttyS91", setup.cmbPort.Items.Cast(Of String))

        setup.cmbPort.Text = "/dev/ttyS90"
        setup.cmbBaudRate.Text = "19200"
        setup.rb_DisplayHex.Checked = True
        setup.rb_GroupCheckSum.Checked = True
        setup.rb_EndCRLF.Checked = True
        ' char mode keeps no check above Add
        setup.rb_DisplayChar.Checked = True
        ' Choosing char mode cleared the CheckSum choice made a few lines above.
        Assert.True(setup.rb_GroupNone.Checked)
        ' Back to hex, so that CRC can be chosen and saved.
        setup.rb_DisplayHex.Checked = True
        setup.rb_GroupCRC.Checked = True
        setup.btOK.PerformClick()

        ' The port was never opened, so the status ends in Closed while already showing the new
        ' rate of 19200.
        Assert.Equal("/dev/ttyS90, 19200, None, 8, One, Closed", main.ToolStripStatusLabel1.Text)
        Assert.Equal(8, main.timer_Port.Interval)
        ' OK writes the chosen modes back into the settings.
        Assert.Equal({DisplayMode.HexMode, CheckMode.Chk_CRC, EndMark.Add_CRLF}, {Settings.DisplayMode, Settings.CheckMode, Settings.EndMark})
        Assert.True(main.lblHex.Visible)
    End Sub

    <Fact>
    Public Sub Setup_OKRefusesABadBaudRateOrPortAndKeepsThePortOpen()
        ' The port is opened first so the test can show that a refused OK leaves it open.
        Dim main As frmMain = ShowMain(DisplayMode.HexMode, WorkMode.Normal, CheckMode.Chk_None, EndMark.Add_None)
        main.Item_Open.PerformClick()
        Dim setup As frmSetup = Forms.frmSetup
        setup.Show()

        ' The letters O stand in place of zeros, so the text is not a number and the rate must be
        ' refused.
        setup.cmbBaudRate.Text = "96OO"
        Dim message = Answer("OK")
        setup.btOK.PerformClick()
        Assert.Equal("Illegal baud rate!", message())
        Assert.Equal(9600, main.comPort.BaudRate)

        setup.cmbBaudRate.Text = "9600"
        ' An empty port name is refused as well; only the fact that a message appeared is checked,
        ' not its wording.
        setup.cmbPort.Text = ""
        message = Answer("OK")
        setup.btOK.PerformClick()
        Assert.NotNull(message())
        ' The setup window stays open after a refusal, and the port keeps its 9600 rate and Open
        ' state.
        Assert.True(setup.Visible)
        Assert.Equal("/dev/ttyS90, 9600, None, 8, One, Open", GetComStatus(main.comPort))
    End Sub

    <Fact>
    Public Sub Send_WritesTheFrameWithCheckAndEndMarkAndLogsIt()
        Dim main As frmMain = ShowMain(DisplayMode.HexMode, WorkMode.Normal, CheckMode.Chk_CRC, EndMark.Add_CR)
        main.Item_Open.PerformClick()
        Assert.Equal("/dev/ttyS90, 9600, None, 8, One, Open", main.ToolStripStatusLabel1.Text)
        Assert.True(main.Item_Send.Enabled AndAlso main.Item_Close.Enabled AndAlso main.Item_CallerID.Enabled)

        ' Hex is typed with spaces; the frame on the wire has none: 010300000001, then CRC 840A,
        ' then CR 0D.
        main.txtData.Text = "01 03 00 00 00 01"
        main.Item_Send.PerformClick()
        Assert.Equal("010300000001840A0D", ReadFarEnd(far))
        ' The log keeps the text as typed, prefixed by the time and '>' for sent bytes, with the
        ' check and end mark appended.
        Assert.Matches("^\[\d\d:\d\d:\d\d\]>01 03 00 00 00 01840A0D\r\n$", main.txtResult.Text)

        ' an empty data box sends nothing
        main.txtData.Text = ""
        main.Item_Send.PerformClick()
        ' A short wait is enough here because no bytes are expected.
        Assert.Equal("", ReadFarEnd(far, 300))

        ' char mode sends the text's bytes, capitalized and without spaces, then the check as text
        nDisplayMode = DisplayMode.CharMode
        nCheckMode = CheckMode.Chk_Xor
        bCapitalize = True
        bDelSpace = True
        main.txtData.Text = "a b"
        main.Item_Send.PerformClick()
        ' "a b" goes out as AB; 41 xor 42 is 03, sent as the two characters "03", then CR.
        Assert.Equal("AB03" & vbCr, HexCharsToString(ReadFarEnd(far)))
    End Sub

    <Fact>
    Public Sub Receive_LogsTheBytesAndShowsTheFrameAfterTheSilence()
        Dim main As frmMain = ShowMain(DisplayMode.HexMode, WorkMode.Normal, CheckMode.Chk_None, EndMark.Add_None)
        main.Item_Open.PerformClick()
        WriteFarEnd(far, "0102")
        Pump(500)
        ' '<' marks received bytes in the log; the data box shows the frame without the timestamp.
        Assert.Matches("^\[\d\d:\d\d:\d\d\]<0102\r\n$", main.txtResult.Text)
        Assert.Equal("0102", main.txtData.Text)

        ' char mode shows text; NUL cannot stand in a text box and shows as '.' in the log
        nDisplayMode = DisplayMode.CharMode
        WriteFarEnd(far, "4F4B")
        Pump(500)
        Assert.EndsWith("]<OK" & vbCrLf, main.txtResult.Text)
        Assert.Equal("OK", main.txtData.Text)
        WriteFarEnd(far, "4F004B")
        Pump(500)
        Assert.EndsWith("]<O.K" & vbCrLf, main.txtResult.Text)
    End Sub

    <Fact>
    Public Sub Master_SendsTheRowsInTurnStoresRepliesAndRecordsBadOnes()
        Dim main As frmMain = ShowMain(DisplayMode.HexMode, WorkMode.Master, CheckMode.Chk_CRC, EndMark.Add_CR)
        ' The third row has no Master value, so it gives the skip that the later comment
        ' describes.
        AddRows("Protocols_Hex", {1, "0101", DBNull.Value}, {2, "0202", DBNull.Value}, {3, DBNull.Value, DBNull.Value})
        bRecordProtocol = True
        bRecordError = True
        main.timer_Master.Interval = 1000
        main.Item_Open.PerformClick()
        ' Send stays disabled while the Master cycle owns the port.
        Assert.False(main.Item_Send.Enabled)

        Assert.Equal(GetEntirePackage("0101", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode), ReadFarEnd(far))
        ' A well-framed reply, with its CRC and CR, is stored as the Slave value of row 1.
        WriteFarEnd(far, GetEntirePackage("AA01", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
        Assert.Equal(GetEntirePackage("0202", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode), ReadFarEnd(far))
        ' FFFF is not the CRC of AA02, so this reply counts as an error, is logged raw in
        ' RecordError, and row 2's Slave stays empty.
        WriteFarEnd(far, "AA02FFFF0D")
        ' the row with no Master value is passed over, and the first row comes round again
        Assert.Equal(GetEntirePackage("0101", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode), ReadFarEnd(far))
        main.Item_Close.PerformClick()

        Dim slaves As List(Of DataRow) = Rows("SELECT * FROM Protocols_Hex ORDER BY [ID]")
        Assert.Equal("AA01", slaves(0)("Slave"))
        Assert.Equal("", slaves(1)("Slave"))
        Dim errors As List(Of DataRow) = Rows("SELECT * FROM RecordError")
        Assert.Single(errors)
        Assert.Equal("AA02FFFF0D", errors(0)("Data1"))
        Assert.NotEqual("", errors(0)("TickCount1"))
        ' Three frames went out (rows 1, 2, then 1 again), with one good reply and one bad; the
        ' shared total is reset so later tests start from zero.
        Assert.Equal({3, 1, 1}, {nRecordTotal, nRecordRight, nRecordError})
        nRecordTotal = 0
    End Sub

    <Fact>
    Public Sub Slave_AnswersAMatchingFrameAndRecordsAnUnknownOne()
        Dim main As frmMain = ShowMain(DisplayMode.HexMode, WorkMode.Slave, CheckMode.Chk_CRC, EndMark.Add_CR)
        AddRows("Protocols_Hex", {1, "0103****", "AA**"})
        bRecordProtocol = True
        ' With bAsteriskHex set, the asterisks in the stored Master act as wildcards, so 01030005
        ' matches 0103****.
        bAsteriskHex = True
        main.Item_Open.PerformClick()

        WriteFarEnd(far, GetEntirePackage("01030005", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
        Dim strReply As String = ReadFarEnd(far)
        ' Only the fixed AA of the reply is pinned; its last byte comes from the pattern's
        ' asterisks.
        Assert.Matches("^AA[0-9A-F]{2}", PickPurePackage(strReply, CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))

        ' 0505 matches no row: nothing is sent back, and bRecordProtocol stores it as a new row
        ' with ID 2.
        WriteFarEnd(far, GetEntirePackage("0505", CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
        Assert.Equal("", ReadFarEnd(far, 500))
        Dim protocols As List(Of DataRow) = Rows("SELECT * FROM Protocols_Hex ORDER BY [ID]")
        Assert.Equal(2, protocols.Count)
        Assert.Equal({2, "0505"}, {protocols(1)("ID"), protocols(1)("Master")})
    End Sub

    <Fact>
    Public Sub DialAndCallerID_WriteTheirATCommands()
        Dim main As frmMain = ShowMain(DisplayMode.HexMode, WorkMode.Normal, CheckMode.Chk_CRC, EndMark.Add_CR)
        Dim phoneBook As frmPhoneBook = Forms.frmPhoneBook
        phoneBook.Show()
        phoneBook.rbMobile.Checked = True
        ' A mobile number with extension length 4 and phone 1234 yields the dial string checked
        ' below.
        phoneBook.txtExtensionLength.Text = "4"
        phoneBook.txtPhone.Text = "1234"
        phoneBook.btOK.PerformClick()

        main.Item_Dial.PerformClick()
        Assert.Equal("ATDT1234;" & vbCr, HexCharsToString(ReadFarEnd(far)))
        ' Dial leaves the window in char mode
        Assert.True(main.lblChar.Visible)

        main.Item_CallerID.PerformClick()
        Assert.Equal("AT+CLIP=1" & vbCr, HexCharsToString(ReadFarEnd(far)))
        ' With DeviceSort set to 1 the caller ID command changes from AT+CLIP=1 to AT#CID=1.
        Settings.DeviceSort = 1
        main.Item_CallerID.PerformClick()
        Assert.Equal("AT#CID=1" & vbCr, HexCharsToString(ReadFarEnd(far)))
    End Sub

    <Fact>
    Public Sub InsertAndDeleteSpace_RefuseIllegalHex()
        Dim main As frmMain = ShowMain(DisplayMode.HexMode, WorkMode.Normal, CheckMode.Chk_None, EndMark.Add_None)
        main.txtData.Text = "0a1b2c"
        main.Item_InsertSpace.PerformClick()
        ' Spaces go between byte pairs and the case is kept; Delete Space undoes it exactly.
        Assert.Equal("0a 1b 2c", main.txtData.Text)
        main.Item_DeleteSpace.PerformClick()
        Assert.Equal("0a1b2c", main.txtData.Text)

        ' G is not a hex digit, so in hex mode the box is refused and left unchanged.
        main.txtData.Text = "0G"
        Dim message = Answer("OK")
        main.Item_InsertSpace.PerformClick()
        Assert.Equal("Illegal HexChar(s) in Hex TextBox!", message())
        Assert.Equal("0G", main.txtData.Text)

        nDisplayMode = DisplayMode.CharMode
        bCapitalize = True
        ' In char mode there is no hex check, and a space goes between every character.
        main.Item_InsertSpace.PerformClick()
        Assert.Equal("0 G", main.txtData.Text)
    End Sub

End Class
