Imports TestPort

''' <summary>
''' The windows on PortBytes.accdb: Protocols, Phone Book and Report, through the Access stand-in.
''' </summary>
Public Class DatabaseTests
    Inherits FormsTest

    Public Sub New()
        FreshDatabase()
        ' Display and work mode are module fields of Main that every test shares, and xUnit builds
        ' a new instance for each Fact, so this resets them before every test.
        nDisplayMode = DisplayMode.CharMode
        nWorkMode = WorkMode.Normal
    End Sub

    Private Function IDs(ByVal strTable As String) As String
        ' Reads the IDs back from the file in ascending order and joins them with commas, e.g.
        ' "1,2"; an empty table gives "".
        Return String.Join(",", Table("SELECT * FROM " & strTable & " ORDER BY [ID]").Rows.Cast(Of DataRow).Select(Function(r) r("ID")))
    End Function

    Private Function ShowProtocols() As frmProtocols
        Dim protocols As frmProtocols = Forms.frmProtocols
        protocols.Show()
        Return protocols
    End Function

    <Fact>
    Public Sub Protocols_RowsAddedInTheGridAreSavedAndComeBackInIDOrder()
        Dim protocols As frmProtocols = ShowProtocols()
        ' the table behind the grid, as a row typed into the grid ends in it
        Dim grid As DataTable = CType(CType(protocols.dgv.DataSource, BindingSource).List, DataView).Table
        ' The rows go in with IDs 3, 1, 2, so the reopened grid shows that rows are listed by ID
        ' and not in the order they were added.
        For Each row In {(3, "C"), (1, "A"), (2, "B")}
            grid.Rows.Add(row.Item1, "M" & row.Item2, "S" & row.Item2)
        Next
        ' The rows reach the file only through the write done on closing, which the second window
        ' reads back.
        protocols.Close()

        protocols = ShowProtocols()
        Assert.Equal("Char Protocols Management", protocols.Text)
        Assert.Equal({"MA", "MB", "MC"}, protocols.dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("Master").Value))
    End Sub

    <Fact>
    Public Sub Protocols_EnlargeSpreadsTheIDsAndNormalNumbersThemAgain()
        For i As Integer = 1 To 12
            AddRows("Protocols_Char", {i, "M" & i, "S" & i})
        Next
        Dim protocols As frmProtocols = ShowProtocols()

        protocols.btEnlarge.PerformClick()
        ' Each ID is multiplied by 10, so 1 becomes 10 and 12 becomes 120, leaving nine free
        ' numbers between neighbours.
        Assert.Equal("10,20,30,40,50,60,70,80,90,100,110,120", IDs("Protocols_Char"))

        ' ID 15 sits between 10 and 20, so numbering again makes it 2 and moves each later row up
        ' by one, 13 rows in all.
        AddRows("Protocols_Char", {15, "between", ""})
        protocols.btNormal.PerformClick()
        Assert.Equal("1,2,3,4,5,6,7,8,9,10,11,12,13", IDs("Protocols_Char"))
        Assert.Equal("between", Table("SELECT * FROM Protocols_Char ORDER BY [ID]").Rows(1)("Master"))

        ' rows deleted by another hand: the failed write is reported, and tried again on close
        Dim other As New ADO_NET_ACCESS(strDataPath, "SELECT * FROM Protocols_Char", AccessVersion.Version_2010)
        ' A second connection deletes every row, so the window's update of its renumbered rows
        ' affects no record and the adapter fails with a concurrency error.
        other.DeleteAll()
        other.WriteData()
        ' After the click, the function that Answer returns gives the text of the message box it
        ' answered.
        Dim message = Answer("OK")
        protocols.btEnlarge.PerformClick()
        Assert.Contains("Concurrency", message())
        message = Answer("OK")
        protocols.Close()
        ' WriteData clears rowsRenumbered only after their update succeeds, so the write on
        ' closing sends the same rows and meets the same error.
        Assert.Contains("Concurrency", message())
    End Sub

    <Fact>
    Public Sub Protocols_DeleteAllEmptiesTheTableOnlyWhenConfirmed()
        AddRows("Protocols_Char", {1, "A", "B"}, {2, "C", "D"})
        Dim protocols As frmProtocols = ShowProtocols()

        Answer("No")
        protocols.btDeleteAll.PerformClick()
        Assert.Equal("1,2", IDs("Protocols_Char"))

        Dim question = Answer("Yes")
        protocols.btDeleteAll.PerformClick()
        Assert.Equal("Are you sure?", question())
        Assert.Equal("", IDs("Protocols_Char"))
    End Sub

    <Fact>
    Public Sub Protocols_FormatNamesTheFirstBadHexCellAndSavesOnlyWhenAllAreGood()
        nDisplayMode = DisplayMode.HexMode
        ' Row 1 is good hex with a '*', row 2's slave "ABC" has an odd count of digits, and row 3
        ' is not hex at all; only row 2 is named.
        AddRows("Protocols_Hex", {1, "0a03", "0b**"}, {2, "01", "ABC"}, {3, "bad", "bad"})
        Dim protocols As frmProtocols = ShowProtocols()
        Assert.Equal("Hex Protocols Management", protocols.Text)

        Dim message = Answer("OK")
        protocols.btFormat.PerformClick()
        Assert.Equal("Slave Protocol error (2) !", message())
        ' Nothing is saved while a cell is bad, so the lower-case master is still in the file.
        Assert.Equal("0a03", Table("SELECT * FROM Protocols_Hex ORDER BY [ID]").Rows(0)("Master"))

        Dim bs As BindingSource = protocols.dgv.DataSource
        CType(bs(1), DataRowView)("Slave") = "ABCD"
        ' EndEdit commits the four-digit slave to the row before Format reads it.
        bs.EndEdit()
        ' a row deleted in the grid is not formatted, and its delete is saved
        bs.RemoveAt(2)
        message = Answer("OK")
        protocols.btFormat.PerformClick()
        Assert.Equal("Format OK!", message())
        Assert.Equal("1,2", IDs("Protocols_Hex"))
        ' Format upper-cases the hex and keeps each '*', turning "0a03" into "0A03" and "0b**"
        ' into "0B**".
        Assert.Equal("0A03", Table("SELECT * FROM Protocols_Hex ORDER BY [ID]").Rows(0)("Master"))
        Assert.Equal("0B**", Table("SELECT * FROM Protocols_Hex ORDER BY [ID]").Rows(0)("Slave"))
    End Sub

    <Fact>
    Public Sub Protocols_TestBuildsTheFrameWithCheckEndMarkAndStarDigits()
        nDisplayMode = DisplayMode.HexMode
        nCheckMode = CheckMode.Chk_CRC
        nEndMark = EndMark.Add_CR
        Dim protocols As frmProtocols = ShowProtocols()
        ' Decimal is chosen, so each '*' becomes a digit 0-9, as the pattern below expects.
        protocols.rbDec.Checked = True
        protocols.txtProtocol.Text = "0103****"
        protocols.btTest.PerformClick()

        Dim strFrame As String = protocols.txtProtocol.Text
        ' CRC mode adds four hex chars, low byte first, and Add_CR in hex mode adds "0D", the code
        ' of CR.
        Assert.Matches("^0103[0-9]{4}[0-9A-F]{4}0D$", strFrame)
        ' PickPurePackage strips "0D" and returns the data only when the last four chars match its
        ' CRC.
        Assert.NotEqual("", PickPurePackage(strFrame, CheckMode.Chk_CRC, EndMark.Add_CR, DisplayMode.HexMode))
    End Sub

    <Fact>
    Public Sub Protocols_RowHeaderCopiesMasterOrSlaveByWorkMode()
        AddRows("Protocols_Char", {1, "PING", "PONG"})
        Dim protocols As frmProtocols = ShowProtocols()

        ' Master mode copies the Master cell of the clicked row, and Slave mode copies its Slave
        ' cell.
        nWorkMode = WorkMode.Master
        ClickRowHeader(protocols.dgv, 0)
        Assert.Equal("PING", protocols.txtProtocol.Text)

        nWorkMode = WorkMode.Slave
        ClickRowHeader(protocols.dgv, 0)
        Assert.Equal("PONG", protocols.txtProtocol.Text)
    End Sub

    Private Function ShowPhoneBook(ParamArray rows()() As Object) As frmPhoneBook
        AddRows("PhoneBook", rows)
        ' Outside digit 9, extensions four digits long and no IP prefix are the rules
        ' PhoneBook_DialStringRules traces.
        Settings.OutNum = "9"
        Settings.ExtensionLength = 4
        Settings.IP_Num = ""
        Dim phoneBook As frmPhoneBook = Forms.frmPhoneBook
        phoneBook.Show()
        Return phoneBook
    End Function

    <Fact>
    Public Sub PhoneBook_OKBuildsTheDialStringFromTheChosenRow()
        Dim phoneBook As frmPhoneBook = ShowPhoneBook({1, "Office", "0755", "1234567", ""}, {2, "Desk", DBNull.Value, "8001", ""})
        ClickRowHeader(phoneBook.dgv, 0)
        Assert.Equal("0755-1234567", phoneBook.txtPhone.Text)
        phoneBook.btOK.PerformClick()

        ' The number starts with 0, so "9," and the empty IP prefix go before it, all inside
        ' "ATDT" and ";".
        Assert.Equal("ATDT9,0755-1234567;", strDial)
        Assert.True(Forms.frmMain.Item_Dial.Enabled)
        Assert.True(Forms.frmMain.tsBt_Dial.Enabled)
    End Sub

    <Fact>
    Public Sub PhoneBook_AnEmptyOrLetteredNumberDisablesDial()
        ' the first entry has no number: the window loads to its end, with the box empty
        AddRows("PhoneBook", {1, "Nobody", DBNull.Value, DBNull.Value, ""})
        For Each strPhone As String In {"", "12a4"}
            Dim phoneBook As frmPhoneBook = ShowPhoneBook()
            Assert.Equal("Name", phoneBook.dgv.Columns("Name1").HeaderText)
            Assert.Equal("", phoneBook.txtPhone.Text)
            ' Dial is enabled by hand first, so the asserts below show that the OK click turned it
            ' off.
            Forms.frmMain.Item_Dial.Enabled = True
            phoneBook.txtPhone.Text = strPhone
            phoneBook.btOK.PerformClick()
            Assert.Equal("", strDial)
            Assert.False(Forms.frmMain.Item_Dial.Enabled)
            Assert.False(Forms.frmMain.tsBt_Dial.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub PhoneBook_DialStringRules()
        Dim phoneBook As frmPhoneBook = ShowPhoneBook()
        ' an extension is dialled as it is, a number without a leading 0 after the outside digit
        Assert.Equal("1234", phoneBook.getFormalPhone("1234"))
        Assert.Equal("9,13800138000", phoneBook.getFormalPhone("13800138000"))
        ' a long-distance number takes the IP prefix
        phoneBook.txtIP.Text = "17909"
        Assert.Equal("9,17909,0755-1234", phoneBook.getFormalPhone("0755-1234"))
        ' no outside digit once the extension length is 0
        phoneBook.txtExtensionLength.Text = "0"
        Assert.Equal("17909,0755-1234", phoneBook.getFormalPhone("0755-1234"))
    End Sub

    <Fact>
    Public Sub Report_WritesTheSummaryAndClearReportZeroesIt()
        nRecordTotal = 50
        nRecordRight = 45
        nRecordError = 3
        strStartTime = "8:00:00"
        strEndTime = "9:00:00"
        Dim report As frmReport = Forms.frmReport
        report.Show()

        Dim row As DataRow = Table("SELECT * FROM TestReport").Rows(0)
        ' No response is the rest: 50 - 45 - 3 = 2.
        Assert.Equal({50, 45, 3, 2}, {row("nTotal"), row("nRight"), row("nWrong"), row("nNoResponse")})
        ' 45 right out of 50 is 0.9, compared here as P2 text in the current culture, whose
        ' percent layout varies.
        Assert.Equal((0.9D).ToString("P2"), row("Ratio"))
        Assert.Equal("Error Records (test from 8:00:00 to 9:00:00)", report.Text)

        Answer("Yes")
        report.btClearReport.PerformClick()
        row = Table("SELECT * FROM TestReport").Rows(0)
        Assert.Equal({0, 0, 0, 0}, {row("nTotal"), row("nRight"), row("nWrong"), row("nNoResponse")})
        Assert.Equal("%", row("Ratio"))
        ' nRecordTotal is a module field that outlives this test instance, so it is set back by
        ' hand.
        nRecordTotal = 0
    End Sub

    <Fact>
    Public Sub Report_DeleteAllEmptiesTheErrorRecords()
        AddRows("RecordError", {1, "100", "10:00:00", "0102"})
        Dim report As frmReport = Forms.frmReport
        report.Show()
        Assert.Equal(1, report.dgv_Error.RowCount)

        Answer("Yes")
        report.btDeleteAll.PerformClick()
        Assert.Equal("", IDs("RecordError"))
        Assert.Equal(0, report.dgv_Error.RowCount)
    End Sub

    <Fact>
    Public Sub FailedLoad_GivesNoTablesAndTheError()
        ' The constructor catches the failed Fill, leaving nTables at 0, dt as Nothing and the
        ' driver's message in ErrorAdapter.
        Dim data As New ADO_NET_ACCESS(strDataPath, "SELECT * FROM NoSuchTable", AccessVersion.Version_2010)
        Assert.Equal(0, data.nTables)
        Assert.Contains("NoSuchTable", data.ErrorAdapter)
    End Sub

End Class
