Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.iMac_New_Manicho
        Me.Location = GetPoint()
        Me.Text = "About " & My.Application.Info.Title
        lblTitle.Text = My.Application.Info.Description
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

End Class
