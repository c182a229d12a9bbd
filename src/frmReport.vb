''' <summary>
''' Shows two grids read from an Access database: the RecordError table and a one-row TestReport
''' summary. On load it binds and styles the error grid first. It then rebuilds the summary row from
''' the counters nRecordTotal, nRecordRight and nRecordError, saves it and reloads it. Each grid
''' keeps its ADO_NET_ACCESS object in a field, so the delete and clear buttons edit that object's
''' table and write it back before refreshing. Styling has to follow a refresh, because it finds
''' columns by name and position and they exist only once the grid is bound.
''' </summary>
Public Class frmReport
#Region "Error"
    Private strQuery_Error As String = "SELECT * FROM RecordError ORDER BY [ID]"
    Private myData_Error As ADO_NET_ACCESS
    Private bs_Error As New BindingSource

    Private Sub RefreshData_Error()
        ' A new ADO_NET_ACCESS is built on each refresh and replaces the one the buttons write
        ' through. If nTables is 0 the read is taken as failed, and End then stops the whole
        ' application, not just this form.
        myData_Error = New ADO_NET_ACCESS(strDataPath, strQuery_Error, AccessVersion.Version_2010)
        If myData_Error.nTables = 0 Then
            MessageBox.Show(myData_Error.ErrorAdapter, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        bs_Error.DataSource = myData_Error.dt
        dgv_Error.DataSource = bs_Error
    End Sub

    ''' <summary>
    ''' Both grids use this. Turning off AllowUserToAddRows removes the blank new-row line, so the
    ''' last row shown is real data.
    ''' </summary>
    Private Sub Debug_Disable(ByRef dgv As DataGridView)
        With dgv
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToAddRows = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        End With
    End Sub

    Private Sub Format_DGV_Error()
        dgv_Error.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv_Error.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        With dgv_Error
            .Columns("TickCount1").HeaderText = "TickCount"
            .Columns("Time1").HeaderText = "Time"
            .Columns("Data1").HeaderText = "Data"
        End With
    End Sub

    Private Sub SetParameters_DGV_Error()
        dgv_Error.RowHeadersWidth = 30
        dgv_Error.ColumnHeadersHeight = 20
        ' Widths are set by column position, so they depend on the column order that SELECT *
        ' returns.
        dgv_Error.Columns(0).Width = 36
        dgv_Error.Columns(1).Width = 83
        dgv_Error.Columns(2).Width = 63
        dgv_Error.Columns(3).Width = 157
    End Sub

    Private Sub frmReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.iMac_New_Manicho
        Me.Location = GetPoint()

        RefreshData_Error()
        Debug_Disable(dgv_Error)
        Format_DGV_Error()
        SetParameters_DGV_Error()

        LoadTestReport()
    End Sub

    ''' <summary>
    ''' Runs on both show and hide. Clearing CurrentCell leaves the report grid with no highlighted
    ''' cell.
    ''' </summary>
    Private Sub frmReport_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        DisplayLastRow(dgv_Error)
        dgv_Report.CurrentCell = Nothing
    End Sub

    Private Sub btDeleteAll_Click(sender As Object, e As EventArgs) Handles btDeleteAll.Click
        If MessageBox.Show("Are you sure?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub

        ' DeleteAll changes the held table. WriteData returning -1 means the save failed, and in
        ' that case nothing is reloaded.
        myData_Error.DeleteAll()
        If myData_Error.WriteData() = -1 Then
            'error
            MessageBox.Show(myData_Error.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        RefreshData_Error()
    End Sub
#End Region
#Region "Report"
    Private strQuery_Report As String = "SELECT * FROM TestReport"
    Private myData_Report As ADO_NET_ACCESS
    Private dt_Report As DataTable
    Private bs_Report As New BindingSource
    Private Sub RefreshData_Report()
        myData_Report = New ADO_NET_ACCESS(strDataPath, strQuery_Report, AccessVersion.Version_2010)
        If myData_Report.nTables = 0 Then
            MessageBox.Show(myData_Report.ErrorAdapter, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        dt_Report = myData_Report.dt
        bs_Report.DataSource = dt_Report
        dgv_Report.DataSource = bs_Report
    End Sub

    Private Sub Format_DGV_Report()
        dgv_Report.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv_Report.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        With dgv_Report
            .Columns("nTotal").HeaderText = "Total"
            .Columns("nRight").HeaderText = "Right"
            .Columns("nWrong").HeaderText = "Wrong"
            .Columns("nNoResponse").HeaderText = "NoResponse"
        End With
    End Sub

    Private Sub SetParameters_DGV_Report()
        dgv_Report.RowHeadersWidth = 30
        dgv_Report.ColumnHeadersHeight = 20
        dgv_Report.Columns(0).Width = 80
        dgv_Report.Columns(1).Width = 65
        dgv_Report.Columns(2).Width = 60
        dgv_Report.Columns(3).Width = 78
        dgv_Report.Columns(4).Width = 72
    End Sub

    Private Sub LoadTestReport()
        RefreshData_Report()

        Debug_Disable(dgv_Report)
        Format_DGV_Report()

        ' The disabled grid only displays the summary and cannot be edited.
        dgv_Report.Enabled = False

        SetParameters_DGV_Report()

        ' With no recorded tests, the stored row and the title are left as they are. This also
        ' prevents a division by zero below.
        If nRecordTotal = 0 Then
            Exit Sub
        End If
        ' Only Rows(0) is written, so TestReport must already hold at least one row.
        dt_Report.Rows(0)("nTotal") = nRecordTotal
        dt_Report.Rows(0)("nRight") = nRecordRight
        dt_Report.Rows(0)("nWrong") = nRecordError
        ' Whatever is neither right nor wrong counts as no response. For example, total 10, right
        ' 7 and wrong 2 gives 1.
        dt_Report.Rows(0)("nNoResponse") = nRecordTotal - nRecordRight - nRecordError
        ' 7 / 10 gives 0.7, which P2 formats as a culture-dependent percent string with two
        ' decimals, for example 70.00%.
        Dim ratio As Decimal = nRecordRight / nRecordTotal
        dt_Report.Rows(0)("Ratio") = ratio.ToString("P2")

        If myData_Report.WriteData() = -1 Then
            'error
            MessageBox.Show(myData_Report.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Reloading replaces myData_Report and dt_Report with what was actually saved.
        RefreshData_Report()
        ' When strEndTime is empty, the current time is used as the end of the range in the title.
        If strEndTime = "" Then
            Me.Text = "Error Records (test from " & strStartTime & " to " & Now.ToString("H:mm:ss") & ")"
        Else
            Me.Text = "Error Records (test from " & strStartTime & " to " & strEndTime & ")"
        End If
    End Sub


    Private Sub btClearReport_Click(sender As Object, e As EventArgs) Handles btClearReport.Click
        If MessageBox.Show("Are you sure?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub

        dt_Report.Rows(0)("nTotal") = 0
        dt_Report.Rows(0)("nRight") = 0
        dt_Report.Rows(0)("nWrong") = 0
        dt_Report.Rows(0)("nNoResponse") = 0
        ' Ratio holds text, so it is reset to a bare "%" rather than a number.
        dt_Report.Rows(0)("Ratio") = "%"

        If myData_Report.WriteData() = -1 Then
            'error
            MessageBox.Show(myData_Report.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        RefreshData_Report()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
#End Region
End Class
