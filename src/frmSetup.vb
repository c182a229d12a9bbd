' A settings dialog that copies the shared working state (the n* modes, the b* flags, nInterval,
' nProtocolLength) and frmMain.comPort into its controls, lets the user edit them, and writes them
' back. On load it fills the port list and then calls LoadProperties. The radio-button and
' char-option handlers write the shared variables at once and keep the dependent checkboxes
' enabled or cleared. btOK_Click checks the text fields, reconfigures the serial port and
' frmMain's timers, copies the remaining checkboxes into the shared flags and persists everything
' through SaveSettings. Cancel skips all of that, but changes already made by the handlers stay in
' the shared variables.
Imports System.IO.Ports

Public Class frmSetup

    ' Load and show properties on the window
    Private Sub LoadProperties()
        ' When mode is Char, select radiobutton char, else select hex
        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            ' Setting Checked fires the group's CheckedChanged handler whenever it changes the
            ' button's state, so loading also runs the enable and clear rules below.
            rb_DisplayChar.Checked = True
        Else
            rb_DisplayHex.Checked = True
        End If

        '  Select End Mark
        Select Case nEndMark
            ' Any end mark other than the two listed is shown as None, and any check mode not
            ' listed below is shown as None too.
            Case CommonParity.EndMark.Add_CR
                rb_EndCR.Checked = True
            Case CommonParity.EndMark.Add_CRLF
                rb_EndCRLF.Checked = True
            Case Else
                rb_EndNone.Checked = True
        End Select

        ' Select Parity
        Select Case nCheckMode
            Case CommonParity.CheckMode.Chk_Xor
                rb_GroupXor.Checked = True
            Case CommonParity.CheckMode.Chk_Add
                rb_GroupAdd.Checked = True
            Case CommonParity.CheckMode.Chk_CRC
                rb_GroupCRC.Checked = True
            Case CommonParity.CheckMode.Chk_BCS
                rb_GroupCheckSum.Checked = True
            Case Else
                rb_GroupNone.Checked = True
        End Select

        ' Select work mode
        Select Case nWorkMode
            Case WorkMode.Master
                rb_WorkMaster.Checked = True
            Case WorkMode.Slave
                rb_WorkSlave.Checked = True
            Case Else
                rb_WorkNormal.Checked = True
        End Select

        With frmMain.comPort
            ' Select Flow Control
            Select Case .Handshake
                Case Handshake.None
                    rb_FlowNone.Checked = True
                Case Handshake.XOnXOff
                    rb_FlowXOnXOff.Checked = True
                Case Handshake.RequestToSend
                    rb_FlowRequestToSend.Checked = True
                Case Handshake.RequestToSendXOnXOff
                    rb_FlowAll.Checked = True
            End Select

            ' Select the port currently open port on port list. 
            For i As Integer = 0 To cmbPort.Items.Count - 1
                ' If the port's current name is not among the listed ports, no item gets selected.
                If (.PortName = cmbPort.Items.Item(i)) Then
                    cmbPort.SelectedIndex = i
                    Exit For
                End If
            Next
            cmbBaudRate.Text = .BaudRate
            cmbParity.Text = .Parity.ToString
            cmbDataBits.Text = .DataBits
            ' CInt gives the StopBits enum's number, so One shows as "1" and Two as "2".
            cmbStopBits.Text = CInt(.StopBits)
        End With

        chkSound.Checked = bSound
        chkRecordError.Checked = bRecordError
        chkRecordProtocols.Checked = bRecordProtocol
        chkDelSpace.Checked = bDelSpace
        chkCapitalize.Checked = bCapitalize

        ' The numeric shared values are turned into text by implicit conversion.
        txtInterval.Text = nInterval
        txtLength.Text = nProtocolLength
    End Sub

    ' Save the settings
    Private Sub SaveSettings()
        ' Save the Properties to Settings, for next time
        My.Settings.DisplayMode = nDisplayMode
        ' Every value is read from the shared variables or the port, so this must run after
        ' btOK_Click has applied the controls to them.
        My.Settings.WorkMode = nWorkMode
        My.Settings.CheckMode = nCheckMode
        My.Settings.EndMark = nEndMark
        My.Settings.ProtocolLength = nProtocolLength
        My.Settings.Interval = nInterval

        My.Settings.SoundMark = bSound
        My.Settings.RecordError = bRecordError
        My.Settings.RecordProtocol = bRecordProtocol

        With frmMain.comPort
            My.Settings.PortName = .PortName
            My.Settings.BaudRate = .BaudRate
            My.Settings.Parity = .Parity
            My.Settings.DataBits = .DataBits
            My.Settings.StopBits = .StopBits
            My.Settings.Handshake = .Handshake
        End With

        My.Settings.RecordError = bRecordError
        My.Settings.RecordProtocol = bRecordProtocol

        My.Settings.DelSpace = bDelSpace
        My.Settings.CapitalizeChars = bCapitalize
    End Sub

    ' Load more settings
    Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load Icon for the form. 
        Me.Icon = My.Resources.iMac_New_Manicho

        ' Position the form
        Me.Location = Main.GetPoint()

        ' Add COM Port Names to Serial Port Combo Box 
        PortsProcess.AddPortNameToComboBox(cmbPort)

        ' This runs after the port list is filled, because LoadProperties searches cmbPort.Items
        ' for the open port's name.
        LoadProperties()
    End Sub

    ' End Mark is changed.     
    Private Sub rb_End_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_EndNone.CheckedChanged, rb_EndCR.CheckedChanged, rb_EndCRLF.CheckedChanged
        ' Select end mark
        If rb_EndNone.Checked Then nEndMark = CommonParity.EndMark.Add_None
        ' Switching buttons fires this twice, once for the button being unchecked and once for the
        ' new one. Each call reads the current Checked states, so both calls leave the same value.
        If rb_EndCR.Checked Then nEndMark = CommonParity.EndMark.Add_CR
        If rb_EndCRLF.Checked Then nEndMark = CommonParity.EndMark.Add_CRLF

        ' Record Error is offered only in Master mode when a check mode or an end mark is active.
        ' For example, Master with Add_CR and Chk_None enables it, but Slave with Chk_Xor disables
        ' and unchecks it, so OK then stores bRecordError as False.
        If ((nCheckMode <> CommonParity.CheckMode.Chk_None) Or (nEndMark <> CommonParity.EndMark.Add_None)) And nWorkMode = WorkMode.Master Then
            chkRecordError.Enabled = True
        Else
            chkRecordError.Enabled = False
            chkRecordError.Checked = False
        End If
    End Sub

    ' Group parity is changed.             
    Private Sub rb_Group_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_GroupNone.CheckedChanged, rb_GroupXor.CheckedChanged, rb_GroupAdd.CheckedChanged, rb_GroupCRC.CheckedChanged, rb_GroupCheckSum.CheckedChanged
        If rb_GroupNone.Checked Then nCheckMode = CommonParity.CheckMode.Chk_None
        If rb_GroupXor.Checked Then nCheckMode = CommonParity.CheckMode.Chk_Xor
        If rb_GroupAdd.Checked Then nCheckMode = CommonParity.CheckMode.Chk_Add
        If rb_GroupCRC.Checked Then nCheckMode = CommonParity.CheckMode.Chk_CRC
        If rb_GroupCheckSum.Checked Then nCheckMode = CommonParity.CheckMode.Chk_BCS
        ' This is the same Record Error rule as in the end mark handler, re-run because the check
        ' mode it depends on has changed.
        If ((nCheckMode <> CommonParity.CheckMode.Chk_None) Or (nEndMark <> CommonParity.EndMark.Add_None)) And nWorkMode = WorkMode.Master Then
            chkRecordError.Enabled = True
        Else
            chkRecordError.Enabled = False
            chkRecordError.Checked = False
        End If
    End Sub

    ' Select work mode: normal, master, slave.
    Private Sub rb_Work_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_WorkNormal.CheckedChanged, rb_WorkMaster.CheckedChanged, rb_WorkSlave.CheckedChanged
        If rb_WorkNormal.Checked Then nWorkMode = WorkMode.Normal
        If rb_WorkMaster.Checked Then nWorkMode = WorkMode.Master
        If rb_WorkSlave.Checked Then nWorkMode = WorkMode.Slave

        ' With no data path the work mode is forced back to Normal. Checking rb_WorkNormal
        ' re-enters this handler, and this call also goes on with Normal.
        If (strDataPath = "") Then
            nWorkMode = WorkMode.Normal
            rb_WorkNormal.Checked = True
        End If

        If nWorkMode = WorkMode.Normal Then
            chkRecordProtocols.Enabled = False
        Else
            chkRecordProtocols.Enabled = True
        End If

        If ((nCheckMode <> CommonParity.CheckMode.Chk_None) Or (nEndMark <> CommonParity.EndMark.Add_None)) And nWorkMode = WorkMode.Master Then
            chkRecordError.Enabled = True
        Else
            chkRecordError.Enabled = False
            chkRecordError.Checked = False
        End If

        ' Normal mode also clears Record Protocols. Only Master mode lets the user edit the
        ' interval that btOK_Click applies to timer_Master.
        Select Case nWorkMode
            Case WorkMode.Normal
                chkRecordProtocols.Enabled = False
                chkRecordProtocols.Checked = False
                txtInterval.Enabled = False
            Case WorkMode.Master
                chkRecordProtocols.Enabled = True
                txtInterval.Enabled = True
            Case WorkMode.Slave
                chkRecordProtocols.Enabled = True
                txtInterval.Enabled = False
        End Select

        ' Leaving Master mode stops frmMain's master timer at once, before OK or Cancel. Nothing
        ' here starts it again.
        If nWorkMode <> WorkMode.Master Then
            frmMain.timer_Master.Enabled = False
        End If
    End Sub

#Region "Operating Buttons"
    ' Cancel: close this. 
    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ' The port is left untouched and nothing is saved, but mode variables already changed by
        ' the handlers keep their new values.
        Me.Close()
    End Sub

    ' OK,  then save...
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' A baud rate that is not a whole number above zero is refused, and the dialog stays open.
        Dim nBaudRate As Integer = StringMatch.ParseInteger(cmbBaudRate.Text)
        If nBaudRate < 1 Then
            MessageBox.Show("Illegal baud rate!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Get protocol length, apply to receive buffer. 
        nProtocolLength = StringMatch.ParseInteger(txtLength.Text)
        ' A protocol length below 1 falls back to 5 before it is used to work out the port timer
        ' delay.
        If nProtocolLength < 1 Then
            nProtocolLength = 5
        End If

        With frmMain
            ' Get Com port, then apply to the related working variables. 
            Dim bStatus As Boolean = .timer_Port.Enabled
            ' The timer is stopped while its interval changes and then put back in its earlier
            ' state, so a stopped timer stays stopped.
            .timer_Port.Enabled = False
            ' Change interval of timer_Port, according to baud rate. 
            .timer_Port.Interval = PortsProcess.GetPortDelayMS(nProtocolLength, nBaudRate)
            .timer_Port.Enabled = bStatus

            With .comPort
                ' The earlier open state is remembered so the port can be closed for reconfiguring
                ' and reopened in Finally. SerialPort refuses a PortName change while the port is
                ' open.
                Dim bOpen As Boolean = .IsOpen

                If bOpen Then
                    PortsProcess.ClosePort(frmMain.comPort)
                End If

                Try
                    .PortName = cmbPort.Text
                    .BaudRate = nBaudRate

                    ' Check parity. 
                    Select Case cmbParity.Text
                        ' Parity is matched by its enum name, the same text LoadProperties writes
                        ' with ToString. Any other text becomes None.
                        Case "Odd"
                            .Parity = Parity.Odd
                        Case "Even"
                            .Parity = Parity.Even
                        Case "Mark"
                            .Parity = Parity.Mark
                        Case "Space"
                            .Parity = Parity.Space
                        Case Else
                            .Parity = Parity.None
                    End Select

                    'Select Flow Control
                    If rb_FlowNone.Checked Then
                        ' Only one button in the group can be checked. If none is checked,
                        ' Handshake keeps its previous value.
                        .Handshake = Handshake.None
                    End If
                    If rb_FlowXOnXOff.Checked Then
                        .Handshake = Handshake.XOnXOff
                    End If
                    If rb_FlowRequestToSend.Checked Then
                        .Handshake = Handshake.RequestToSend
                    End If
                    If rb_FlowAll.Checked Then
                        .Handshake = Handshake.RequestToSendXOnXOff
                    End If

                    ' Integer.Parse throws on text that is not a number, and the Catch below
                    ' reports it.
                    .DataBits = Integer.Parse(cmbDataBits.Text)
                    If cmbStopBits.Text = "1.5" Then
                        .StopBits = StopBits.OnePointFive
                    Else
                        ' The integer becomes a StopBits value, so "1" gives One and "2" gives
                        ' Two. "0" gives None, which SerialPort rejects with an exception that the
                        ' Catch below handles.
                        .StopBits = Integer.Parse(cmbStopBits.Text)
                    End If
                Catch exp As Exception
                    ' A value the port refuses is shown, and the dialog stays open.
                    MessageBox.Show(exp.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Exit Sub inside Try still runs Finally. The properties set before the
                    ' failure stay applied, while the flags and the settings file are left
                    ' unchanged.
                    Exit Sub
                Finally
                    ' The port is opened again if it was open, whether or not the values took.
                    If bOpen Then
                        PortsProcess.OpenPort(frmMain.comPort, 50)
                    End If
                End Try
            End With

            ' Get interval, apply to the related working variables. 
            nInterval = StringMatch.ParseInteger(txtInterval.Text)
            ' An interval outside 1000 to 6000 is reset to 2000. For example, 500 becomes 2000 and
            ' 3000 is kept. It is applied to timer_Master in every work mode.
            If (nInterval < 1000) OrElse (nInterval > 6000) Then
                nInterval = 2000
            End If
            .timer_Master.Interval = nInterval

            ' The status label is refreshed after the port has been reopened, so it shows the new
            ' configuration.
            .ToolStripStatusLabel1.Text = PortsProcess.GetComStatus(frmMain.comPort)

        End With

        ' bDelSpace and bCapitalize were already set by their own handlers, so only these three
        ' flags are copied on OK.
        bSound = chkSound.Checked
        bRecordError = chkRecordError.Checked
        bRecordProtocol = chkRecordProtocols.Checked

        ' Save (new) settings. 
        SaveSettings()

        Me.Close()
    End Sub

#End Region


    ' Change display mode, hex or ascii
    Private Sub rb_Display_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_DisplayChar.CheckedChanged, rb_DisplayHex.CheckedChanged
        If rb_DisplayChar.Checked Then
            nDisplayMode = CommonParity.DisplayMode.CharMode
            chkDelSpace.Enabled = True
            chkCapitalize.Enabled = True

            ' Char mode keeps only check modes up to Chk_Add. Higher ones revert to None, and
            ' checking rb_GroupNone re-runs the Record Error rule.
            If nCheckMode > CommonParity.CheckMode.Chk_Add Then
                nCheckMode = CommonParity.CheckMode.Chk_None
                rb_GroupNone.Checked = True
            End If
        Else
            ' Hex mode disables the char options but keeps their checked values and the shared
            ' flags.
            nDisplayMode = CommonParity.DisplayMode.HexMode
            chkDelSpace.Enabled = False
            chkCapitalize.Enabled = False
        End If

        ' The main form is told about the change on each event, which means twice for one switch
        ' of the radio buttons.
        frmMain.ProcessDisplayMode()
    End Sub

#Region "Char operation in char mode"
    Private Sub chkDelSpace_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDelSpace.CheckedChanged
        ' The flag is written at once, so Cancel does not undo it.
        bDelSpace = chkDelSpace.Checked
    End Sub

    Private Sub chkCapitalize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCapitalize.CheckedChanged
        bCapitalize = chkCapitalize.Checked
    End Sub

#End Region

End Class
