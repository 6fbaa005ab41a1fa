''' <summary>
''' Lets the user choose a browser executable and a map provider, editing the shared settings
''' strMAPExeName and intMapType. Load copies both values into the controls, and Save writes them
''' back from the controls before closing. Save then persists them through Put_Sys_MAP_INI or
''' Put_Sys_MAP, depending on blnMAPSettingIni. Cancel closes the form without changing either
''' value.
''' </summary>
Public Class frmOptionMap

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSansyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSansyo.Click
        Dim strFileSpec As String
        Dim strFileName As String

        'フィルタ指定のためのクリエ－ト
        strFileSpec = "実行ファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*"

        'ファイル名を取得する
        strFileName = Get_FileName("", "", strFileSpec, "ブラウザの実行ファイルの指定")
        'キャンセルが押された場合
        If strFileName.Length = 0 Then
        Else
            'ファイル名をセット
            txtFileName.Text = strFileName
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim ret As Integer
        'ファイル名の入力チェック
        If txtFileName.Text.Length = 0 Then
            MessageBox.Show("ブラウザの実行ファイル名を指定して下さい。", "未指定", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Leaving here happens before any shared setting is assigned, so a rejected save
            ' leaves strMAPExeName and intMapType as they were.
            Exit Sub
        End If

        '画面から地図表示条件をセット
        strMAPExeName = txtFileName.Text
        ' Codes 1 = Google, 2 = Yahoo and 3 = Bing must match the mapping in Load. If no option is
        ' checked, intMapType keeps its previous value.
        If optMAPGoogle.Checked = True Then
            intMapType = 1
        ElseIf optMAPYahoo.Checked = True Then
            intMapType = 2
        ElseIf optMAPBing.Checked = True Then
            intMapType = 3
        End If
        '地図表示条件を保存
        If blnMAPSettingIni = True Then
            ' The blnMAPSettingIni flag alone decides which of the two save routines stores the
            ' settings.
            ret = Put_Sys_MAP_INI()
        Else
            ret = Put_Sys_MAP()
        End If

        Me.Close()
    End Sub

    Private Sub frmOptionMap_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation replaces whatever cursor is current with the default arrow.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmOptionMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form reuses the main form's icon rather than carrying its own.
        Me.Icon = My.Forms.frmMain.Icon
        txtFileName.Text = strMAPExeName
        ' A stored value outside 1 to 3 leaves every option unchecked.
        If intMapType = 1 Then
            optMAPGoogle.Checked = True
        ElseIf intMapType = 2 Then
            optMAPYahoo.Checked = True
        ElseIf intMapType = 3 Then
            optMAPBing.Checked = True
        End If
    End Sub
End Class
