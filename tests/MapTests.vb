' MAP設定と地図表示
Public Class MapTests

    <Fact>
    Public Sub MapSetting_IsSaved_AndTheMapOpensTheRowAddress()
        Dim strBrowser As String = Path.Combine(Path.GetTempPath(), "orca_browser.sh")
        Dim strArgs As String = strBrowser & ".args"
        Dim frm As frmMain
        Dim frmMap As frmOptionMap

        ' The script writes its arguments to strArgs. It stands in for the map browser, so the URL
        ' the program passes can be read back.
        File.WriteAllText(strBrowser, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & strArgs & """" & vbLf)
        Process.Start("chmod", "+x " & strBrowser).WaitForExit()
        File.Delete(strArgs)
        frm = Load_Main()
        Try
            ' 空のプログラム名は保存しない
            frmMap = New frmOptionMap
            frmMap.Show()
            ' Saving with an empty program name shows 未指定 and writes nothing to the INI.
            Assert.Equal({"未指定"}, Run_Dialogs(Sub() frmMap.cmdSave.PerformClick()).ToArray())
            Assert.Equal("", Get_INI_Value("MAP", "EXEName", ""))

            frmMap.txtFileName.Text = strBrowser
            frmMap.optMAPYahoo.Checked = True
            frmMap.cmdSave.PerformClick()
            ' The Yahoo option is stored as Type 2.
            Assert.Equal("2", Get_INI_Value("MAP", "Type", ""))

            ' 再起動後の値
            intMapType = 1
            strMAPExeName = ""
            Get_Sys_MAP_INI()
            frmMap = New frmOptionMap
            frmMap.Show()
            Assert.True(frmMap.optMAPYahoo.Checked)
            Assert.Equal(strBrowser, frmMap.txtFileName.Text)
            frmMap.Close()

            frm.txtYDay.Value = Date.Parse(TEST_DAY)
            frm.cmdSearch.PerformClick()
            ' Row 1 is the 10:00 reservation, and its address is the one expected in the URL.
            frm.dgvData.CurrentCell = frm.dgvData.Rows(1).Cells(0)
            frm.cmdMap.PerformClick()
            ' The program is started without waiting, so the test polls for up to 50 × 100 ms = 5
            ' s until the script has written its file.
            For i = 1 To 50
                If File.Exists(strArgs) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' The argument is strYahooMap_Par, then the URL-encoded address, then "&ac=&gc=".
            Assert.Equal(strYahooMap_Par & Web.HttpUtility.UrlEncode("東京都港区芝公園4-2-8") & "&ac=&gc=", File.ReadAllText(strArgs).Trim())
        Finally
            File.Delete(strBrowser)
            File.Delete(strArgs)
            Close_Main(frm)
        End Try
    End Sub
End Class
