' A serial-port terminal window that shows received and sent data and, with an Access database,
' replays or answers stored protocol rows. Port events run on a worker thread and set nEvent, then
' Invoke ProcessCOM on the UI thread. ProcessCOM appends each chunk to strReceivedAllData_HEX and
' restarts timer_Port, so timer_Port_Tick fires only after a quiet gap and treats the buffer as
' one frame. In Master mode timer_Master sends each row's Master text, and the reply is stored in
' the same row through the shared nCurrentRow. In Slave mode each frame is matched against the
' Master column and answered with that row's Slave text. Item_Open_Click must load the table with
' RefreshData before either mode uses dt.
Imports System.IO.Ports

Public Class frmMain

    ' ///////////////////////////////////
    ' create a SerialPort 
    Public WithEvents comPort As New SerialPort

    ' ///////////////////////////////////
    ' declarations
    Dim strResult As String = ""
    ''' <summary>
    ''' Hex text of every chunk received since the current frame began. ProcessCOM empties it on the
    ''' first chunk after bStart is cleared, and timer_Port_Tick reads it as the complete frame.
    ''' </summary>
    Dim strReceivedAllData_HEX As String = ""
    Dim strEventType As String = ""
    ''' <summary>
    ''' True while a frame is being collected. ProcessCOM sets it on the first chunk and
    ''' timer_Port_Tick clears it, so the next chunk starts a fresh buffer instead of extending the
    ''' old one.
    ''' </summary>
    Dim bStart As Boolean = False

    ' ///////////////////////////////////
    ' create a database
    Dim strQuery As String
    Dim myData As ADO_NET_ACCESS
    Dim dt As DataTable
    Dim nRecords As Integer
    ''' <summary>
    ''' Row index shared by timer_Master_Tick, which sends that row's Master value, and
    ''' ProcessAutoMasterSaveSlave, which stores the reply in the same row. Both wrap it to 0 when
    ''' it reaches nRecords.
    ''' </summary>
    Dim nCurrentRow As Integer

    ''' <summary>
    ''' Error log table. New rows are written at index nRecordsError, so that count must equal the
    ''' table's row count.
    ''' </summary>
    Dim strQuery_Error As String = "SELECT * FROM RecordError ORDER BY [ID]"
    Dim myDataError As ADO_NET_ACCESS
    Dim dtError As DataTable
    Dim nRecordsError As Integer

    ' ///////////////////////////////////
    ' set up a delegate and an instance of this 'delegate'
    Delegate Sub DelegateCOM()
    ''' <summary>
    ''' Single Invoke target for all three port handlers. Before each Invoke they set nEvent, and
    ''' strEventType for non-data events, to choose ProcessCOM's branch.
    ''' </summary>
    Dim dCOM As New DelegateCOM(AddressOf ProcessCOM)

    ' ---------------------------------------------------------------------
    ' refresh data in mdb
    Private Sub RefreshData()
        ' strQuery must be built before this call, as Item_Open_Click does. If no table loads, the
        ' error is shown and End terminates the whole application. nCurrentRow is reset so auto
        ' master starts from the first row.
        myData = New ADO_NET_ACCESS(strDataPath, strQuery, AccessVersion.Version_2010)
        If myData.nTables = 0 Then
            MessageBox.Show(myData.ErrorAdapter, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        dt = myData.dt
        nRecords = myData.nRecords

        nCurrentRow = 0
    End Sub

    ' ---------------------------------------------------------------------
    ' refresh data of error record in mdb
    Private Sub RefreshDataError()
        ' Loads the error table with its fixed query and ends the application on failure. The
        ' session counters are reset by Item_Open_Click, not here.
        myDataError = New ADO_NET_ACCESS(strDataPath, strQuery_Error, AccessVersion.Version_2010)
        If myDataError.nTables = 0 Then
            MessageBox.Show(myDataError.ErrorAdapter, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' dataset is reference object for datatable
        dtError = myDataError.dt
        nRecordsError = myDataError.nRecords
    End Sub

    ' ---------------------------------------------------------------------
    ' DelegateCOM
    Private Sub ProcessCOM()

        ' This local shadows the form-level strResult log. DisplayData receives it as its strData
        ' argument, so the log text itself is only extended inside DisplayData.
        Dim strResult As String = ""
        Dim strData As String = ""
        ' "<" marks received data in the log, ":" marks a port status event, and ">" is passed by
        ' the send paths for outgoing data.
        Dim strMark As String = "<"

        If nEvent = PortsProcess.ComEvents.Data Then
            ' Disabling and re-enabling the timer restarts its interval. The tick therefore fires
            ' one interval after the last chunk, not the first: with a 40 ms interval, chunks at
            ' 0, 10 and 20 ms join into one frame and the tick comes at about 60 ms.
            timer_Port.Enabled = False

            If Not bStart Then
                strReceivedAllData_HEX = ""
                bStart = True
            End If

            ' The chunk is added to the frame buffer as hex, but only this chunk is logged,
            ' converted to characters in char mode.
            strData = PortsProcess.ReadHexChars(comPort)
            strReceivedAllData_HEX &= strData

            strResult = strData
            If nDisplayMode = CommonParity.DisplayMode.CharMode Then
                strResult = ByteProcess.HexCharsToString(strData)
            End If

            timer_Port.Enabled = True

        Else
            ' The event text captured by the error or pin handler is logged once and then cleared,
            ' and the status bar is refreshed because port state may have changed.
            strResult = strEventType
            strEventType = ""
            strMark = ":"
            ToolStripStatusLabel1.Text = PortsProcess.GetComStatus(comPort)

        End If

        DisplayData(strMark, strResult)
    End Sub

    ' ---------------------------------------------------------------------
    ' display data
    Private Sub DisplayData(ByVal strMark As String, ByVal strData As String)
        ' strResult is the cumulative log. Each entry adds a timestamp, the mark, the data and
        ' CRLF, and the whole text is shown again. Only Item_Clear_Click empties it.
        strResult &= GetTimeStamp(10) & strMark & strData & vbCrLf
        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            General.DisplayString(txtResult, strResult, True)
        Else
            General.DisplayString(txtResult, strResult, False)
        End If

        ' The window is restored and its process activated so that new traffic comes into view.
        If Me.WindowState <> FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Normal
        End If

        ' display the proper
        AppActivate(System.Diagnostics.Process.GetCurrentProcess.Id)
    End Sub

    ' ---------------------------------------------------------------------
    ' load settings
    Public Sub LoadSettings()
        ' Copies the saved options into the shared variables that the rest of the program reads.
        nDisplayMode = My.Settings.DisplayMode
        nWorkMode = My.Settings.WorkMode
        nCheckMode = My.Settings.CheckMode
        nEndMark = My.Settings.EndMark
        nProtocolLength = My.Settings.ProtocolLength
        nInterval = My.Settings.Interval
        bSound = My.Settings.SoundMark
        bRecordError = My.Settings.RecordError
        bRecordProtocol = My.Settings.RecordProtocol
        bDelSpace = My.Settings.DelSpace
        bCapitalize = My.Settings.CapitalizeChars
        bAsteriskHex = My.Settings.AsteriskHex

        ' with my.settings.xxx only write, can't read
        With comPort
            ' A SerialPort's name cannot be changed while it is open, so an open port is closed,
            ' reconfigured and reopened. A closed port stays closed.
            Dim bIsOpen As Boolean = .IsOpen
            If bIsOpen Then .Close()
            .PortName = My.Settings.PortName
            .Parity = My.Settings.Parity
            .DataBits = My.Settings.DataBits
            .StopBits = My.Settings.StopBits
            .Handshake = My.Settings.Handshake
            .BaudRate = My.Settings.BaudRate

            ' The quiet-gap interval that ends a frame depends on protocol length and baud rate.
            ' It is computed after BaudRate is assigned so it uses the new rate.
            timer_Port.Interval = PortsProcess.GetPortDelayMS(nProtocolLength, .BaudRate)
            If bIsOpen Then .Open()
        End With
    End Sub

    ' ---------------------------------------------------------------------
    ' process the mode of char or hex
    Public Sub ProcessDisplayMode()
        ' strProtocolsName selects the table that Item_Open_Click queries, which keeps char-mode
        ' and hex-mode protocols apart. Call this after any change to nDisplayMode.
        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            strProtocolsName = "Protocols_Char"
            lblChar.Show()
            lblHex.Hide()
        Else
            strProtocolsName = "Protocols_Hex"
            lblHex.Show()
            lblChar.Hide()
        End If
    End Sub

    ' ================================================================================
    '                          PROCESS THE CENTRE OF PORT EVENT
    ' ================================================================================
    ' ---------------------------------------------------------------------
    ' DataReceived 字符到达      
    Private Sub comPort_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles comPort.DataReceived
        ' This runs on a SerialPort worker thread. nEvent must be set before the synchronous
        ' Invoke because ProcessCOM reads it on the UI thread. Any exception, such as the form's
        ' handle being gone during close, is swallowed.
        nEvent = PortsProcess.ComEvents.Data
        Try
            Me.Invoke(dCOM)
        Catch exp As Exception
        End Try
    End Sub

    ' ---------------------------------------------------------------------
    ' ErrorReceived
    Private Sub comPort_ErrorReceived(sender As Object, _
                                      e As System.IO.Ports.SerialErrorReceivedEventArgs) _
                                      Handles comPort.ErrorReceived
        ' The error kind is kept as text for ProcessCOM to log.
        strEventType = e.EventType.ToString
        nEvent = PortsProcess.ComEvents.Others

        ' As in comPort_DataReceived, an Invoke after the form's handle is gone is ignored.
        Try
            Me.Invoke(dCOM)
        Catch exp As Exception
        End Try
    End Sub

    ' ---------------------------------------------------------------------
    ' PinChanged
    Private Sub comPort_PinChanged(sender As Object, e As System.IO.Ports.SerialPinChangedEventArgs) _
        Handles comPort.PinChanged
        ' The changed pin's event kind is kept as text for ProcessCOM to log.
        strEventType = e.EventType.ToString
        nEvent = PortsProcess.ComEvents.Others

        ' As in comPort_DataReceived, an Invoke after the form's handle is gone is ignored.
        Try
            Me.Invoke(dCOM)
        Catch exp As Exception
        End Try
    End Sub

    ' ================================================================================
    '                               FORM EVENT
    ' ================================================================================
    ' ---------------------------------------------------------------------
    ' form load
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' load icon
        Me.Icon = My.Resources.iMac_New_Dorlavik

        ' load settings
        Me.LoadSettings()

        ' display port status
        Me.ToolStripStatusLabel1.Text = PortsProcess.GetComStatus(comPort)

        ' PortBytes.accdb path
        strDataPath = GetAppPath() & "\PortBytes.accdb"
        If Not My.Computer.FileSystem.FileExists(strDataPath) Then
            ' An empty strDataPath is the flag that Item_Open_Click checks to skip every database
            ' step.
            strDataPath = ""
            ' Master and Slave work on its tables, so without it the work mode is Normal, as Setup
            ' makes it.
            nWorkMode = WorkMode.Normal

            Me.Item_PhoneBook.Enabled = False
            Me.Item_Protocols.Enabled = False
            Me.Item_Dial.Enabled = False
            Me.Item_Report.Enabled = False
        End If

        ' process text display
        Me.ProcessDisplayMode()

        ' help path
        strHelpPath = GetAppPath() & "\TestPort.chm"
        ' An empty strHelpPath marks help as missing; Item_Topics is disabled in that case.
        If My.Computer.FileSystem.FileExists(strHelpPath) Then
            Me.Item_Topics.Enabled = True
        Else
            Me.Item_Topics.Enabled = False
            strHelpPath = ""
        End If
    End Sub

    ' ---------------------------------------------------------------------
    ' closed
    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Both timers are disposed before the port so neither Tick handler runs against a disposed
        ' port. The modeless Parity and Protocols windows are closed explicitly.
        timer_Port.Dispose()
        timer_Master.Dispose()

        comPort.Dispose()

        frmParity.Close()
        frmProtocols.Close()
    End Sub

    ' ================================================================================
    '                        PROCESS TIMER 
    ' ================================================================================
    ' ---------------------------------------------------------------------
    ' timer_port.tick
    ' After verifying, 16 bytes arrive 40ms
    ' comPort event -> ProcessCOM: timer enabled -> this tick: frame handled and stored
    Private Sub timer_Port_Tick(sender As Object, e As EventArgs) Handles timer_Port.Tick
        ' The raw hex is copied first so ProcessRecordError can log the original frame. Disabling
        ' the timer and clearing bStart make the next chunk begin a new frame.
        Dim strTempData As String = strReceivedAllData_HEX
        timer_Port.Enabled = False
        bStart = False

        ' process display mode
        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            ' txtData shows the whole frame, where the log shows it chunk by chunk.
            txtData.Text = ByteProcess.HexCharsToString(strReceivedAllData_HEX)
        Else
            txtData.Text = strReceivedAllData_HEX
        End If

        ' sound prompt
        If bSound Then My.Computer.Audio.Play(My.Resources.Windows_Ding, AudioPlayMode.Background)

        ' Normal mode only displays and signals the frame; no package is extracted.
        If nWorkMode = WorkMode.Normal Then
            Exit Sub
        End If

        Dim strTempPackage As String
        ' In char mode the package is taken from the converted text in txtData, and in hex mode
        ' from the raw hex. ProcessRecordError treats an empty result as an error frame.
        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            strTempPackage = ParityProcess.PickPurePackage(txtData.Text, _
                                                     nCheckMode, nEndMark, CommonParity.DisplayMode.CharMode)
        Else
            strTempPackage = ParityProcess.PickPurePackage(strReceivedAllData_HEX, _
                                                     nCheckMode, nEndMark, CommonParity.DisplayMode.HexMode)
        End If

        ' Master records the reply to the last command and counts results; Slave searches for an
        ' answer and sends it.
        Select Case nWorkMode
            Case WorkMode.Master
                ' save slave data
                If bRecordProtocol Then Me.ProcessAutoMasterSaveSlave(strTempPackage)
                If bRecordError Then Me.ProcessRecordError(strTempPackage, strTempData)

            Case WorkMode.Slave
                Me.ProcessAutoSlave(strTempPackage)

        End Select
    End Sub

    ' ---------------------------------------------------------------------
    ' Auto Master Process - save slave data
    Private Sub ProcessAutoMasterSaveSlave(ByVal strData As String)
        ' The reply goes into the row that timer_Master_Tick last sent, and the whole table is
        ' written back; -1 means the write failed. With bRecordProtocol set, only this method
        ' advances nCurrentRow, so if no reply arrives or the write fails, the next tick resends
        ' the same row.
        dt.Rows(nCurrentRow).Item("Slave") = strData
        If myData.WriteData = -1 Then
            MessageBox.Show(myData.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' next row
        nCurrentRow += 1

        ' stop at end row
        If nCurrentRow = nRecords Then nCurrentRow = 0
    End Sub

    ' ---------------------------------------------------------------------
    ' Auto Slave Process - switch & save 
    Private Sub ProcessAutoSlave(ByVal strData As String)
        ' find master data
        Dim i As Integer
        ' Linear search for the first row whose Master value matches the package, with "*" as the
        ' wildcard. A matching row with an empty Slave exits without a reply, and because the loop
        ' ended early, no new row is added.
        For i = 0 To nRecords - 1
            If IsDBNull(dt.Rows(i).Item("Master")) Then
                Continue For
            Else
                If StringCompareWithFuzzy(dt.Rows(i).Item("Master"), strData, "*"c, False) Then
                    If IsDBNull(dt.Rows(i).Item("Slave")) Then Exit For

                    ' prepare return data
                    Dim strReturnData = RandomPackage(dt.Rows(i).Item("Slave"), bAsteriskHex)

                    ' auto send slave data
                    Dim strResult As String
                    ' Same char-mode case and space handling as Item_Send_Click and
                    ' timer_Master_Tick, so automatic replies are shaped like manual sends.
                    If nDisplayMode = CommonParity.DisplayMode.CharMode Then
                        If bCapitalize = True Then strReturnData = strReturnData.ToUpper
                        If bDelSpace Then strReturnData = ByteProcess.TrimAllChar(strReturnData, " ", "")
                    End If
                    ' SendData's return value is what the log shows as sent.
                    strResult = PortsProcess.SendData(comPort, strReturnData, nCheckMode, nEndMark, nDisplayMode)
                    txtData.Text = strReturnData
                    DisplayData(">", strResult)

                    ' exit loop
                    Exit For
                End If
            End If
        Next

        ' new package sort
        If i = nRecords AndAlso bRecordProtocol Then
            ' add row in mdb
            dt.Rows.Add()
            ' A VB For loop leaves i at nRecords when it runs to the end, so the new row sits at
            ' index nRecords. Example: with 5 rows, the row goes to index 5 with ID 6; with 0
            ' rows, the loop never runs and the row goes to index 0 with ID 1. Slave is left
            ' empty, so a later identical package matches this row and sends nothing instead of
            ' adding a duplicate.
            dt.Rows(i).Item("ID") = nRecords + 1
            dt.Rows(i).Item("Master") = strData

            ' write data into file
            If myData.WriteData = -1 Then
                MessageBox.Show(myData.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' record mdb rows
            nRecords += 1
        End If
    End Sub

    ' ---------------------------------------------------------------------
    ' record right number and error number
    Private Sub ProcessRecordError(ByVal strData As String, ByVal strOriginHex As String)
        ' record right number
        If strData <> "" Then
            ' Any non-empty package counts as correct. An empty one is logged below as an error.
            nRecordRight += 1
            Exit Sub
        End If

        ' record error number
        With dtError
            .Rows.Add()
            ' The row index equals nRecordsError and the ID is one greater. The raw frame is
            ' stored as hex in hex mode and as converted characters in char mode.
            .Rows(nRecordsError).Item("ID") = nRecordsError + 1
            .Rows(nRecordsError).Item("TickCount1") = My.Computer.Clock.TickCount.ToString
            .Rows(nRecordsError).Item("Time1") = Now.ToString("HH:mm:ss")
            If nDisplayMode = CommonParity.DisplayMode.HexMode Then
                .Rows(nRecordsError).Item("Data1") = strOriginHex
            Else
                .Rows(nRecordsError).Item("Data1") = ByteProcess.HexCharsToString(strOriginHex)
            End If
        End With

        If myDataError.WriteData = -1 Then
            MessageBox.Show(myDataError.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Both counts grow only after a successful write. nRecordsError tracks the table's rows,
        ' while nRecordError is the per-session count that Item_Open_Click resets.
        nRecordsError += 1

        nRecordError += 1
    End Sub

    ' ================================================================================
    '                  PROCESS COMMAND OF AUTO MASTER
    ' ================================================================================
    ' ---------------------------------------------------------------------
    ' timer_Master.tick
    Private Sub timer_Master_Tick(sender As Object, e As EventArgs) Handles timer_Master.Tick
        ' The timer stops itself once the port is no longer open.
        If Not comPort.IsOpen Then
            timer_Master.Enabled = False
            Exit Sub
        End If

        ' A row with no Master value sends nothing, and the next tick goes on to the next row.
        If IsDBNull(dt.Rows(nCurrentRow).Item("Master")) Then
            ' The row is skipped without sending anything, wrapping to the first row after the
            ' last.
            nCurrentRow += 1
            If nCurrentRow = nRecords Then nCurrentRow = 0
            Exit Sub
        End If

        ' prepare return data
        Dim strCommand = RandomPackage(dt.Rows(nCurrentRow).Item("Master"), bAsteriskHex)

        ' auto send master data
        Dim strResult As String
        ' Char-mode options are applied to a copy of the stored command, so the table text stays
        ' unchanged.
        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            If bCapitalize = True Then strCommand = strCommand.ToUpper
            If bDelSpace Then strCommand = ByteProcess.TrimAllChar(strCommand, " ", "")
        End If
        strResult = PortsProcess.SendData(comPort, strCommand, nCheckMode, nEndMark, nDisplayMode)
        txtData.Text = strCommand
        DisplayData(">", strResult)

        ' Without protocol recording the row advances here. With it, ProcessAutoMasterSaveSlave
        ' advances the row when a reply arrives.
        If Not bRecordProtocol Then
            nCurrentRow += 1

            ' reset
            If nCurrentRow = nRecords Then nCurrentRow = 0
        End If

        ' record total
        If bRecordError Then
            ' nRecordTotal counts commands sent, the first send sets the start time, and
            ' ProcessRecordError supplies the right and error counts.
            nRecordTotal += 1
            If nRecordTotal = 1 Then strStartTime = Now.ToString("H:mm:ss")
        End If
    End Sub

    ' ================================================================================
    '                               ITEM EVENT
    ' ================================================================================
    ' ---------------------------------------------------------------------
    ' setup
    Private Sub Item_Setup_Click(sender As Object, e As EventArgs) Handles Item_Setup.Click

        ' Setup needs at least one serial port on the machine.
        If My.Computer.Ports.SerialPortNames.Count = 0 Then
            MessageBox.Show("There is no serial port!", "Setup", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' display
        frmSetup.TopMost = Me.TopMost
        ' Setup is modal, so settings change only while the main window waits.
        frmSetup.ShowDialog()
    End Sub

    ' ---------------------------------------------------------------------
    ' receiving protocols
    Private Sub Item_Protocols_Click(sender As Object, e As EventArgs) Handles Item_Protocols.Click
        frmProtocols.TopMost = Me.TopMost
        ' Protocols is modeless and is closed in frmMain_FormClosed.
        frmProtocols.Show()
    End Sub

    ' ---------------------------------------------------------------------
    ' phone book
    Private Sub Item_PhoneBook_Click(sender As Object, e As EventArgs) Handles Item_PhoneBook.Click
        frmPhoneBook.TopMost = Me.TopMost
        frmPhoneBook.ShowDialog()
    End Sub

    ' ---------------------------------------------------------------------
    ' exit
    Private Sub Item_Exit_Click(sender As Object, e As EventArgs) Handles Item_Exit.Click
        Me.Close()
    End Sub

    ' ---------------------------------------------------------------------
    ' insert space to hex
    Private Sub Item_InsertSpace_Click(sender As Object, e As EventArgs) Handles Item_InsertSpace.Click
        ' Char mode spaces the text out; hex mode first checks the text against "0-9A-F " and
        ' leaves it unchanged on failure.
        Dim strData = Me.txtData.Text
        Dim strResult As String

        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            strResult = ByteProcess.InsertCharToString(strData, " "c)
            If bCapitalize Then strResult = strResult.ToUpper

        Else

            If (Not StringMatch.CheckLegalChars(strData, "0-9A-F ", True)) Then
                MessageBox.Show("Illegal HexChar(s) in Hex TextBox!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' hex
            strResult = ByteProcess.InsertSpaceToHexChars(strData)
        End If

        Me.txtData.Text = strResult
    End Sub

    ' ---------------------------------------------------------------------
    ' delete space from hex
    Private Sub Item_DeleteSpace_Click(sender As Object, e As EventArgs) Handles Item_DeleteSpace.Click
        ' Char mode strips spaces directly; hex mode validates the text first, as in
        ' Item_InsertSpace_Click.
        Dim strData = Me.txtData.Text
        Dim strResult As String

        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            ' char
            strResult = ByteProcess.TrimAllChar(strData, " ", "")
            If bCapitalize Then strResult = strResult.ToUpper

        Else

            If (Not StringMatch.CheckLegalChars(strData, "0-9A-F ", True)) Then
                MessageBox.Show("Illegal HexChar(s) in Hex TextBox!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' hex
            strResult = ByteProcess.DeleteSpaceFromHexChars(strData)
        End If

        Me.txtData.Text = strResult
    End Sub

    ' ---------------------------------------------------------------------
    ' enable buttons of file toolbar and menu
    Private Sub EnableButton()
        ' Button state for an open port. Item_Open_Click may disable Send and CallerID again when
        ' auto master starts.
        Me.tsBt_Open.Enabled = False
        Me.Item_Open.Enabled = False

        Me.tsBt_Send.Enabled = True
        Me.Item_Send.Enabled = True


        Me.tsBt_Close.Enabled = True
        Me.Item_Close.Enabled = True

        Me.tsBt_CallerID.Enabled = True
        Me.Item_CallerID.Enabled = True
    End Sub

    ' ---------------------------------------------------------------------
    ' disable buttons of file toolbar and menu
    Private Sub DisableButton()
        ' Button state for a closed port: only Open is available.
        Me.tsBt_Close.Enabled = False
        Me.Item_Close.Enabled = False

        Me.tsBt_Open.Enabled = True
        Me.Item_Open.Enabled = True

        Me.tsBt_Send.Enabled = False
        Me.Item_Send.Enabled = False

        Me.tsBt_CallerID.Enabled = False
        Me.Item_CallerID.Enabled = False
    End Sub

    ' ---------------------------------------------------------------------
    ' open port
    Private Sub Item_Open_Click(sender As Object, e As EventArgs) Handles Item_Open.Click
        ' -1 from OpenPort means the port could not be opened; nothing else changes.
        If PortsProcess.OpenPort(comPort, 50) = -1 Then
            MessageBox.Show("Port is in use or no such port!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' display port status
            Me.ToolStripStatusLabel1.Text = PortsProcess.GetComStatus(comPort)

            ' button status
            Me.EnableButton()

            ' Without the database no protocol table is loaded, and the work mode was already
            ' forced to Normal at load.
            If strDataPath = "" Then Exit Sub

            ' auto master 
            If nWorkMode <> WorkMode.Normal Then
                'query data
                strQuery = "SELECT * FROM " & strProtocolsName & " ORDER BY [ID]"
                ' strQuery is built from strProtocolsName just before RefreshData, which needs it.
                RefreshData()
            End If

            ' Auto master starts only with at least one row. Manual Send and Caller ID are
            ' disabled while it runs and enabled otherwise.
            If nWorkMode = WorkMode.Master AndAlso Me.nRecords > 0 Then
                'start auto master
                Me.timer_Master.Enabled = True

                Me.Item_Send.Enabled = False
                Me.tsBt_Send.Enabled = False

                Me.Item_CallerID.Enabled = False
                Me.tsBt_CallerID.Enabled = False
            Else
                ' stop auto master 
                Me.timer_Master.Enabled = False

                Me.Item_Send.Enabled = True
                Me.tsBt_Send.Enabled = True

                Me.Item_CallerID.Enabled = True
                Me.tsBt_CallerID.Enabled = True
            End If

            ' check
            If bRecordError Then
                ' record error 
                RefreshDataError()  ' get number of rows of Mdb for Rcord_Error 

                ' initialize value of record total, error number
                nRecordTotal = 0
                ' Counters restart with each port opening, so each session's results stand alone.
                nRecordRight = 0
                nRecordError = 0
            End If

        End If
    End Sub

    ' ---------------------------------------------------------------------
    ' close port
    Private Sub Item_Close_Click(sender As Object, e As EventArgs) Handles Item_Close.Click
        ' The master timer stops before the port closes so no tick writes to a closing port.
        If Me.timer_Master.Enabled Then Me.timer_Master.Enabled = False
        Threading.Thread.Sleep(5)
        PortsProcess.ClosePort(comPort)
        Me.ToolStripStatusLabel1.Text = PortsProcess.GetComStatus(comPort)

        Me.DisableButton()

        ' check
        If bRecordError = True Then
            ' record error
            strEndTime = Now.ToString("H:mm:ss")
        Else
            ' With error recording off, the end time is cleared rather than left from an earlier
            ' session.
            strEndTime = ""
        End If
    End Sub

    ' ---------------------------------------------------------------------
    ' send
    Private Sub Item_Send_Click(sender As Object, e As EventArgs) Handles Item_Send.Click
        ' Empty input sends nothing and adds no log entry.
        Dim strCommand As String = Me.txtData.Text
        If strCommand = "" Then Exit Sub

        Dim strResult As String

        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            If bCapitalize Then strCommand = strCommand.ToUpper
            If bDelSpace Then strCommand = ByteProcess.TrimAllChar(strCommand, " ", "")
        End If

        strResult = PortsProcess.SendData(comPort, strCommand, _
                                              nCheckMode, nEndMark, nDisplayMode)

        DisplayData(">", strResult)
    End Sub

    ' ---------------------------------------------------------------------
    ' set modem status
    Private Sub SetModemStatus()
        ' Dial and Caller ID send text AT commands, so display switches to char mode. Normal work
        ' mode stops timer_Port_Tick from treating modem replies as protocol frames.
        nWorkMode = WorkMode.Normal
        nDisplayMode = CommonParity.DisplayMode.CharMode
        Me.ProcessDisplayMode()
    End Sub

    ' ---------------------------------------------------------------------
    ' Dial
    Private Sub Item_Dial_Click(sender As Object, e As EventArgs) Handles Item_Dial.Click
        SetModemStatus()
        Try
            ' Close and reopen run through the toolbar buttons into Item_Close_Click and
            ' Item_Open_Click, which now see Normal mode and do not start timer_Master. If the
            ' write throws, for example because the port did not open, the dial is dropped
            ' silently.
            Me.tsBt_Close.PerformClick()
            Threading.Thread.Sleep(10)
            Me.tsBt_Open.PerformClick()
            comPort.Write(strDial & vbCr)
        Catch exp As Exception
            Exit Sub
        End Try


        txtData.Text = strDial
        DisplayData(">", strDial & vbCr)

    End Sub

    ' ---------------------------------------------------------------------
    ' Caller ID
    Private Sub Item_CallerID_Click(sender As Object, e As EventArgs) Handles Item_CallerID.Click
        SetModemStatus()

        Dim strCaller As String

        ' DeviceSort picks between two Caller ID command forms, each ended with a carriage return.
        If My.Settings.DeviceSort = 1 Then
            strCaller = "AT#CID=1" & vbCr
        Else
            strCaller = "AT+CLIP=1" & vbCr
        End If

        Try
            comPort.Write(strCaller)
        Catch exp As Exception
            MessageBox.Show("Send data error", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        txtData.Text = strCaller
        DisplayData(">", strCaller)
    End Sub

    ' ---------------------------------------------------------------------
    ' parity showing receiving package
    Private Sub Item_Parity_Click(sender As Object, e As EventArgs) Handles Item_Parity.Click
        frmParity.TopMost = Me.TopMost
        frmParity.Show()
    End Sub

    ' ---------------------------------------------------------------------
    ' report
    Private Sub Item_Report_Click(sender As Object, e As EventArgs) Handles Item_Report.Click
        frmReport.TopMost = Me.TopMost
        frmReport.ShowDialog()
    End Sub

    ' ---------------------------------------------------------------------
    ' clear 
    Private Sub Item_Clear_Click(sender As Object, e As EventArgs) Handles Item_Clear.Click
        ' Only the focused box is cleared. Clearing the log also empties strResult; otherwise the
        ' next DisplayData would show the old text again.
        If txtData.Focused Then txtData.Clear()
        If txtResult.Focused Then
            strResult = ""
            txtResult.Clear()
        End If
    End Sub

    ' ---------------------------------------------------------------------
    ' topics
    Private Sub Item_Topics_Click(sender As Object, e As EventArgs) Handles Item_Topics.Click
        ' This item is enabled only when the help file was found at load.
        System.Windows.Forms.Help.ShowHelp(Me, strHelpPath)
    End Sub

    ' ---------------------------------------------------------------------
    ' about
    Private Sub Item_About_Click(sender As Object, e As EventArgs) Handles Item_About.Click
        frmAbout.TopMost = Me.TopMost
        frmAbout.ShowDialog()
    End Sub

    ' ================================================================================
    '                               TOOLSTRIP EVENT
    ' ================================================================================
    ' ---------------------------------------------------------------------
    ' setup
    Private Sub tsBt_Setup_Click(sender As Object, e As EventArgs) Handles tsBt_Setup.Click
        ' Each toolbar button repeats its menu item's click, so every action lives in one handler.
        Me.Item_Setup.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' open
    Private Sub tsBt_Open_Click(sender As Object, e As EventArgs) Handles tsBt_Open.Click
        Me.Item_Open.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' close
    Private Sub tsBt_Close_Click(sender As Object, e As EventArgs) Handles tsBt_Close.Click
        Me.Item_Close.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' send
    Private Sub tsBt_Send_Click(sender As Object, e As EventArgs) Handles tsBt_Send.Click
        Me.Item_Send.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' dial
    Private Sub tsBt_Dial_Click(sender As Object, e As EventArgs) Handles tsBt_Dial.Click
        Me.Item_Dial.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' caller ID
    Private Sub tsBt_CallerID_Click(sender As Object, e As EventArgs) Handles tsBt_CallerID.Click
        Me.Item_CallerID.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' clear
    Private Sub tsBt_Clear_Click(sender As Object, e As EventArgs) Handles tsBt_Clear.Click
        Me.Item_Clear.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' exit
    Private Sub tsBt_Exit_Click(sender As Object, e As EventArgs) Handles tsBt_Exit.Click
        Me.Item_Exit.PerformClick()
    End Sub

    ' ---------------------------------------------------------------------
    ' keyup
    Private Sub txtData_KeyUp(sender As Object, e As KeyEventArgs) Handles txtData.KeyUp
        ' Enter sends through the toolbar button and so through Item_Send_Click.
        If e.KeyCode = Keys.Enter Then Me.tsBt_Send.PerformClick()
    End Sub


    ' ---------------------------------------------------------------------
    ' topmost 
    Private Sub Item_TopMost_Click(sender As Object, e As EventArgs) Handles Item_TopMost.Click
        ' Toggles the check mark and the window's always-on-top state together. Dialogs copy
        ' TopMost when opened.
        If Me.Item_TopMost.Checked Then
            Me.Item_TopMost.Checked = False
            Me.TopMost = False
        Else
            Me.Item_TopMost.Checked = True
            Me.TopMost = True
        End If
    End Sub

End Class
