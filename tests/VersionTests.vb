' バージョン情報とバージョンアップ確認(更新ページのスタンドインを localhost で配る)
Imports System.Net

Public Class VersionTests

    <Fact>
    Public Sub About_ShowsTitleAndVersion()
        Dim frm As New frmAbout2

        ' The handler closes the About box as soon as it is shown; the labels are read afterwards.
        Run_Dialogs(Sub() frm.ShowDialog(), Sub(f) f.Close())
        Assert.Equal("Ver-" & ORCA_YoyakuShow.My.MyProject.Application.Info.Version.ToString(), frm.lblVersion.Text)
        Assert.Equal(ORCA_YoyakuShow.My.MyProject.Application.Info.Title, frm.lblTitle.Text)
        Assert.NotEqual("", frm.lblTitle.Text)
    End Sub

    ' stubs/update のページと、今の版のページ、exe を配る
    Private Function Start_Server(ByRef strBase As String) As HttpListener
        ' Starting at the test assembly's folder, the loop climbs parent folders until it finds
        ' one that contains stubs.
        Dim strDir As String = Path.GetDirectoryName(GetType(VersionTests).Assembly.Location)
        Dim listener As New HttpListener
        ' Next excludes its upper bound, so the port falls between 20000 and 29999.
        Dim intPort As Integer = New Random().Next(20000, 30000)

        Do Until Directory.Exists(Path.Combine(strDir, "stubs"))
            ' Trimming a trailing "/" first makes GetDirectoryName return the parent folder rather
            ' than the same path.
            strDir = Path.GetDirectoryName(strDir.TrimEnd("/"c))
        Loop
        strBase = "http://localhost:" & intPort & "/"
        listener.Prefixes.Add(strBase)
        listener.Start()
        Dim strPage As String = Path.Combine(strDir, "stubs", "update", "ORCA_YoyakuShow.html")
        Dim th As New Threading.Thread(Sub()
                                           ' Stop makes the pending GetContext throw. The
                                           ' exception is swallowed, IsListening is now false, and
                                           ' the thread ends.
                                           Do While listener.IsListening
                                               Try
                                                   Dim ctx As HttpListenerContext = listener.GetContext()
                                                   Dim bytBody() As Byte = Nothing
                                                   ' Only these three paths give a body; every other
                                                   ' path gets 404.
                                                   Select Case ctx.Request.Url.AbsolutePath
                                                       Case "/new/ORCA_YoyakuShow.html" : bytBody = File.ReadAllBytes(strPage)
                                                       Case "/new/ORCA_YoyakuShow.exe" : bytBody = {77, 90, 1, 2}
                                                       Case "/cur/ORCA_YoyakuShow.html"
                                                           ' The current-version page names the running
                                                           ' assembly's own version, in code page 932, so
                                                           ' Check_Update finds nothing newer.
                                                           bytBody = Text.Encoding.GetEncoding(932).GetBytes("<p>Ver-" & ORCA_YoyakuShow.My.MyProject.Application.Info.Version.ToString() & " は最新版です。</p>")
                                                   End Select
                                                   If bytBody Is Nothing Then
                                                       ctx.Response.StatusCode = 404
                                                   Else
                                                       ctx.Response.OutputStream.Write(bytBody, 0, bytBody.Length)
                                                   End If
                                                   ctx.Response.Close()
                                               Catch ex As Exception
                                               End Try
                                           Loop
                                       End Sub)
        ' As a background thread, the server cannot keep the test process alive.
        th.IsBackground = True
        th.Start()
        Return listener
    End Function

    <Fact>
    Public Sub VerUp_ReadsThePage_AndDownloads()
        Dim strBase As String = ""
        Dim listener As HttpListener = Start_Server(strBase)
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "orca_update_test.exe")
        Try
            strUpdateURL = strBase & "new/ORCA_YoyakuShow.html"
            Assert.True(Check_Update())
            ' The version is read from the served page.
            Assert.Equal("Ver-1.0.1.0", strUpdate_Version)
            ' 更新しないと答えれば何もしない
            Assert.Equal({"更新確認"}, Run_Dialogs(Sub() Auto_Update()).ToArray())

            ' An empty string means the download succeeded; the saved bytes must equal the served
            ' body.
            Assert.Equal("", basHTTP.DownLoadFile_VBOnly(strUpdateURL.Replace(".html", ".exe"), strFile))
            Assert.Equal({CByte(77), CByte(90), CByte(1), CByte(2)}, File.ReadAllBytes(strFile))
            ' ない exe はエラーの文言を返し、書きかけを残さない
            Assert.NotEqual("", basHTTP.DownLoadFile_VBOnly(strBase & "none/ORCA_YoyakuShow.exe", strFile))
            Assert.False(File.Exists(strFile))

            strUpdateURL = strBase & "cur/ORCA_YoyakuShow.html"
            ' A page with the running version makes Check_Update false, and Auto_Update only
            ' reports 更新版なし.
            Assert.False(Check_Update())
            Assert.Equal({"更新版なし"}, Run_Dialogs(Sub() Auto_Update()).ToArray())
        Finally
            ' Stopping the listener also ends the server thread.
            listener.Stop()
            File.Delete(strFile)
        End Try
    End Sub
End Class
