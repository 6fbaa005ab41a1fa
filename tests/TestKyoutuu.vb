' テストの共通処理: INIの準備、モーダル画面の自動応答、スタンドインDBへの接続でのメイン画面の起動
Module TestKyoutuu
    Public Const TEST_DAY As String = "2026/12/01"

    ' INIファイル(実行ファイルと同じ場所)を消す
    Public Sub Reset_INI()
        ' The INI sits next to the executable. Deleting it makes the next start behave like a
        ' first start.
        If File.Exists(Get_INIFile()) Then File.Delete(Get_INIFile())
    End Sub

    ' スタンドインのORCA(127.0.0.1)への接続設定をINIに書く
    Public Sub Write_ORCA_INI(ByVal strPort As String)
        WritePrivateProfileString("ORCA", "IPAddress", "127.0.0.1", Get_INIFile())
        WritePrivateProfileString("ORCA", "Port", strPort, Get_INIFile())
        WritePrivateProfileString("ORCA", "Password", "orca", Get_INIFile())
    End Sub

    ' action の間に出たモーダル画面ごとに handler を呼び(なければ閉じる)、その見出しを返す
    Public Function Run_Dialogs(ByVal action As Action, Optional ByVal handler As Action(Of Form) = Nothing) As List(Of String)
        Dim lstText As New List(Of String)
        Dim lstSeen As New List(Of Form)
        ' The Tick event of this Windows Forms timer fires on the UI thread, also inside the
        ' message loop of ShowDialog or a message box. Modal windows can therefore be found while
        ' action is still blocked.
        Dim t As New Timer With {.Interval = 100}

        AddHandler t.Tick, Sub()
                               Dim f As Form
                               For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                                   ' lstSeen makes sure each form is handled once, even though it
                                   ' stays open across several ticks.
                                   If f.Modal AndAlso f.Visible AndAlso Not lstSeen.Contains(f) Then
                                       lstSeen.Add(f)
                                       lstText.Add(f.Text)
                                       ' 応答は Tick の外で行う(応答中に出た画面も閉じられるように)
                                       Dim g As Form = f
                                       ' BeginInvoke posts the response so that Tick returns
                                       ' first. A dialog the handler opens is then found by a
                                       ' later tick.
                                       g.BeginInvoke(New MethodInvoker(Sub() If handler Is Nothing Then g.Close() Else handler(g)))
                                       ' Only one new form is taken per tick; others are picked up
                                       ' 100 ms later.
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            ' The timer is stopped even if action throws, so it cannot act on dialogs in later
            ' tests.
            t.Stop()
            t.Dispose()
        End Try
        Return lstText
    End Function

    ' 試用期間内の起動でメイン画面を開く(かんたんパスワードは閉じるだけ)
    Public Function Load_Main(Optional ByVal strPort As String = "5432") As frmMain
        Dim frm As New frmMain

        Reset_INI()
        Write_ORCA_INI(strPort)
        ' Without a handler every dialog is closed. After Reset_INI that is only the password
        ' notice, because the trial has just started.
        Run_Dialogs(Sub() frm.Show())
        Return frm
    End Function

    Public Sub Close_Main(ByVal frm As frmMain)
        frm.Close()
        ' NpgsqlConn is shared across tests. Closing it lets the next test connect afresh.
        If NpgsqlConn IsNot Nothing Then NpgsqlConn.Close()
        Reset_INI()
    End Sub

    ' グリッドの1列の値
    Public Function Column_Values(ByVal dgv As DataGridView, ByVal intCol As Integer) As String()
        Dim lst As New List(Of String)
        For Each row As DataGridViewRow In dgv.Rows
            lst.Add(CStr(row.Cells(intCol).Value))
        Next
        Return lst.ToArray()
    End Function
End Module
