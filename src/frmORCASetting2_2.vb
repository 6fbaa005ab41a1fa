''' <summary>
''' Edits the ORCA connection settings: Load copies the public fields of basORCA2 into the text
''' boxes, and Save copies them back and writes them to the INI file.
''' </summary>
Public Class frmORCASetting2_2

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim ret As Integer

        '画面から接続設定をセット
        strORCAIPAddress = txtIPAddress.Text.Trim
        strORCAPort = txtPort.Text.Trim
        strORCADBName = txtDBName.Text.Trim
        strORCAUser = txtUser.Text.Trim
        ' The password is kept untrimmed, unlike the other fields; the port is saved as typed and
        ' is parsed only later, by Integer.Parse in Create_Connection_Npgsql.
        strORCAPassword = txtPassword.Text

        '接続設定を保存
        ret = Put_Sys_ORCA2()

        Me.Close()
    End Sub

    Private Sub frmORCASetting2_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        ' The boxes show the in-memory fields, so INI values appear only after Get_Sys_ORCA2 has
        ' run.
        txtIPAddress.Text = strORCAIPAddress
        txtPort.Text = strORCAPort
        txtDBName.Text = strORCADBName
        txtUser.Text = strORCAUser
        txtPassword.Text = strORCAPassword
    End Sub
End Class
