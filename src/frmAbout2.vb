Public Class frmAbout2
    '
    ' =============================================================================
    ' 機能      : バージョン情報(アセンブリ情報の表示)
    '
    Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        Me.Text = My.Application.Info.Title & " のバージョン情報"
        lblTitle.Text = My.Application.Info.Title
        ' Version.ToString gives all four parts, for example Ver-1.0.0.0.
        lblVersion.Text = "Ver-" & My.Application.Info.Version.ToString()
        lblCompany.Text = My.Application.Info.CompanyName
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
