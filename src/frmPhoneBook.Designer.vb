<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPhoneBook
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
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbModem = New System.Windows.Forms.RadioButton()
        Me.rbMobile = New System.Windows.Forms.RadioButton()
        Me.txtExtensionLength = New System.Windows.Forms.TextBox()
        Me.btOK = New System.Windows.Forms.Button()
        Me.txtOutNum = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblNormal = New System.Windows.Forms.Label()
        Me.lblEnlarge = New System.Windows.Forms.Label()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btDeleteAll = New System.Windows.Forms.Button()
        Me.btNormal = New System.Windows.Forms.Button()
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btEnlarge = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(12, 36)
        Me.dgv.Name = "dgv"
        Me.dgv.RowTemplate.Height = 20
        Me.dgv.Size = New System.Drawing.Size(415, 120)
        Me.dgv.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.txtExtensionLength)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Controls.Add(Me.txtOutNum)
        Me.Panel1.Controls.Add(Me.txtPhone)
        Me.Panel1.Controls.Add(Me.lblNormal)
        Me.Panel1.Controls.Add(Me.lblEnlarge)
        Me.Panel1.Controls.Add(Me.lblPhone)
        Me.Panel1.Location = New System.Drawing.Point(12, 162)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(414, 57)
        Me.Panel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbModem)
        Me.GroupBox1.Controls.Add(Me.rbMobile)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(133, 46)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device"
        '
        'rbModem
        '
        Me.rbModem.AutoSize = True
        Me.rbModem.Location = New System.Drawing.Point(70, 20)
        Me.rbModem.Name = "rbModem"
        Me.rbModem.Size = New System.Drawing.Size(53, 16)
        Me.rbModem.TabIndex = 1
        Me.rbModem.TabStop = True
        Me.rbModem.Text = "Modem"
        Me.rbModem.UseVisualStyleBackColor = True
        '
        'rbMobile
        '
        Me.rbMobile.AutoSize = True
        Me.rbMobile.Location = New System.Drawing.Point(6, 20)
        Me.rbMobile.Name = "rbMobile"
        Me.rbMobile.Size = New System.Drawing.Size(59, 16)
        Me.rbMobile.TabIndex = 0
        Me.rbMobile.TabStop = True
        Me.rbMobile.Text = "Mobile"
        Me.rbMobile.UseVisualStyleBackColor = True
        '
        'txtExtensionLength
        '
        Me.txtExtensionLength.AllowDrop = True
        Me.txtExtensionLength.Location = New System.Drawing.Point(300, 4)
        Me.txtExtensionLength.MaxLength = 1
        Me.txtExtensionLength.Name = "txtExtensionLength"
        Me.txtExtensionLength.Size = New System.Drawing.Size(23, 21)
        Me.txtExtensionLength.TabIndex = 27
        Me.txtExtensionLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(347, 29)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(64, 21)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'txtOutNum
        '
        Me.txtOutNum.AllowDrop = True
        Me.txtOutNum.Location = New System.Drawing.Point(193, 3)
        Me.txtOutNum.MaxLength = 1
        Me.txtOutNum.Name = "txtOutNum"
        Me.txtOutNum.Size = New System.Drawing.Size(23, 21)
        Me.txtOutNum.TabIndex = 25
        Me.txtOutNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(203, 31)
        Me.txtPhone.MaxLength = 20
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(121, 21)
        Me.txtPhone.TabIndex = 29
        Me.txtPhone.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNormal
        '
        Me.lblNormal.AutoSize = True
        Me.lblNormal.Location = New System.Drawing.Point(222, 11)
        Me.lblNormal.Name = "lblNormal"
        Me.lblNormal.Size = New System.Drawing.Size(77, 12)
        Me.lblNormal.TabIndex = 28
        Me.lblNormal.Text = "Ext. length:"
        Me.lblNormal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEnlarge
        '
        Me.lblEnlarge.AutoSize = True
        Me.lblEnlarge.Location = New System.Drawing.Point(168, 11)
        Me.lblEnlarge.Name = "lblEnlarge"
        Me.lblEnlarge.Size = New System.Drawing.Size(29, 12)
        Me.lblEnlarge.TabIndex = 26
        Me.lblEnlarge.Text = "Out:"
        Me.lblEnlarge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Location = New System.Drawing.Point(166, 38)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(41, 12)
        Me.lblPhone.TabIndex = 30
        Me.lblPhone.Text = "Phone:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btDeleteAll)
        Me.Panel2.Controls.Add(Me.btNormal)
        Me.Panel2.Controls.Add(Me.txtIP)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btEnlarge)
        Me.Panel2.Location = New System.Drawing.Point(11, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(415, 25)
        Me.Panel2.TabIndex = 6
        '
        'btDeleteAll
        '
        Me.btDeleteAll.Location = New System.Drawing.Point(187, 2)
        Me.btDeleteAll.Name = "btDeleteAll"
        Me.btDeleteAll.Size = New System.Drawing.Size(78, 21)
        Me.btDeleteAll.TabIndex = 5
        Me.btDeleteAll.Text = "Delete All"
        Me.btDeleteAll.UseVisualStyleBackColor = True
        '
        'btNormal
        '
        Me.btNormal.Location = New System.Drawing.Point(87, 1)
        Me.btNormal.Name = "btNormal"
        Me.btNormal.Size = New System.Drawing.Size(78, 21)
        Me.btNormal.TabIndex = 1
        Me.btNormal.Text = "Normal"
        Me.btNormal.UseVisualStyleBackColor = True
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(327, 2)
        Me.txtIP.MaxLength = 10
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(70, 21)
        Me.txtIP.TabIndex = 29
        Me.txtIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(302, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "IP:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btEnlarge
        '
        Me.btEnlarge.Location = New System.Drawing.Point(3, 2)
        Me.btEnlarge.Name = "btEnlarge"
        Me.btEnlarge.Size = New System.Drawing.Size(78, 21)
        Me.btEnlarge.TabIndex = 0
        Me.btEnlarge.Text = "Enlarge"
        Me.btEnlarge.UseVisualStyleBackColor = True
        '
        'frmPhoneBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 222)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPhoneBook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Phone Book"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgv As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btOK As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btDeleteAll As Button
    Friend WithEvents btNormal As Button
    Friend WithEvents btEnlarge As Button
    Friend WithEvents txtExtensionLength As TextBox
    Friend WithEvents txtOutNum As TextBox
    Friend WithEvents txtPhone As TextBox
    Friend WithEvents lblPhone As Label
    Friend WithEvents lblNormal As Label
    Friend WithEvents lblEnlarge As Label
    Friend WithEvents txtIP As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbModem As RadioButton
    Friend WithEvents rbMobile As RadioButton
End Class
