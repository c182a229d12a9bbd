''' <summary>
''' Shows the phone book table in a grid, lets the user edit it, and turns a chosen number into a
''' modem dial string. RefreshData loads the table through ADO_NET_ACCESS and binds it to the grid
''' through the BindingSource. Edits raise ListChanged, which sets bDataChanged, and SaveChanges
''' writes them when a row is validated or the form closes. The outside-line prefix, extension
''' length and IP prefix come from My.Settings and are kept in fields by the text boxes' handlers.
''' getFormalPhone combines them when OK builds the dial string, and the values go back to
''' My.Settings on close.
''' </summary>
Public Class frmPhoneBook
    Dim strQuery As String = "SELECT * FROM PhoneBook ORDER BY [ID]"
    ''' <summary>
    ''' Set by bs_ListChanged and cleared only after a successful write, so a failed write leaves it
    ''' set for the next save.
    ''' </summary>
    Dim bDataChanged As Boolean = False
    Dim myData As ADO_NET_ACCESS
    Dim dt As DataTable
    Dim nRecords As Integer
    Private WithEvents bs As New BindingSource
    Dim nExtPhoneLength As Integer
    Dim strOutNum As String

    Private Sub RefreshData()
        ' Each call builds a new access object and rebinds the grid, so edits not yet written
        ' through the previous object are dropped.
        myData = New ADO_NET_ACCESS(strDataPath, strQuery, AccessVersion.Version_2010)

        If myData.nTables = 0 Then
            ' With no table loaded, the error is shown and End then stops the whole application,
            ' because the rest of the form depends on dt and myData.
            MessageBox.Show(myData.ErrorAdapter, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        dt = myData.dt
        nRecords = myData.nRecords

        bs.DataSource = dt
        dgv.DataSource = bs
    End Sub

    Private Sub SaveChanges()
        If (bDataChanged) Then
            If myData.WriteData() = -1 Then
                MessageBox.Show(myData.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            bDataChanged = False
        End If
    End Sub

    Private Sub Debug_Disable()
        With dgv
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        End With
    End Sub

    Private Sub Format_DGV() 'Column Header for columns.
        dgv.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' The query must return a column named Name1; otherwise the lookup yields Nothing and this
        ' line throws.
        dgv.Columns("Name1").HeaderText = "Name"
    End Sub

    Private Sub SetDGV_Parameters()
        dgv.RowHeadersWidth = 30
        dgv.ColumnHeadersHeight = 20

        ' Widths are set by position, so the table must have at least five columns in this order.
        dgv.Columns(0).Width = 31
        dgv.Columns(1).Width = 87
        dgv.Columns(2).Width = 48
        dgv.Columns(3).Width = 100
        dgv.Columns(4).Width = 100
    End Sub


    Private Sub frmPhoneBook_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.iMac_New_Manicho
        Me.Location = GetPoint()

        RefreshData()

        ToolTip1.SetToolTip(txtOutNum, "Dial outside, please plus this number if needed.")
        ToolTip1.SetToolTip(txtExtensionLength, "Length of the internal telephone number")
        ToolTip1.SetToolTip(txtIP, "IP number such as 17909, if needed.")
        strOutNum = My.Settings.OutNum
        txtOutNum.Text = strOutNum
        strIP_Phone = My.Settings.IP_Num
        txtIP.Text = strIP_Phone

        nExtPhoneLength = My.Settings.ExtensionLength
        txtExtensionLength.Text = nExtPhoneLength

        If My.Settings.DeviceSort = 0 Then
            rbMobile.Checked = True
        Else
            rbModem.Checked = True
        End If

        If nRecords > 0 Then
            ' Only column 3 is used here, without the area code, from the row with the lowest ID;
            ' a row with no number leaves the box empty.
            txtPhone.Text = dt.Rows(0).Item(3).ToString
        End If

        Debug_Disable()
        Format_DGV()
        SetDGV_Parameters()
        dgv.Select()
    End Sub

    Private Sub frmPhoneBook_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        DisplayFirstRow(dgv)
    End Sub


    Private Sub frmPhoneBook_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaveChanges()
        My.Settings.OutNum = strOutNum
        My.Settings.ExtensionLength = nExtPhoneLength
        My.Settings.IP_Num = txtIP.Text
    End Sub

    Private Sub bs_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles bs.ListChanged
        ' ListChanged also fires for resets and other changes that are not edits, so the flag is
        ' set only when the dataset holds pending changes.
        If myData.ds.HasChanges Then
            bDataChanged = True
        End If
    End Sub

    Private Sub dgv_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.RowValidated
        SaveChanges()
    End Sub

    Private Sub dgv_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.RowHeaderMouseClick
        Dim nRow As Integer = e.RowIndex
        If nRow < 0 Then Exit Sub
        txtPhone.Clear()

        ' A null area code in column 2 adds nothing; otherwise a dash follows it, so code 010 and
        ' number 5551234 give 010-5551234, which getFormalPhone accepts because dashes are
        ' allowed.
        If Not TypeOf dgv.Rows(nRow).Cells(2).Value Is DBNull Then
            txtPhone.Text = dgv.Rows(nRow).Cells(2).Value & "-"
        End If

        With txtPhone
            .Text &= dgv.Rows(nRow).Cells(3).Value
        End With

    End Sub

    Private Sub dgv_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles dgv.UserDeletingRow
        If MessageBox.Show("Are you sure?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
            e.Cancel = True
        End If

    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Dim strFinalPhone As String = getFormalPhone(txtPhone.Text)
        If rbMobile.Checked Then
            My.Settings.DeviceSort = 0
        Else
            My.Settings.DeviceSort = 1
        End If
        ' ERR clears the dial string and disables both dial controls on the main form.
        If strFinalPhone = "ERR" Then
            strDial = ""
            frmMain.Item_Dial.Enabled = False
            frmMain.tsBt_Dial.Enabled = False
            Close()
            Exit Sub
        End If

        ' ATDT is the Hayes tone-dial command; commas in the number are dial pauses, and the
        ' trailing semicolon returns the modem to command mode after dialing.
        strDial = "ATDT" & strFinalPhone & ";"
        frmMain.Item_Dial.Enabled = True
        frmMain.tsBt_Dial.Enabled = True
        Close()
    End Sub

    Private Sub btEnlarge_Click(sender As Object, e As EventArgs) Handles btEnlarge.Click
        myData.EnlargeID(0)
        ' Renumbering changes the rows, so bDataChanged is set and SaveChanges writes them; a
        ' failed write is reported and tried again on the next save.
        SaveChanges()
    End Sub

    Private Sub btNormal_Click(sender As Object, e As EventArgs) Handles btNormal.Click
        ' Reloading first discards unsaved grid edits, so NormalID works on what is stored in the
        ' database.
        RefreshData()
        myData.NormalID(0)
        SaveChanges()
    End Sub

    Private Sub btDeleteAll_Click(sender As Object, e As EventArgs) Handles btDeleteAll.Click
        If MessageBox.Show("Are you sure?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        myData.DeleteAll()
        ' The write is made directly, not through SaveChanges, so the deletion is stored whether
        ' or not bDataChanged is set; the grid reloads only after a successful write.
        If myData.WriteData() = -1 Then
            MessageBox.Show(myData.ErrorWrite, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        RefreshData()

    End Sub

    Private Sub lblEnlarge_Click(sender As Object, e As EventArgs) Handles lblEnlarge.Click
        ' Unlike btEnlarge, this handler does not save; any resulting change is written only by a
        ' later SaveChanges.
        myData.EnlargeID(0)
    End Sub

    Private Sub lblNormal_Click(sender As Object, e As EventArgs) Handles lblNormal.Click
        myData.NormalID(0)
    End Sub

    Private Sub txtOutNum_TextChanged(sender As Object, e As EventArgs) Handles txtOutNum.TextChanged
        strOutNum = txtOutNum.Text
        ' An empty or non-digit prefix becomes the marker "-", which fails the digit check in
        ' getFormalPhone, so no outside-line prefix is dialed; the handler settles after at most
        ' one re-entry, because setting the same text again does not raise TextChanged.
        If strOutNum.Length = 0 Then
            strOutNum = "-"
        End If
        If CheckLegalChars(strOutNum, "0-9", False) = False Then
            strOutNum = "-"
        End If
        txtOutNum.Text = strOutNum
    End Sub

    Private Sub txtExtensionLength_TextChanged(sender As Object, e As EventArgs) Handles txtExtensionLength.TextChanged
        nExtPhoneLength = ParseInteger(txtExtensionLength.Text)
        ' A parsed value of 0 rewrites the box as 0, and getFormalPhone then treats 0 as no
        ' extension length.
        If nExtPhoneLength = 0 Then
            txtExtensionLength.Text = "0"
        End If
    End Sub


    Public Function getFormalPhone(strPhone As String) As String
        ' An IP prefix that is not all digits is cleared from both the field and the box before
        ' the number is built.
        If CheckLegalChars(txtIP.Text, "0-9", False) Then
            strIP_Phone = txtIP.Text
        Else
            strIP_Phone = ""
            txtIP.Text = ""
        End If

        Dim nPhoneLength As Integer = strPhone.Length
        If nPhoneLength = 0 Then
            Return "ERR"
        End If
        If CheckLegalChars(strPhone, "0-9\-", False) = False Then
            Return "ERR"
        End If

        ' With no extension length, the outside prefix is dropped for this call and later ones,
        ' because "-" fails every digit check below; it is also saved as "-" on close.
        If nExtPhoneLength = 0 Then
            strOutNum = "-"
        End If

        '1. As a telephone
        If nPhoneLength = nExtPhoneLength Then
            Return strPhone
        End If

        '2. As a mobile/long distance phone
        If strPhone.Substring(0, 1) <> "0" Then
            If CheckLegalChars(strOutNum, "0-9", False) Then
                Return strOutNum & "," & strPhone
            Else
                Return strPhone
            End If
        End If

        '3. Add strOutNum
        If strPhone.Substring(0, 1) = "0" Then
            Dim strNewPhone As String = strPhone
            If strIP_Phone.Length > 0 Then
                strNewPhone = txtIP.Text & "," & strPhone
            End If

            If CheckLegalChars(strOutNum, "0-9", False) Then
                Return strOutNum & "," & strNewPhone
            Else
                Return strNewPhone
            End If
        End If

        ' Steps 2 and 3 cover both cases of the first character, so no input that passes the
        ' checks above reaches this return.
        Return "ERR"
    End Function
End Class
