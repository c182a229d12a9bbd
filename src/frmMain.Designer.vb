<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblHex = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.lblChar = New System.Windows.Forms.Label()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.timer_Port = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Menu_System = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Setup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_Protocols = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_PhoneBook = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_TopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_InsertSpace = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_DeleteSpace = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Operation = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_Send = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_Dial = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_CallerID = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Tools = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Parity = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_Topics = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Item_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsBt_Setup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBt_Open = New System.Windows.Forms.ToolStripButton()
        Me.tsBt_Close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBt_Send = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBt_Dial = New System.Windows.Forms.ToolStripButton()
        Me.tsBt_CallerID = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBt_Clear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsBt_Exit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.timer_Master = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHex
        '
        Me.lblHex.AutoSize = True
        Me.lblHex.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHex.Location = New System.Drawing.Point(20, 56)
        Me.lblHex.Name = "lblHex"
        Me.lblHex.Size = New System.Drawing.Size(32, 16)
        Me.lblHex.TabIndex = 0
        Me.lblHex.Text = "Hex"
        Me.lblHex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtData
        '
        Me.txtData.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtData.Location = New System.Drawing.Point(55, 51)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(339, 26)
        Me.txtData.TabIndex = 1
        '
        'lblChar
        '
        Me.lblChar.AutoSize = True
        Me.lblChar.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblChar.Location = New System.Drawing.Point(13, 56)
        Me.lblChar.Name = "lblChar"
        Me.lblChar.Size = New System.Drawing.Size(40, 16)
        Me.lblChar.TabIndex = 2
        Me.lblChar.Text = "Char"
        Me.lblChar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtResult
        '
        Me.txtResult.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtResult.ForeColor = System.Drawing.Color.Blue
        Me.txtResult.Location = New System.Drawing.Point(15, 83)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResult.Size = New System.Drawing.Size(379, 220)
        Me.txtResult.TabIndex = 4
        '
        'timer_Port
        '
        Me.timer_Port.Interval = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 309)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(407, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(392, 19)
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_System, Me.Menu_View, Me.Menu_Operation, Me.Menu_Tools, Me.Menu_Help})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(407, 25)
        Me.MenuStrip1.TabIndex = 16
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu_System
        '
        Me.Menu_System.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_Setup, Me.ToolStripSeparator1, Me.Item_Protocols, Me.Item_PhoneBook, Me.ToolStripSeparator2, Me.Item_Exit})
        Me.Menu_System.Name = "Menu_System"
        Me.Menu_System.Size = New System.Drawing.Size(61, 21)
        Me.Menu_System.Text = "System"
        '
        'Item_Setup
        '
        Me.Item_Setup.Name = "Item_Setup"
        Me.Item_Setup.Size = New System.Drawing.Size(143, 22)
        Me.Item_Setup.Text = "Setup"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(140, 6)
        '
        'Item_Protocols
        '
        Me.Item_Protocols.Name = "Item_Protocols"
        Me.Item_Protocols.Size = New System.Drawing.Size(143, 22)
        Me.Item_Protocols.Text = "Protocols"
        '
        'Item_PhoneBook
        '
        Me.Item_PhoneBook.Name = "Item_PhoneBook"
        Me.Item_PhoneBook.Size = New System.Drawing.Size(143, 22)
        Me.Item_PhoneBook.Text = "PhoneBook"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(140, 6)
        '
        'Item_Exit
        '
        Me.Item_Exit.Name = "Item_Exit"
        Me.Item_Exit.Size = New System.Drawing.Size(143, 22)
        Me.Item_Exit.Text = "Exit"
        '
        'Menu_View
        '
        Me.Menu_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_TopMost, Me.Item_InsertSpace, Me.Item_DeleteSpace})
        Me.Menu_View.Name = "Menu_View"
        Me.Menu_View.Size = New System.Drawing.Size(47, 21)
        Me.Menu_View.Text = "View"
        '
        'Item_TopMost
        '
        Me.Item_TopMost.Name = "Item_TopMost"
        Me.Item_TopMost.Size = New System.Drawing.Size(152, 22)
        Me.Item_TopMost.Text = "TopMost"
        '
        'Item_InsertSpace
        '
        Me.Item_InsertSpace.Name = "Item_InsertSpace"
        Me.Item_InsertSpace.Size = New System.Drawing.Size(152, 22)
        Me.Item_InsertSpace.Text = "Insert Space"
        '
        'Item_DeleteSpace
        '
        Me.Item_DeleteSpace.Name = "Item_DeleteSpace"
        Me.Item_DeleteSpace.Size = New System.Drawing.Size(152, 22)
        Me.Item_DeleteSpace.Text = "Delete Space"
        '
        'Menu_Operation
        '
        Me.Menu_Operation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_Open, Me.Item_Close, Me.ToolStripSeparator3, Me.Item_Send, Me.ToolStripSeparator4, Me.Item_Dial, Me.Item_CallerID})
        Me.Menu_Operation.Name = "Menu_Operation"
        Me.Menu_Operation.Size = New System.Drawing.Size(79, 21)
        Me.Menu_Operation.Text = "Operation"
        '
        'Item_Open
        '
        Me.Item_Open.Name = "Item_Open"
        Me.Item_Open.Size = New System.Drawing.Size(109, 22)
        Me.Item_Open.Text = "Open"
        '
        'Item_Close
        '
        Me.Item_Close.Enabled = False
        Me.Item_Close.Name = "Item_Close"
        Me.Item_Close.Size = New System.Drawing.Size(109, 22)
        Me.Item_Close.Text = "Close"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(106, 6)
        '
        'Item_Send
        '
        Me.Item_Send.Enabled = False
        Me.Item_Send.Name = "Item_Send"
        Me.Item_Send.Size = New System.Drawing.Size(109, 22)
        Me.Item_Send.Text = "Send"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(106, 6)
        '
        'Item_Dial
        '
        Me.Item_Dial.Enabled = False
        Me.Item_Dial.Name = "Item_Dial"
        Me.Item_Dial.Size = New System.Drawing.Size(109, 22)
        Me.Item_Dial.Text = "Dial"
        '
        'Item_CallerID
        '
        Me.Item_CallerID.Enabled = False
        Me.Item_CallerID.Name = "Item_CallerID"
        Me.Item_CallerID.Size = New System.Drawing.Size(109, 22)
        Me.Item_CallerID.Text = "Caller"
        '
        'Menu_Tools
        '
        Me.Menu_Tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_Parity, Me.ToolStripSeparator5, Me.Item_Report, Me.ToolStripSeparator6, Me.Item_Clear})
        Me.Menu_Tools.Name = "Menu_Tools"
        Me.Menu_Tools.Size = New System.Drawing.Size(52, 21)
        Me.Menu_Tools.Text = "Tools"
        '
        'Item_Parity
        '
        Me.Item_Parity.Name = "Item_Parity"
        Me.Item_Parity.Size = New System.Drawing.Size(116, 22)
        Me.Item_Parity.Text = "Parity"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(113, 6)
        '
        'Item_Report
        '
        Me.Item_Report.Name = "Item_Report"
        Me.Item_Report.Size = New System.Drawing.Size(116, 22)
        Me.Item_Report.Text = "Report"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(113, 6)
        '
        'Item_Clear
        '
        Me.Item_Clear.Name = "Item_Clear"
        Me.Item_Clear.Size = New System.Drawing.Size(116, 22)
        Me.Item_Clear.Text = "Clear"
        '
        'Menu_Help
        '
        Me.Menu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_Topics, Me.ToolStripSeparator7, Me.Item_About})
        Me.Menu_Help.Name = "Menu_Help"
        Me.Menu_Help.Size = New System.Drawing.Size(47, 21)
        Me.Menu_Help.Text = "Help"
        '
        'Item_Topics
        '
        Me.Item_Topics.Name = "Item_Topics"
        Me.Item_Topics.Size = New System.Drawing.Size(114, 22)
        Me.Item_Topics.Text = "Topics"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(111, 6)
        '
        'Item_About
        '
        Me.Item_About.Name = "Item_About"
        Me.Item_About.Size = New System.Drawing.Size(114, 22)
        Me.Item_About.Text = "About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBt_Setup, Me.ToolStripSeparator8, Me.tsBt_Open, Me.tsBt_Close, Me.ToolStripSeparator10, Me.tsBt_Send, Me.ToolStripSeparator9, Me.tsBt_Dial, Me.tsBt_CallerID, Me.ToolStripSeparator11, Me.tsBt_Clear, Me.ToolStripSeparator13, Me.tsBt_Exit, Me.ToolStripSeparator12})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(407, 25)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsBt_Setup
        '
        Me.tsBt_Setup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_Setup.Image = CType(resources.GetObject("tsBt_Setup.Image"), System.Drawing.Image)
        Me.tsBt_Setup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_Setup.Name = "tsBt_Setup"
        Me.tsBt_Setup.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_Setup.Text = "Setup"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'tsBt_Open
        '
        Me.tsBt_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_Open.Image = CType(resources.GetObject("tsBt_Open.Image"), System.Drawing.Image)
        Me.tsBt_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_Open.Name = "tsBt_Open"
        Me.tsBt_Open.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_Open.Text = "Open"
        '
        'tsBt_Close
        '
        Me.tsBt_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_Close.Enabled = False
        Me.tsBt_Close.Image = CType(resources.GetObject("tsBt_Close.Image"), System.Drawing.Image)
        Me.tsBt_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_Close.Name = "tsBt_Close"
        Me.tsBt_Close.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_Close.Text = "Close"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsBt_Send
        '
        Me.tsBt_Send.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_Send.Enabled = False
        Me.tsBt_Send.Image = CType(resources.GetObject("tsBt_Send.Image"), System.Drawing.Image)
        Me.tsBt_Send.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_Send.Name = "tsBt_Send"
        Me.tsBt_Send.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_Send.Text = "Send"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tsBt_Dial
        '
        Me.tsBt_Dial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_Dial.Enabled = False
        Me.tsBt_Dial.Image = CType(resources.GetObject("tsBt_Dial.Image"), System.Drawing.Image)
        Me.tsBt_Dial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_Dial.Name = "tsBt_Dial"
        Me.tsBt_Dial.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_Dial.Text = "Dial"
        '
        'tsBt_CallerID
        '
        Me.tsBt_CallerID.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_CallerID.Enabled = False
        Me.tsBt_CallerID.Image = CType(resources.GetObject("tsBt_CallerID.Image"), System.Drawing.Image)
        Me.tsBt_CallerID.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_CallerID.Name = "tsBt_CallerID"
        Me.tsBt_CallerID.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_CallerID.Text = "Caller"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'tsBt_Clear
        '
        Me.tsBt_Clear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_Clear.Image = CType(resources.GetObject("tsBt_Clear.Image"), System.Drawing.Image)
        Me.tsBt_Clear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_Clear.Name = "tsBt_Clear"
        Me.tsBt_Clear.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_Clear.Text = "Clear"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsBt_Exit
        '
        Me.tsBt_Exit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBt_Exit.Image = CType(resources.GetObject("tsBt_Exit.Image"), System.Drawing.Image)
        Me.tsBt_Exit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBt_Exit.Name = "tsBt_Exit"
        Me.tsBt_Exit.Size = New System.Drawing.Size(23, 22)
        Me.tsBt_Exit.Text = "Exit"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'timer_Master
        '
        Me.timer_Master.Interval = 2000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 333)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtResult)
        Me.Controls.Add(Me.lblChar)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.lblHex)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communication Test on Serial Port"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHex As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents lblChar As System.Windows.Forms.Label
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents timer_Port As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_System As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Operation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Tools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Setup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_Protocols As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_PhoneBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_InsertSpace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_DeleteSpace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_Send As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_Dial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_CallerID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Parity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_Report As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Topics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsBt_Setup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsBt_Send As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBt_Exit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBt_CallerID As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBt_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsBt_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsBt_Dial As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsBt_Clear As System.Windows.Forms.ToolStripButton
    Friend WithEvents timer_Master As System.Windows.Forms.Timer
    Friend WithEvents Item_TopMost As System.Windows.Forms.ToolStripMenuItem

End Class
