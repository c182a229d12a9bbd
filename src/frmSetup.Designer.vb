<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbStopBits = New System.Windows.Forms.ComboBox()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.cmbDataBits = New System.Windows.Forms.ComboBox()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb_FlowAll = New System.Windows.Forms.RadioButton()
        Me.rb_FlowXOnXOff = New System.Windows.Forms.RadioButton()
        Me.rb_FlowRequestToSend = New System.Windows.Forms.RadioButton()
        Me.rb_FlowNone = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkRecordProtocols = New System.Windows.Forms.CheckBox()
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkRecordError = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rb_WorkSlave = New System.Windows.Forms.RadioButton()
        Me.rb_WorkMaster = New System.Windows.Forms.RadioButton()
        Me.rb_WorkNormal = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rb_GroupCheckSum = New System.Windows.Forms.RadioButton()
        Me.rb_GroupAdd = New System.Windows.Forms.RadioButton()
        Me.rb_GroupCRC = New System.Windows.Forms.RadioButton()
        Me.rb_GroupXor = New System.Windows.Forms.RadioButton()
        Me.rb_GroupNone = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rb_EndCRLF = New System.Windows.Forms.RadioButton()
        Me.rb_EndCR = New System.Windows.Forms.RadioButton()
        Me.rb_EndNone = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rb_DisplayHex = New System.Windows.Forms.RadioButton()
        Me.rb_DisplayChar = New System.Windows.Forms.RadioButton()
        Me.txtLength = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btOK = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.chkSound = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkCapitalize = New System.Windows.Forms.CheckBox()
        Me.chkDelSpace = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(361, 185)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cmbPort)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.cmbBaudRate)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(353, 159)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Port Setup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Port"
        '
        'cmbPort
        '
        Me.cmbPort.FormattingEnabled = True
        Me.cmbPort.Location = New System.Drawing.Point(266, 130)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(76, 20)
        Me.cmbPort.Sorted = True
        Me.cmbPort.TabIndex = 8
        Me.cmbPort.Text = "COM1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Maximum Speed"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbStopBits)
        Me.GroupBox2.Controls.Add(Me.cmbParity)
        Me.GroupBox2.Controls.Add(Me.cmbDataBits)
        Me.GroupBox2.Location = New System.Drawing.Point(184, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(159, 100)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Connection Preferences"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Stop Bits"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Parity"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Data Bits"
        '
        'cmbStopBits
        '
        Me.cmbStopBits.FormattingEnabled = True
        Me.cmbStopBits.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.cmbStopBits.Location = New System.Drawing.Point(73, 71)
        Me.cmbStopBits.Name = "cmbStopBits"
        Me.cmbStopBits.Size = New System.Drawing.Size(76, 20)
        Me.cmbStopBits.TabIndex = 2
        Me.cmbStopBits.Text = "1"
        '
        'cmbParity
        '
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"None", "Even", "Odd", "Mark", "Space"})
        Me.cmbParity.Location = New System.Drawing.Point(73, 45)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(76, 20)
        Me.cmbParity.TabIndex = 1
        Me.cmbParity.Text = "None"
        '
        'cmbDataBits
        '
        Me.cmbDataBits.FormattingEnabled = True
        Me.cmbDataBits.Items.AddRange(New Object() {"8", "7"})
        Me.cmbDataBits.Location = New System.Drawing.Point(72, 19)
        Me.cmbDataBits.Name = "cmbDataBits"
        Me.cmbDataBits.Size = New System.Drawing.Size(76, 20)
        Me.cmbDataBits.TabIndex = 0
        Me.cmbDataBits.Text = "8"
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"110", "300", "600", "1200", "2400", "4800", "9600", "14400", "19200", "28800", "38400", "56000", "57600", "115200", "128000", "256000"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(97, 130)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(76, 20)
        Me.cmbBaudRate.TabIndex = 6
        Me.cmbBaudRate.Text = "9600"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_FlowAll)
        Me.GroupBox1.Controls.Add(Me.rb_FlowXOnXOff)
        Me.GroupBox1.Controls.Add(Me.rb_FlowRequestToSend)
        Me.GroupBox1.Controls.Add(Me.rb_FlowNone)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(162, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Flow Control"
        '
        'rb_FlowAll
        '
        Me.rb_FlowAll.AutoSize = True
        Me.rb_FlowAll.Location = New System.Drawing.Point(12, 72)
        Me.rb_FlowAll.Name = "rb_FlowAll"
        Me.rb_FlowAll.Size = New System.Drawing.Size(143, 16)
        Me.rb_FlowAll.TabIndex = 3
        Me.rb_FlowAll.Text = "RequestToSendXOnXOff"
        Me.rb_FlowAll.UseVisualStyleBackColor = True
        '
        'rb_FlowXOnXOff
        '
        Me.rb_FlowXOnXOff.AutoSize = True
        Me.rb_FlowXOnXOff.Location = New System.Drawing.Point(12, 36)
        Me.rb_FlowXOnXOff.Name = "rb_FlowXOnXOff"
        Me.rb_FlowXOnXOff.Size = New System.Drawing.Size(65, 16)
        Me.rb_FlowXOnXOff.TabIndex = 2
        Me.rb_FlowXOnXOff.Text = "XOnXOff"
        Me.rb_FlowXOnXOff.UseVisualStyleBackColor = True
        '
        'rb_FlowRequestToSend
        '
        Me.rb_FlowRequestToSend.AutoSize = True
        Me.rb_FlowRequestToSend.Location = New System.Drawing.Point(12, 54)
        Me.rb_FlowRequestToSend.Name = "rb_FlowRequestToSend"
        Me.rb_FlowRequestToSend.Size = New System.Drawing.Size(101, 16)
        Me.rb_FlowRequestToSend.TabIndex = 1
        Me.rb_FlowRequestToSend.Text = "RequestToSend"
        Me.rb_FlowRequestToSend.UseVisualStyleBackColor = True
        '
        'rb_FlowNone
        '
        Me.rb_FlowNone.AutoSize = True
        Me.rb_FlowNone.Location = New System.Drawing.Point(12, 18)
        Me.rb_FlowNone.Name = "rb_FlowNone"
        Me.rb_FlowNone.Size = New System.Drawing.Size(47, 16)
        Me.rb_FlowNone.TabIndex = 0
        Me.rb_FlowNone.Text = "None"
        Me.rb_FlowNone.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.chkRecordProtocols)
        Me.TabPage2.Controls.Add(Me.txtInterval)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.chkRecordError)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(353, 159)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Protocols Setup"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(127, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Record"
        '
        'chkRecordProtocols
        '
        Me.chkRecordProtocols.AutoSize = True
        Me.chkRecordProtocols.Enabled = False
        Me.chkRecordProtocols.Location = New System.Drawing.Point(254, 130)
        Me.chkRecordProtocols.Name = "chkRecordProtocols"
        Me.chkRecordProtocols.Size = New System.Drawing.Size(78, 16)
        Me.chkRecordProtocols.TabIndex = 10
        Me.chkRecordProtocols.Text = "Protocols"
        Me.chkRecordProtocols.UseVisualStyleBackColor = True
        '
        'txtInterval
        '
        Me.txtInterval.Enabled = False
        Me.txtInterval.Location = New System.Drawing.Point(291, 97)
        Me.txtInterval.MaxLength = 4
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(48, 21)
        Me.txtInterval.TabIndex = 9
        Me.txtInterval.Text = "2000"
        Me.txtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtInterval, "1000-6000 ms")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(237, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Interval"
        '
        'chkRecordError
        '
        Me.chkRecordError.AutoSize = True
        Me.chkRecordError.Enabled = False
        Me.chkRecordError.Location = New System.Drawing.Point(185, 130)
        Me.chkRecordError.Name = "chkRecordError"
        Me.chkRecordError.Size = New System.Drawing.Size(54, 16)
        Me.chkRecordError.TabIndex = 5
        Me.chkRecordError.Text = "Error"
        Me.chkRecordError.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rb_WorkSlave)
        Me.GroupBox6.Controls.Add(Me.rb_WorkMaster)
        Me.GroupBox6.Controls.Add(Me.rb_WorkNormal)
        Me.GroupBox6.Location = New System.Drawing.Point(242, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(98, 79)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Work Mode"
        '
        'rb_WorkSlave
        '
        Me.rb_WorkSlave.AutoSize = True
        Me.rb_WorkSlave.Location = New System.Drawing.Point(12, 55)
        Me.rb_WorkSlave.Name = "rb_WorkSlave"
        Me.rb_WorkSlave.Size = New System.Drawing.Size(53, 16)
        Me.rb_WorkSlave.TabIndex = 3
        Me.rb_WorkSlave.Text = "Slave"
        Me.rb_WorkSlave.UseVisualStyleBackColor = True
        '
        'rb_WorkMaster
        '
        Me.rb_WorkMaster.AutoSize = True
        Me.rb_WorkMaster.Location = New System.Drawing.Point(12, 37)
        Me.rb_WorkMaster.Name = "rb_WorkMaster"
        Me.rb_WorkMaster.Size = New System.Drawing.Size(59, 16)
        Me.rb_WorkMaster.TabIndex = 1
        Me.rb_WorkMaster.Text = "Master"
        Me.rb_WorkMaster.UseVisualStyleBackColor = True
        '
        'rb_WorkNormal
        '
        Me.rb_WorkNormal.AutoSize = True
        Me.rb_WorkNormal.Location = New System.Drawing.Point(12, 19)
        Me.rb_WorkNormal.Name = "rb_WorkNormal"
        Me.rb_WorkNormal.Size = New System.Drawing.Size(59, 16)
        Me.rb_WorkNormal.TabIndex = 0
        Me.rb_WorkNormal.Text = "Normal"
        Me.rb_WorkNormal.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rb_GroupCheckSum)
        Me.GroupBox5.Controls.Add(Me.rb_GroupAdd)
        Me.GroupBox5.Controls.Add(Me.rb_GroupCRC)
        Me.GroupBox5.Controls.Add(Me.rb_GroupXor)
        Me.GroupBox5.Controls.Add(Me.rb_GroupNone)
        Me.GroupBox5.Location = New System.Drawing.Point(128, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(98, 117)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Group Parity"
        '
        'rb_GroupCheckSum
        '
        Me.rb_GroupCheckSum.AutoSize = True
        Me.rb_GroupCheckSum.Location = New System.Drawing.Point(12, 91)
        Me.rb_GroupCheckSum.Name = "rb_GroupCheckSum"
        Me.rb_GroupCheckSum.Size = New System.Drawing.Size(71, 16)
        Me.rb_GroupCheckSum.TabIndex = 4
        Me.rb_GroupCheckSum.Text = "CheckSum"
        Me.rb_GroupCheckSum.UseVisualStyleBackColor = True
        '
        'rb_GroupAdd
        '
        Me.rb_GroupAdd.AutoSize = True
        Me.rb_GroupAdd.Location = New System.Drawing.Point(12, 55)
        Me.rb_GroupAdd.Name = "rb_GroupAdd"
        Me.rb_GroupAdd.Size = New System.Drawing.Size(41, 16)
        Me.rb_GroupAdd.TabIndex = 3
        Me.rb_GroupAdd.Text = "Add"
        Me.rb_GroupAdd.UseVisualStyleBackColor = True
        '
        'rb_GroupCRC
        '
        Me.rb_GroupCRC.AutoSize = True
        Me.rb_GroupCRC.Location = New System.Drawing.Point(12, 73)
        Me.rb_GroupCRC.Name = "rb_GroupCRC"
        Me.rb_GroupCRC.Size = New System.Drawing.Size(41, 16)
        Me.rb_GroupCRC.TabIndex = 2
        Me.rb_GroupCRC.Text = "CRC"
        Me.rb_GroupCRC.UseVisualStyleBackColor = True
        '
        'rb_GroupXor
        '
        Me.rb_GroupXor.AutoSize = True
        Me.rb_GroupXor.Location = New System.Drawing.Point(12, 37)
        Me.rb_GroupXor.Name = "rb_GroupXor"
        Me.rb_GroupXor.Size = New System.Drawing.Size(41, 16)
        Me.rb_GroupXor.TabIndex = 1
        Me.rb_GroupXor.Text = "Xor"
        Me.rb_GroupXor.UseVisualStyleBackColor = True
        '
        'rb_GroupNone
        '
        Me.rb_GroupNone.AutoSize = True
        Me.rb_GroupNone.Location = New System.Drawing.Point(12, 19)
        Me.rb_GroupNone.Name = "rb_GroupNone"
        Me.rb_GroupNone.Size = New System.Drawing.Size(47, 16)
        Me.rb_GroupNone.TabIndex = 0
        Me.rb_GroupNone.Text = "None"
        Me.rb_GroupNone.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rb_EndCRLF)
        Me.GroupBox4.Controls.Add(Me.rb_EndCR)
        Me.GroupBox4.Controls.Add(Me.rb_EndNone)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 71)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(98, 79)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "End Mark"
        '
        'rb_EndCRLF
        '
        Me.rb_EndCRLF.AutoSize = True
        Me.rb_EndCRLF.Location = New System.Drawing.Point(12, 54)
        Me.rb_EndCRLF.Name = "rb_EndCRLF"
        Me.rb_EndCRLF.Size = New System.Drawing.Size(47, 16)
        Me.rb_EndCRLF.TabIndex = 3
        Me.rb_EndCRLF.Text = "CRLF"
        Me.rb_EndCRLF.UseVisualStyleBackColor = True
        '
        'rb_EndCR
        '
        Me.rb_EndCR.AutoSize = True
        Me.rb_EndCR.Location = New System.Drawing.Point(12, 36)
        Me.rb_EndCR.Name = "rb_EndCR"
        Me.rb_EndCR.Size = New System.Drawing.Size(35, 16)
        Me.rb_EndCR.TabIndex = 1
        Me.rb_EndCR.Text = "CR"
        Me.rb_EndCR.UseVisualStyleBackColor = True
        '
        'rb_EndNone
        '
        Me.rb_EndNone.AutoSize = True
        Me.rb_EndNone.Location = New System.Drawing.Point(12, 18)
        Me.rb_EndNone.Name = "rb_EndNone"
        Me.rb_EndNone.Size = New System.Drawing.Size(47, 16)
        Me.rb_EndNone.TabIndex = 0
        Me.rb_EndNone.Text = "None"
        Me.rb_EndNone.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rb_DisplayHex)
        Me.GroupBox3.Controls.Add(Me.rb_DisplayChar)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(98, 60)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Display Mode"
        '
        'rb_DisplayHex
        '
        Me.rb_DisplayHex.AutoSize = True
        Me.rb_DisplayHex.Location = New System.Drawing.Point(12, 36)
        Me.rb_DisplayHex.Name = "rb_DisplayHex"
        Me.rb_DisplayHex.Size = New System.Drawing.Size(41, 16)
        Me.rb_DisplayHex.TabIndex = 1
        Me.rb_DisplayHex.Text = "Hex"
        Me.rb_DisplayHex.UseVisualStyleBackColor = True
        '
        'rb_DisplayChar
        '
        Me.rb_DisplayChar.AutoSize = True
        Me.rb_DisplayChar.Location = New System.Drawing.Point(12, 17)
        Me.rb_DisplayChar.Name = "rb_DisplayChar"
        Me.rb_DisplayChar.Size = New System.Drawing.Size(47, 16)
        Me.rb_DisplayChar.TabIndex = 0
        Me.rb_DisplayChar.Text = "Char"
        Me.rb_DisplayChar.UseVisualStyleBackColor = True
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(58, 257)
        Me.txtLength.MaxLength = 3
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(48, 21)
        Me.txtLength.TabIndex = 8
        Me.txtLength.Text = "10"
        Me.txtLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 262)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Length"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(308, 257)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(64, 21)
        Me.btOK.TabIndex = 1
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Location = New System.Drawing.Point(219, 257)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(64, 21)
        Me.btCancel.TabIndex = 2
        Me.btCancel.Text = "Cancel"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'chkSound
        '
        Me.chkSound.AutoSize = True
        Me.chkSound.Location = New System.Drawing.Point(139, 262)
        Me.chkSound.Name = "chkSound"
        Me.chkSound.Size = New System.Drawing.Size(54, 16)
        Me.chkSound.TabIndex = 10
        Me.chkSound.Text = "Sound"
        Me.chkSound.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkCapitalize)
        Me.GroupBox7.Controls.Add(Me.chkDelSpace)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 201)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(356, 46)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "CharMode"
        '
        'chkCapitalize
        '
        Me.chkCapitalize.AutoSize = True
        Me.chkCapitalize.Location = New System.Drawing.Point(189, 19)
        Me.chkCapitalize.Name = "chkCapitalize"
        Me.chkCapitalize.Size = New System.Drawing.Size(144, 16)
        Me.chkCapitalize.TabIndex = 0
        Me.chkCapitalize.Text = "Capitalize Protocols"
        Me.chkCapitalize.UseVisualStyleBackColor = True
        '
        'chkDelSpace
        '
        Me.chkDelSpace.AutoSize = True
        Me.chkDelSpace.Location = New System.Drawing.Point(29, 19)
        Me.chkDelSpace.Name = "chkDelSpace"
        Me.chkDelSpace.Size = New System.Drawing.Size(96, 16)
        Me.chkDelSpace.TabIndex = 0
        Me.chkDelSpace.Text = "Delete Space"
        Me.chkDelSpace.UseVisualStyleBackColor = True
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 289)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.chkSound)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Setup"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_FlowXOnXOff As System.Windows.Forms.RadioButton
    Friend WithEvents rb_FlowRequestToSend As System.Windows.Forms.RadioButton
    Friend WithEvents rb_FlowNone As System.Windows.Forms.RadioButton
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents rb_FlowAll As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_DisplayHex As System.Windows.Forms.RadioButton
    Friend WithEvents rb_DisplayChar As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_GroupCheckSum As System.Windows.Forms.RadioButton
    Friend WithEvents rb_GroupAdd As System.Windows.Forms.RadioButton
    Friend WithEvents rb_GroupCRC As System.Windows.Forms.RadioButton
    Friend WithEvents rb_GroupXor As System.Windows.Forms.RadioButton
    Friend WithEvents rb_GroupNone As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_EndCRLF As System.Windows.Forms.RadioButton
    Friend WithEvents rb_EndCR As System.Windows.Forms.RadioButton
    Friend WithEvents rb_EndNone As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_WorkSlave As System.Windows.Forms.RadioButton
    Friend WithEvents rb_WorkMaster As System.Windows.Forms.RadioButton
    Friend WithEvents rb_WorkNormal As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkRecordError As System.Windows.Forms.CheckBox
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents chkSound As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecordProtocols As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCapitalize As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelSpace As System.Windows.Forms.CheckBox
End Class
