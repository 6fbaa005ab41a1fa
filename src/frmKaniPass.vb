''' <summary>
''' Runs the trial and password check at startup and leaves the outcome in intUserComplet. Load
''' records or reads the start day and install code and shows the code. It then marks the user
''' registered, reports the remaining trial days, or reports that the trial has ended. Shown closes
''' the form at once when the user is already registered, registration goes through Put_KaniPass,
''' and the member link opens strMemberHP.
''' </summary>
Public Class frmKaniPass
    '
    ' =============================================================================
    ' 機能      : かんたんパスワード(試用期間の表示とパスワード登録)
    '
    ' 備考      : 終了時の intUserComplet  1-登録済み、0-試用期間内、-1-試用期間終了
    '
    Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intZan As Integer

        Me.Icon = frmMain.Icon
        ' The value starts at -1, so every early exit, including a failed INI write, leaves the
        ' ended state.
        intUserComplet = -1

        If Get_KaniPass_INI() <> 0 Then
            lblMessage.Text = "試用情報を記録できません。"
            Exit Sub
        End If
        txtCode.Text = strKaniCode

        ' 登録済みなら確認しない
        If Check_KaniPass_Touroku() = True Then
            intUserComplet = 1
            Exit Sub
        End If

        intZan = Get_FreeDay_Zan(strKaniStartDay, Date.Today)
        If intZan > 0 Then
            intUserComplet = 0
            lblMessage.Text = "試用期間の残りは " & intZan & " 日です。"
            cmdClose.Text = "起動(&S)"
        Else
            lblMessage.Text = "試用期間は終了しました。パスワードを登録して下さい。"
            cmdClose.Text = "終了(&X)"
        End If
    End Sub

    Private Sub frmKaniPass_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A registered user sees the form only briefly, because it closes as soon as it appears.
        If intUserComplet = 1 Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegist.Click
        ' A wrong password keeps the form open and leaves intUserComplet unchanged.
        If Put_KaniPass(txtPassword.Text) <> 0 Then
            MessageBox.Show("パスワードが違います。", "登録エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        MessageBox.Show("登録しました。", "登録完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lnkMember_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkMember.LinkClicked
        Try
            System.Diagnostics.Process.Start(strMemberHP)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
