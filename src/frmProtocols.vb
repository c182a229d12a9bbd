''' <summary>
''' Lets the user edit a table of protocol strings read from the database at strDataPath and shown
''' in a grid through a BindingSource. On load, the display mode picks the Char or Hex table, and
''' RefreshData replaces myData, dt and the grid source with a fresh read before the grid is
''' formatted. Edits set bDataChanged through ListChanged, and SaveChanges writes them when a row is
''' validated, after renumbering and when the form closes. Clicking a row header copies that row's
''' Master or Slave cell into txtProtocol, where spaces can be inserted or removed and a test frame
''' built. SetButtonStatus keeps the buttons matched to that text and runs on every text change.
''' </summary>
Public Class frmProtocols

    Private bDataChanged As Boolean = False 'Check if the data in the database is modified
    Private debugEnable As Boolean = False 'Only for the algorithm design 
    Private nDisplayRows As Integer = 5

    Private strQuery As String
    ''' <summary>
    ''' Replaced on every RefreshData; dt and bs then point at the new object's table, so any change
    ''' not yet written is dropped.
    ''' </summary>
    Private myData As ADO_NET_ACCESS
    Private dt As DataTable
    ''' <summary>
    ''' Declared WithEvents so that bs_ListChanged can watch the bound list for edits.
    ''' </summary>
    Private WithEvents bs As New BindingSource

    Private Sub RefreshData()
        'Reread data from file to update dgv
        myData = New ADO_NET_ACCESS(strDataPath, strQuery, AccessVersion.Version_2010)

        ' No table means the read failed. End stops the whole application, not just this form.
        If myData.nTables = 0 Then
            MessageBox.Show(myData.ErrorAdapter, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        dt = myData.dt


        bs.DataSource = myData.dt
        dgv.DataSource = bs
    End Sub

    Private Sub SaveChanges()
        If bDataChanged Then
            ' A result of -1 means the write failed; bDataChanged then stays True, so the next
            ' save tries again.
            If myData.WriteData = -1 Then
                MessageBox.Show(myData.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                bDataChanged = False
            End If
        End If
    End Sub

    Private Sub Debug_Enable()
        With dgv
            .AllowUserToResizeRows = True
            .AllowUserToResizeColumns = True
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing

            debugEnable = True
        End With

    End Sub

    Private Sub Debug_Disable()
        With dgv
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        End With
    End Sub

    Private Sub Format_DGV()
        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
    End Sub

    Private Sub SetDGV_Parameters()
        ' Fixed widths apply only while debugEnable is False, and Debug_Disable never resets it.
        ' Columns(3) requires the query to return at least four columns.
        If debugEnable = False Then
            dgv.RowHeadersWidth = 30
            dgv.ColumnHeadersHeight = 20
            dgv.Columns(0).Width = 31
            dgv.Columns(1).Width = 146
            dgv.Columns(2).Width = 138
            dgv.Columns(3).Width = 81
        End If
    End Sub


    Private Sub frmProtocols_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Icon = My.Resources.iMac_New_Manicho
        Location = GetPoint()


        ' Setting Checked raises rb_CheckedChanged, which writes the same value back to
        ' bAsteriskHex.
        If bAsteriskHex = True Then
            rbHex.Checked = True

        Else
            rbDec.Checked = True

        End If

        If nDisplayMode = CommonParity.DisplayMode.CharMode Then
            strProtocolsName = "Protocols_Char"
            Me.Text = "Char Protocols Management"
        Else
            strProtocolsName = "Protocols_Hex"
            Me.Text = "Hex Protocols Management"
        End If
        ' The table name is joined into the query text, and ORDER BY [ID] keeps the grid in ID
        ' order.
        strQuery = "SELECT * FROM " & strProtocolsName & " ORDER BY [ID]"

        ' Formatting must follow RefreshData, because the grid's columns exist only once it is
        ' bound.
        RefreshData()

        Debug_Disable()
        Format_DGV()
        SetDGV_Parameters()

        SetButtonStatus()

    End Sub

    Private Sub frmProtocols_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        DisplayLastRow(dgv)
    End Sub

    Private Sub frmProtocols_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        SaveChanges()
    End Sub

    Private Sub bs_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles bs.ListChanged

        ' ListChanged also fires for position and reset changes, so the flag is set only when the
        ' dataset reports pending edits.
        If myData.ds.HasChanges Then bDataChanged = True

    End Sub

    Private Sub dgv_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.RowValidated
        ' Saving on each validated row writes edits back one row at a time instead of waiting for
        ' the form to close.
        SaveChanges()

    End Sub

    Private Sub dgv_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.RowHeaderMouseClick

        Select Case nWorkMode

            Case WorkMode.Normal

            Case WorkMode.Master
                ' Cells are looked up by column name. In Normal mode a click does nothing, and a
                ' null cell clears the text box.
                If Not IsDBNull(dgv.CurrentRow.Cells("Master").Value) Then
                    txtProtocol.Text = dgv.CurrentRow.Cells("Master").Value
                Else
                    txtProtocol.Clear()
                End If

            Case WorkMode.Slave
                If Not IsDBNull(dgv.CurrentRow.Cells("Slave").Value) Then
                    txtProtocol.Text = dgv.CurrentRow.Cells("Slave").Value
                Else
                    txtProtocol.Clear()
                End If
        End Select

    End Sub

    Private Sub dgv_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgv.UserDeletingRow
        ' OK lets the deletion go ahead, and ListChanged then marks the data as changed.
        If MessageBox.Show("Are you sure?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
            e.Cancel = True
        End If

    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        My.Settings.AsteriskHex = bAsteriskHex
        Me.Close()
    End Sub

    Private Sub btEnlarge_Click(sender As Object, e As EventArgs) Handles btEnlarge.Click

        myData.EnlargeID(0)

        ' Renumbering changes the rows, so bDataChanged is set and SaveChanges writes them; a
        ' failed write is reported and tried again on the next save.
        SaveChanges()

    End Sub

    Private Sub btNormal_Click(sender As Object, e As EventArgs) Handles btNormal.Click
        ' The reload drops any unwritten edits before NormalID renumbers from a fresh copy.
        RefreshData()
        myData.NormalID(0)
        SaveChanges()

    End Sub

    Private Sub btDeleteAll_Click(sender As Object, e As EventArgs) Handles btDeleteAll.Click
        If MessageBox.Show("Are you sure?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If

        ' The deletion is written at once rather than through SaveChanges, and the grid is
        ' reloaded only if that write succeeds.
        myData.DeleteAll()

        If myData.WriteData = -1 Then
            MessageBox.Show(myData.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        RefreshData()

    End Sub

    Private Sub btFormat_Click(sender As Object, e As EventArgs) Handles btFormat.Click
        Dim str As String
        Dim tempStr As String

        Dim legalChars As String = "0-9A-F\*"

        Dim role As String

        ' The rows are those in dt now, with rows added or deleted since the last RefreshData; a
        ' deleted row stays in dt until it is written. Columns 1 and 2 are taken to be Master and
        ' Slave.
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i).RowState = DataRowState.Deleted Then Continue For
            For j As Integer = 1 To 2 Step 1
                ' i - row index - from 0 to dt.Rows.Count - 1
                ' j - column index - Master = 1; Slave = 2

                If j = 1 Then
                    role = "Master"
                Else
                    role = "Slave"
                End If


                If IsDBNull(dt.Rows(i).Item(j)) Then
                    ' A null cell is left as it is, and the row's other cell is still formatted.
                    Continue For
                Else
                    str = dt.Rows(i).Item(j)


                    ' And binds tighter than OrElse, so Hex text is always upper-cased, while Char
                    ' text is upper-cased only when bCapitalize is set.
                    If nDisplayMode = CommonParity.DisplayMode.HexMode OrElse nDisplayMode = CommonParity.DisplayMode.CharMode And bCapitalize Then
                        tempStr = str.ToUpper
                    Else
                        tempStr = str
                    End If

                    If nDisplayMode = CommonParity.DisplayMode.HexMode Then
                        ' Hex text must also have an even length. For example, "A1B" has length 3
                        ' and is rejected as row i + 1. The return skips the write, so cells
                        ' already reformatted stay changed but unwritten in dt.
                        If Not StringMatch.CheckLegalChars(tempStr, legalChars, False) OrElse (tempStr.Length Mod 2 <> 0) Then
                            MessageBox.Show(role & " Protocol error (" & (i + 1).ToString & ") !", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return

                        End If
                    Else
                        If bDelSpace Then
                            ' In Char mode the spaces are removed only when bDelSpace is set.
                            tempStr = ByteProcess.TrimAllChar(tempStr, " ", "")
                        End If
                    End If

                    dt.Rows(i).Item(j) = tempStr

                End If
            Next
        Next

        ' The write happens even when no cell changed, and bDataChanged is not cleared here.
        If myData.WriteData = -1 Then
            MessageBox.Show(myData.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        Else
            MessageBox.Show("Format OK!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    Private Sub btInsertSpace_Click(sender As Object, e As EventArgs) Handles btInsertSpace.Click
        ' Spaces are inserted only when the text has at least four characters, for example "A1B2".
        If txtProtocol.Text.Length >= 4 Then

            txtProtocol.Text = ByteProcess.InsertSpaceToHexChars(txtProtocol.Text)

        End If
    End Sub

    Private Sub btDeleteSpace_Click(sender As Object, e As EventArgs) Handles btDeleteSpace.Click
        ' Spaces are removed only when the text has five or more characters, for example "A1 B2".
        If txtProtocol.Text.Length >= 5 Then

            txtProtocol.Text = ByteProcess.DeleteSpaceFromHexChars(txtProtocol.Text)

        End If
    End Sub

    Private Sub btTest_Click(sender As Object, e As EventArgs) Handles btTest.Click
        Dim strNetframe As String = ""

        If nDisplayMode = CommonParity.DisplayMode.HexMode Then
            ' The two branches differ only in the display mode passed, so the frame matches the
            ' table being edited.
            strNetframe = ParityProcess.GetEntirePackage(StringProtocols.RandomPackage(txtProtocol.Text, bAsteriskHex), nCheckMode, nEndMark, CommonParity.DisplayMode.HexMode)
        Else
            strNetframe = ParityProcess.GetEntirePackage(StringProtocols.RandomPackage(txtProtocol.Text, bAsteriskHex), nCheckMode, nEndMark, CommonParity.DisplayMode.CharMode)
        End If

        txtProtocol.Text = strNetframe
    End Sub

    Private Sub SetButtonStatus()
        Dim str As String = txtProtocol.Text

        Select Case nWorkMode
            Case WorkMode.Normal
                lblMark.Text = "Normal"
            Case WorkMode.Master
                lblMark.Text = "Master"
            Case WorkMode.Slave
                lblMark.Text = "Slave"

        End Select

        ' Empty text disables every text button. Char mode allows only Test. Hex text with a space
        ' allows only Delete Space, and Hex text without one allows Insert Space and Test.
        If str = "" Then
            btInsertSpace.Enabled = False
            btDeleteSpace.Enabled = False
            btTest.Enabled = False

        Else
            If nDisplayMode = CommonParity.DisplayMode.CharMode Then
                btInsertSpace.Enabled = False
                btDeleteSpace.Enabled = False
                btTest.Enabled = True
            Else
                If str.Contains(" ") Then
                    btInsertSpace.Enabled = False
                    btTest.Enabled = False
                    btDeleteSpace.Enabled = True
                Else
                    btInsertSpace.Enabled = True
                    btTest.Enabled = True
                    btDeleteSpace.Enabled = False
                End If

            End If
        End If
    End Sub

    Private Sub txtProtocol_TextChanged(sender As Object, e As EventArgs) Handles txtProtocol.TextChanged
        SetButtonStatus()
    End Sub

    Private Sub rb_CheckedChanged(sender As Object, e As EventArgs) Handles rbDec.CheckedChanged, rbHex.CheckedChanged
        ' Both radio buttons share this handler, and only rbHex is read, since exactly one of the
        ' two is checked.
        bAsteriskHex = rbHex.Checked
    End Sub

End Class
