<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgv_Error = New System.Windows.Forms.DataGridView()
        Me.btOK = New System.Windows.Forms.Button()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btDeleteAll = New System.Windows.Forms.Button()
        Me.btClearReport = New System.Windows.Forms.Button()
        Me.dgv_Report = New System.Windows.Forms.DataGridView()
        CType(Me.dgv_Error, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgv_Report, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv_Error
        '
        Me.dgv_Error.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Error.Location = New System.Drawing.Point(12, 10)
        Me.dgv_Error.Name = "dgv_Error"
        Me.dgv_Error.RowTemplate.Height = 20
        Me.dgv_Error.Size = New System.Drawing.Size(388, 120)
        Me.dgv_Error.TabIndex = 0
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(311, 2)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(78, 21)
        Me.btOK.TabIndex = 0
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btOK)
        Me.Panel2.Controls.Add(Me.btDeleteAll)
        Me.Panel2.Controls.Add(Me.btClearReport)
        Me.Panel2.Location = New System.Drawing.Point(9, 182)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(390, 25)
        Me.Panel2.TabIndex = 6
        '
        'btDeleteAll
        '
        Me.btDeleteAll.Location = New System.Drawing.Point(4, 2)
        Me.btDeleteAll.Name = "btDeleteAll"
        Me.btDeleteAll.Size = New System.Drawing.Size(91, 21)
        Me.btDeleteAll.TabIndex = 5
        Me.btDeleteAll.Text = "Delete All"
        Me.btDeleteAll.UseVisualStyleBackColor = True
        '
        'btClearReport
        '
        Me.btClearReport.Location = New System.Drawing.Point(150, 2)
        Me.btClearReport.Name = "btClearReport"
        Me.btClearReport.Size = New System.Drawing.Size(91, 21)
        Me.btClearReport.TabIndex = 1
        Me.btClearReport.Text = "Clear Report"
        Me.btClearReport.UseVisualStyleBackColor = True
        '
        'dgv_Report
        '
        Me.dgv_Report.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Report.Location = New System.Drawing.Point(12, 136)
        Me.dgv_Report.Name = "dgv_Report"
        Me.dgv_Report.RowTemplate.Height = 20
        Me.dgv_Report.Size = New System.Drawing.Size(388, 40)
        Me.dgv_Report.TabIndex = 7
        Me.dgv_Report.TabStop = False
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 216)
        Me.Controls.Add(Me.dgv_Report)
        Me.Controls.Add(Me.dgv_Error)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Error Records"
        CType(Me.dgv_Error, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgv_Report, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgv_Error As DataGridView
    Friend WithEvents btOK As Button
    Friend WithEvents ofd As OpenFileDialog
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btDeleteAll As Button
    Friend WithEvents btClearReport As Button
    Friend WithEvents dgv_Report As DataGridView
End Class
