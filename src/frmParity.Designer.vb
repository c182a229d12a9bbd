<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParity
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
        Me.txtHex = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb_Length = New System.Windows.Forms.RadioButton()
        Me.rb_CheckSum = New System.Windows.Forms.RadioButton()
        Me.rb_CRC = New System.Windows.Forms.RadioButton()
        Me.rb_Add = New System.Windows.Forms.RadioButton()
        Me.rb_Xor = New System.Windows.Forms.RadioButton()
        Me.btClearHex = New System.Windows.Forms.Button()
        Me.btCalculate = New System.Windows.Forms.Button()
        Me.btClose = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtString = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rb_Unicode_Little = New System.Windows.Forms.RadioButton()
        Me.rb_Unicode_Big = New System.Windows.Forms.RadioButton()
        Me.rb_ASCII = New System.Windows.Forms.RadioButton()
        Me.btTransform = New System.Windows.Forms.Button()
        Me.btClearString = New System.Windows.Forms.Button()
        Me.chkMain = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btSplit = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtHex
        '
        Me.txtHex.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtHex.Location = New System.Drawing.Point(52, 7)
        Me.txtHex.Name = "txtHex"
        Me.txtHex.Size = New System.Drawing.Size(299, 26)
        Me.txtHex.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Hex"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_Length)
        Me.GroupBox1.Controls.Add(Me.rb_CheckSum)
        Me.GroupBox1.Controls.Add(Me.rb_CRC)
        Me.GroupBox1.Controls.Add(Me.rb_Add)
        Me.GroupBox1.Controls.Add(Me.rb_Xor)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 54)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parity and Length"
        '
        'rb_Length
        '
        Me.rb_Length.AutoSize = True
        Me.rb_Length.Location = New System.Drawing.Point(280, 24)
        Me.rb_Length.Name = "rb_Length"
        Me.rb_Length.Size = New System.Drawing.Size(59, 16)
        Me.rb_Length.TabIndex = 4
        Me.rb_Length.Text = "Length"
        Me.rb_Length.UseVisualStyleBackColor = True
        '
        'rb_CheckSum
        '
        Me.rb_CheckSum.AutoSize = True
        Me.rb_CheckSum.Location = New System.Drawing.Point(159, 24)
        Me.rb_CheckSum.Name = "rb_CheckSum"
        Me.rb_CheckSum.Size = New System.Drawing.Size(113, 16)
        Me.rb_CheckSum.TabIndex = 3
        Me.rb_CheckSum.Text = "TCP/IP CheckSum"
        Me.rb_CheckSum.UseVisualStyleBackColor = True
        '
        'rb_CRC
        '
        Me.rb_CRC.AutoSize = True
        Me.rb_CRC.Location = New System.Drawing.Point(112, 24)
        Me.rb_CRC.Name = "rb_CRC"
        Me.rb_CRC.Size = New System.Drawing.Size(41, 16)
        Me.rb_CRC.TabIndex = 2
        Me.rb_CRC.Text = "CRC"
        Me.rb_CRC.UseVisualStyleBackColor = True
        '
        'rb_Add
        '
        Me.rb_Add.AutoSize = True
        Me.rb_Add.Location = New System.Drawing.Point(64, 24)
        Me.rb_Add.Name = "rb_Add"
        Me.rb_Add.Size = New System.Drawing.Size(41, 16)
        Me.rb_Add.TabIndex = 1
        Me.rb_Add.Text = "Add"
        Me.rb_Add.UseVisualStyleBackColor = True
        '
        'rb_Xor
        '
        Me.rb_Xor.AutoSize = True
        Me.rb_Xor.Checked = True
        Me.rb_Xor.Location = New System.Drawing.Point(18, 24)
        Me.rb_Xor.Name = "rb_Xor"
        Me.rb_Xor.Size = New System.Drawing.Size(41, 16)
        Me.rb_Xor.TabIndex = 0
        Me.rb_Xor.TabStop = True
        Me.rb_Xor.Text = "Xor"
        Me.rb_Xor.UseVisualStyleBackColor = True
        '
        'btClearHex
        '
        Me.btClearHex.Location = New System.Drawing.Point(364, 12)
        Me.btClearHex.Name = "btClearHex"
        Me.btClearHex.Size = New System.Drawing.Size(68, 21)
        Me.btClearHex.TabIndex = 5
        Me.btClearHex.Text = "Clear"
        Me.btClearHex.UseVisualStyleBackColor = True
        '
        'btCalculate
        '
        Me.btCalculate.Location = New System.Drawing.Point(438, 70)
        Me.btCalculate.Name = "btCalculate"
        Me.btCalculate.Size = New System.Drawing.Size(68, 21)
        Me.btCalculate.TabIndex = 2
        Me.btCalculate.Text = "Calculate"
        Me.btCalculate.UseVisualStyleBackColor = True
        '
        'btClose
        '
        Me.btClose.Location = New System.Drawing.Point(440, 173)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(68, 21)
        Me.btClose.TabIndex = 7
        Me.btClose.Text = "Close"
        Me.btClose.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtResult.Location = New System.Drawing.Point(376, 67)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(56, 26)
        Me.txtResult.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(378, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Result"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Char"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtString
        '
        Me.txtString.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtString.Location = New System.Drawing.Point(52, 168)
        Me.txtString.Name = "txtString"
        Me.txtString.Size = New System.Drawing.Size(299, 26)
        Me.txtString.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rb_Unicode_Little)
        Me.GroupBox2.Controls.Add(Me.rb_Unicode_Big)
        Me.GroupBox2.Controls.Add(Me.rb_ASCII)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 54)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transform between String and HexChars"
        '
        'rb_Unicode_Little
        '
        Me.rb_Unicode_Little.AutoSize = True
        Me.rb_Unicode_Little.Location = New System.Drawing.Point(280, 25)
        Me.rb_Unicode_Little.Name = "rb_Unicode_Little"
        Me.rb_Unicode_Little.Size = New System.Drawing.Size(113, 16)
        Me.rb_Unicode_Little.TabIndex = 2
        Me.rb_Unicode_Little.Text = "Unicode(Little)"
        Me.rb_Unicode_Little.UseVisualStyleBackColor = True
        '
        'rb_Unicode_Big
        '
        Me.rb_Unicode_Big.AutoSize = True
        Me.rb_Unicode_Big.Location = New System.Drawing.Point(129, 22)
        Me.rb_Unicode_Big.Name = "rb_Unicode_Big"
        Me.rb_Unicode_Big.Size = New System.Drawing.Size(95, 16)
        Me.rb_Unicode_Big.TabIndex = 1
        Me.rb_Unicode_Big.Text = "Unicode(Big)"
        Me.rb_Unicode_Big.UseVisualStyleBackColor = True
        '
        'rb_ASCII
        '
        Me.rb_ASCII.AutoSize = True
        Me.rb_ASCII.Checked = True
        Me.rb_ASCII.Location = New System.Drawing.Point(18, 22)
        Me.rb_ASCII.Name = "rb_ASCII"
        Me.rb_ASCII.Size = New System.Drawing.Size(53, 16)
        Me.rb_ASCII.TabIndex = 0
        Me.rb_ASCII.TabStop = True
        Me.rb_ASCII.Text = "ASCII"
        Me.rb_ASCII.UseVisualStyleBackColor = True
        '
        'btTransform
        '
        Me.btTransform.Location = New System.Drawing.Point(440, 136)
        Me.btTransform.Name = "btTransform"
        Me.btTransform.Size = New System.Drawing.Size(68, 21)
        Me.btTransform.TabIndex = 3
        Me.btTransform.Text = "Transform"
        Me.btTransform.UseVisualStyleBackColor = True
        '
        'btClearString
        '
        Me.btClearString.Location = New System.Drawing.Point(365, 173)
        Me.btClearString.Name = "btClearString"
        Me.btClearString.Size = New System.Drawing.Size(68, 21)
        Me.btClearString.TabIndex = 12
        Me.btClearString.Text = "Clear"
        Me.btClearString.UseVisualStyleBackColor = True
        '
        'chkMain
        '
        Me.chkMain.AutoSize = True
        Me.chkMain.Location = New System.Drawing.Point(440, 114)
        Me.chkMain.Name = "chkMain"
        Me.chkMain.Size = New System.Drawing.Size(72, 16)
        Me.chkMain.TabIndex = 14
        Me.chkMain.Text = "MainData"
        Me.chkMain.UseVisualStyleBackColor = True
        '
        'btSplit
        '
        Me.btSplit.Location = New System.Drawing.Point(440, 13)
        Me.btSplit.Name = "btSplit"
        Me.btSplit.Size = New System.Drawing.Size(68, 21)
        Me.btSplit.TabIndex = 15
        Me.btSplit.Text = "Split"
        Me.btSplit.UseVisualStyleBackColor = True
        '
        'frmParity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 203)
        Me.Controls.Add(Me.btSplit)
        Me.Controls.Add(Me.chkMain)
        Me.Controls.Add(Me.btClearString)
        Me.Controls.Add(Me.btTransform)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtResult)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.btCalculate)
        Me.Controls.Add(Me.btClearHex)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtString)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHex)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmParity"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Parity and Length"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtHex As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_CRC As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Add As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Xor As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Length As System.Windows.Forms.RadioButton
    Friend WithEvents rb_CheckSum As System.Windows.Forms.RadioButton
    Friend WithEvents btClearHex As System.Windows.Forms.Button
    Friend WithEvents btCalculate As System.Windows.Forms.Button
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtString As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btTransform As System.Windows.Forms.Button
    Friend WithEvents rb_Unicode_Little As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Unicode_Big As System.Windows.Forms.RadioButton
    Friend WithEvents rb_ASCII As System.Windows.Forms.RadioButton
    Friend WithEvents btClearString As System.Windows.Forms.Button
    Friend WithEvents chkMain As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btSplit As System.Windows.Forms.Button
End Class
