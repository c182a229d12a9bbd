' Windows form that works out a check value over hex text, or converts text between characters and
' hex. Radio button handlers store the chosen mode in two index fields, and the Calculate and
' Transform click handlers read those fields in Select Case blocks. Input comes from this form's
' boxes or, when chkMain is checked, from frmMain.txtData. The shared nDisplayMode decides how
' that main data is used.
Imports TestPort.ParityProcess
Imports TestPort.CommonParity

Public Class frmParity

    ''' <summary>
    ''' Holds 0 to 4, set by rb_Parity_CheckedChanged and read by btCalculate_Click; it starts at 0,
    ''' so case 0 runs until another button is picked.
    ''' </summary>
    Private nIndex_Parity As Integer = 0
    ''' <summary>
    ''' Holds 0 for ASCII, 1 for big-endian and 2 for little-endian; cases 1 and 2 pass True and
    ''' False to the Unicode conversions.
    ''' </summary>
    Private nIndex_Transform As Integer = 0

    Private Sub frmParity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.iMac_New_Manicho
        Me.Location = GetPoint()

        ToolTip1.SetToolTip(rb_CheckSum, "Double-byte only")
        ToolTip1.SetToolTip(btTransform, "MainData")

        ' The tooltip names MainData only in hex mode, because btCalculate_Click reads the main
        ' data only then.
        If nDisplayMode = DisplayMode.HexMode Then
            ToolTip1.SetToolTip(btCalculate, "MainData")
        Else
            ToolTip1.SetToolTip(btCalculate, "")
        End If

        txtHex.Select()

    End Sub

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click
        Me.Close()
    End Sub

    Private Sub btClearHex_Click(sender As Object, e As EventArgs) Handles btClearHex.Click
        txtHex.Clear()
        txtResult.Clear()
    End Sub

    Private Sub rb_Parity_CheckedChanged(sender As Object, e As EventArgs) Handles rb_Xor.CheckedChanged, rb_Add.CheckedChanged, rb_CRC.CheckedChanged, rb_CheckSum.CheckedChanged, rb_Length.CheckedChanged
        ' Each If overwrites the index, so the checked button wins even when the event comes from
        ' the button being unchecked.
        If rb_Xor.Checked Then nIndex_Parity = 0
        If rb_Add.Checked Then nIndex_Parity = 1
        If rb_CRC.Checked Then nIndex_Parity = 2
        If rb_CheckSum.Checked Then nIndex_Parity = 3
        If rb_Length.Checked Then nIndex_Parity = 4

        ' Only cases 2 and 3 get the endianness note on the result box.
        If nIndex_Parity = 0 Or nIndex_Parity = 1 Or nIndex_Parity = 4 Then
            ToolTip1.SetToolTip(txtResult, "")
        Else
            ToolTip1.SetToolTip(txtResult, "bigEndian=False")
        End If

    End Sub

    Private Sub btCalculate_Click(sender As Object, e As EventArgs) Handles btCalculate.Click
        Dim str As String

        ' In character mode chkMain is ignored here and txtHex is used instead.
        If chkMain.Checked AndAlso nDisplayMode = DisplayMode.HexMode Then
            str = frmMain.txtData.Text
        Else
            str = txtHex.Text
        End If

        ' Empty input leaves the previous result in place.
        If str.Length = 0 Then Exit Sub

        ' Every case passes HexMode whatever nDisplayMode is, so the input is always read as hex
        ' characters.
        Select Case nIndex_Parity
            Case 0
                txtResult.Text = xorStrValue(str, DisplayMode.HexMode)
            Case 1
                txtResult.Text = addStrValue(str, DisplayMode.HexMode)
            Case 2
                txtResult.Text = crcStrValue(str, DisplayMode.HexMode)
            Case 3
                txtResult.Text = addStrBCSValue(str, DisplayMode.HexMode)
            Case 4
                ' Byte count is half the count of hex characters, spaces left out, so "0A 1B"
                ' gives 2; an odd last character makes no byte, as in the checks.
                txtResult.Text = ByteProcess.DeleteSpaceFromHexChars(str).Length \ 2
        End Select

    End Sub

    Private Sub btTransform_Click(sender As Object, e As EventArgs) Handles btTransform.Click
        Dim strData As String

        ' With chkMain checked, the main display mode alone picks the direction and
        ' nIndex_Transform is not used; the other box is cleared.
        If chkMain.Checked Then

            strData = frmMain.txtData.Text

            If strData.Length = 0 Then Exit Sub

            If nDisplayMode = DisplayMode.CharMode Then

                '主界面的字符串方式，副界面HexChars/String
                txtHex.Text = ByteProcess.StringToHexChars(strData)
                txtString.Clear()

            Else

                '主界面的HexChars方式，副界面String/HexChars
                txtString.Text = ByteProcess.HexCharsToString(strData)
                txtHex.Clear()

            End If

            Exit Sub

        End If

        ' The direction is chosen by which box has text. If both boxes are empty or both are
        ' filled, nothing happens, so one box must be cleared first.
        If txtString.Text = "" And txtHex.Text = "" Then Exit Sub

        If txtString.Text.Length > 0 And txtHex.Text.Length > 0 Then Exit Sub

        If txtString.Text.Length > 0 Then

            Select Case nIndex_Transform

                Case 0
                    txtHex.Text = ByteProcess.StringToHexChars(txtString.Text)
                Case 1
                    txtHex.Text = ByteProcess.StringToUnicodeHexChars(txtString.Text, True)
                Case 2
                    txtHex.Text = ByteProcess.StringToUnicodeHexChars(txtString.Text, False)

            End Select

            Exit Sub

        End If

        'Hex -> String
        Dim strHex As String = ByteProcess.NormalizeHexChars(txtHex.Text)

        ' The hex text is normalized before decoding, so spacing typed by the user does not reach
        ' the decoders.
        Select Case nIndex_Transform

            Case 0
                txtString.Text = ByteProcess.HexCharsToString(strHex)
            Case 1
                txtString.Text = ByteProcess.UnicodeHexCharsToString(strHex, True)
            Case 2
                txtString.Text = ByteProcess.UnicodeHexCharsToString(strHex, False)

        End Select

    End Sub

    Private Sub rb_Transform_CheckedChanged(sender As Object, e As EventArgs) Handles rb_ASCII.CheckedChanged, rb_Unicode_Little.CheckedChanged, rb_Unicode_Big.CheckedChanged
        ' Index 1 is the big-endian button and 2 the little-endian one, though the Handles list
        ' names them in the other order.
        If rb_ASCII.Checked Then nIndex_Transform = 0
        If rb_Unicode_Big.Checked Then nIndex_Transform = 1
        If rb_Unicode_Little.Checked Then nIndex_Transform = 2
    End Sub

    Private Sub btClearString_Click(sender As Object, e As EventArgs) Handles btClearString.Click
        txtString.Clear()
    End Sub

    Private Sub btSplit_Click(sender As Object, e As EventArgs) Handles btSplit.Click

        Dim strData As String

        strData = txtHex.Text
        ' Only txtHex is split, and an empty box is left alone.
        If strData.Length > 0 Then
            txtHex.Text = ByteProcess.InsertSpaceToHexChars(strData)
        End If

    End Sub

End Class
