''' <summary>
''' Showing the log and scrolling the grids.
''' </summary>
Module General

    ' ---------------------------------------------------------------------
    ' shows the text and scrolls to its end; in char mode control characters, NUL among them,
    ' show as '.', CR and LF aside
    Public Sub DisplayString(ByVal box As TextBox, ByVal strData As String, ByVal bChar As Boolean)
        If bChar Then
            Dim chars() As Char = strData.ToCharArray
            For i As Integer = 0 To chars.Length - 1
                If Char.IsControl(chars(i)) AndAlso chars(i) <> vbCr AndAlso chars(i) <> vbLf Then chars(i) = "."c
            Next
            strData = New String(chars)
        End If
        box.Text = strData
        box.SelectionStart = box.TextLength
        box.ScrollToCaret()
    End Sub

    Public Sub DisplayFirstRow(ByVal dgv As DataGridView)
        If dgv.RowCount > 0 Then dgv.FirstDisplayedScrollingRowIndex = 0
    End Sub

    Public Sub DisplayLastRow(ByVal dgv As DataGridView)
        If dgv.RowCount > 0 Then dgv.FirstDisplayedScrollingRowIndex = dgv.RowCount - 1
    End Sub

End Module
