<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProtocols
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
    '可以使用 Windows 窗体设计器修改它。请不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btTest = New System.Windows.Forms.Button()
        Me.btDeleteSpace = New System.Windows.Forms.Button()
        Me.btFormat = New System.Windows.Forms.Button()
        Me.btInsertSpace = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbDec = New System.Windows.Forms.RadioButton()
        Me.rbHex = New System.Windows.Forms.RadioButton()
        Me.btDeleteAll = New System.Windows.Forms.Button()
        Me.btNormal = New System.Windows.Forms.Button()
        Me.btEnlarge = New System.Windows.Forms.Button()
        Me.txtProtocol = New System.Windows.Forms.TextBox()
        Me.lblMark = New System.Windows.Forms.Label()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(12, 36)
        Me.dgv.Name = "dgv"
        Me.dgv.RowTemplate.Height = 20
        Me.dgv.Size = New System.Drawing.Size(445, 120)
        Me.dgv.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btTest)
        Me.Panel1.Controls.Add(Me.btDeleteSpace)
        Me.Panel1.Controls.Add(Me.btFormat)
        Me.Panel1.Controls.Add(Me.btInsertSpace)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Location = New System.Drawing.Point(12, 189)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(443, 25)
        Me.Panel1.TabIndex = 1
        '
        'btTest
        '
        Me.btTest.Location = New System.Drawing.Point(203, 2)
        Me.btTest.Name = "btTest"
        Me.btTest.Size = New System.Drawing.Size(69, 21)
        Me.btTest.TabIndex = 11
        Me.btTest.Text = "Test"
        Me.btTest.UseVisualStyleBackColor = True
        '
        'btDeleteSpace
        '
        Me.btDeleteSpace.Location = New System.Drawing.Point(103, 2)
        Me.btDeleteSpace.Name = "btDeleteSpace"
        Me.btDeleteSpace.Size = New System.Drawing.Size(92, 21)
        Me.btDeleteSpace.TabIndex = 10
        Me.btDeleteSpace.Text = "Delete Space"
        Me.btDeleteSpace.UseVisualStyleBackColor = True
        '
        'btFormat
        '
        Me.btFormat.Location = New System.Drawing.Point(288, 2)
        Me.btFormat.Name = "btFormat"
        Me.btFormat.Size = New System.Drawing.Size(69, 21)
        Me.btFormat.TabIndex = 2
        Me.btFormat.Text = "Format"
        Me.btFormat.UseVisualStyleBackColor = True
        '
        'btInsertSpace
        '
        Me.btInsertSpace.Location = New System.Drawing.Point(3, 2)
        Me.btInsertSpace.Name = "btInsertSpace"
        Me.btInsertSpace.Size = New System.Drawing.Size(92, 21)
        Me.btInsertSpace.TabIndex = 9
        Me.btInsertSpace.Text = "Insert Space"
        Me.btInsertSpace.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(373, 2)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(69, 21)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbDec)
        Me.Panel2.Controls.Add(Me.rbHex)
        Me.Panel2.Controls.Add(Me.btDeleteAll)
        Me.Panel2.Controls.Add(Me.btNormal)
        Me.Panel2.Controls.Add(Me.btEnlarge)
        Me.Panel2.Location = New System.Drawing.Point(11, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(443, 25)
        Me.Panel2.TabIndex = 6
        '
        'rbDec
        '
        Me.rbDec.AutoSize = True
        Me.rbDec.Location = New System.Drawing.Point(374, 4)
        Me.rbDec.Name = "rbDec"
        Me.rbDec.Size = New System.Drawing.Size(47, 16)
        Me.rbDec.TabIndex = 6
        Me.rbDec.TabStop = True
        Me.rbDec.Text = "DEC*"
        Me.rbDec.UseVisualStyleBackColor = True
        '
        'rbHex
        '
        Me.rbHex.AutoSize = True
        Me.rbHex.Location = New System.Drawing.Point(325, 4)
        Me.rbHex.Name = "rbHex"
        Me.rbHex.Size = New System.Drawing.Size(47, 16)
        Me.rbHex.TabIndex = 6
        Me.rbHex.TabStop = True
        Me.rbHex.Text = "HEX*"
        Me.rbHex.UseVisualStyleBackColor = True
        '
        'btDeleteAll
        '
        Me.btDeleteAll.Location = New System.Drawing.Point(180, 2)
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
        'btEnlarge
        '
        Me.btEnlarge.Location = New System.Drawing.Point(3, 2)
        Me.btEnlarge.Name = "btEnlarge"
        Me.btEnlarge.Size = New System.Drawing.Size(78, 21)
        Me.btEnlarge.TabIndex = 0
        Me.btEnlarge.Text = "Enlarge"
        Me.btEnlarge.UseVisualStyleBackColor = True
        '
        'txtProtocol
        '
        Me.txtProtocol.Location = New System.Drawing.Point(66, 163)
        Me.txtProtocol.Name = "txtProtocol"
        Me.txtProtocol.Size = New System.Drawing.Size(389, 21)
        Me.txtProtocol.TabIndex = 8
        '
        'lblMark
        '
        Me.lblMark.AutoSize = True
        Me.lblMark.Location = New System.Drawing.Point(11, 168)
        Me.lblMark.Name = "lblMark"
        Me.lblMark.Size = New System.Drawing.Size(53, 12)
        Me.lblMark.TabIndex = 7
        Me.lblMark.Text = "Protocol"
        Me.lblMark.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmProtocols
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 221)
        Me.Controls.Add(Me.txtProtocol)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblMark)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmProtocols"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Protocols Management"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgv As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btOK As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btDeleteAll As Button
    Friend WithEvents btNormal As Button
    Friend WithEvents btEnlarge As Button
    Friend WithEvents btFormat As Button
    Friend WithEvents txtProtocol As TextBox
    Friend WithEvents lblMark As Label
    Friend WithEvents btInsertSpace As Button
    Friend WithEvents btDeleteSpace As Button
    Friend WithEvents btTest As Button
    Friend WithEvents rbDec As RadioButton
    Friend WithEvents rbHex As RadioButton
End Class
