' 起動、ORCA設定、一覧、検索、時間の確認、終了(メイン画面を通して)
Public Class MainTests

    <Fact>
    Public Sub FirstStart_AsksSettings_ThenFillsLists()
        Dim frm As New frmMain
        Dim lstText As List(Of String)

        ' With no INI, Show raises the start-up dialogs in order. Only the ORCA setting form gets
        ' filled in and saved; every other dialog is just closed.
        Reset_INI()
        lstText = Run_Dialogs(Sub() frm.Show(),
                              Sub(f)
                                  If TypeOf f Is frmORCASetting2_2 Then
                                      Dim s As frmORCASetting2_2 = f
                                      s.txtIPAddress.Text = "127.0.0.1"
                                      s.txtPassword.Text = "orca"
                                      s.cmdSave.PerformClick()
                                  Else
                                      f.Close()
                                  End If
                              End Sub)
        Try
            ' The titles come in the order the dialogs appeared: the password notice, the
            ' first-start notice, then the ORCA settings.
            Assert.Equal({"かんたんパスワード", "初回起動", "ORCA接続設定"}, lstText.ToArray())
            Assert.Equal("127.0.0.1", Get_INI_Value("ORCA", "IPAddress", ""))
            ' After the settings are saved, the department, doctor and content lists are filled
            ' from the connected server.
            Assert.Equal({"01-内科", "02-外科", "09-小児科"}, frm.cmbKa.Items.Cast(Of String).ToArray())
            Assert.Equal("10001-山田 一郎", frm.cmbDoctor.Items(0))
            Assert.Equal("02-再診", frm.cmbNaiyo.Items(1))
            ' Both counts come from the server: two reservation contents and two contact items.
            Assert.Equal(2, intORCAYoyakuNaiyoCount)
            Assert.Equal(2, intORCAYoyakuRenrakuCount)
            ' The manual menu stays disabled because no manual.pdf sits beside the program;
            ' ManualMenu_And_EndButton shows the enabled case.
            Assert.False(frm.mnuHelpManual.Enabled)
        Finally
            Close_Main(frm)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPort_ShowsConnectionError_AndNoLists()
        Dim frm As New frmMain
        Dim lstText As List(Of String)

        Reset_INI()
        ' Port "1" makes the connection fail. Only an error box follows the password notice, and
        ' the lists stay empty.
        Write_ORCA_INI("1")
        lstText = Run_Dialogs(Sub() frm.Show())
        Try
            Assert.Equal({"かんたんパスワード", "エラー"}, lstText.ToArray())
            Assert.Empty(frm.cmbKa.Items)
        Finally
            Close_Main(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Search_ListsTheDay_WithJoinedComments()
        Dim frm As frmMain = Load_Main()
        Try
            frm.txtYDay.Value = Date.Parse(TEST_DAY)
            frm.cmdSearch.PerformClick()

            ' Rows appear in time order for the searched day.
            Assert.Equal({"09:30", "10:00", "11:00", "14:00"}, Column_Values(frm.dgvData, 0))
            ' Columns 1 to 11 of the first row, in order: department, content, doctor, patient
            ' number, names, birth date converted to 和暦, sex, address, phone and the joined
            ' comments.
            Assert.Equal({"内科", "初診", "山田 一郎", "00001", "山本 太郎", "ヤマモト タロウ", "昭和50.01.15", "男", "東京都千代田区千代田1-1", "03-1111-2222", "血圧測定 採血あり"},
                         Enumerable.Range(1, 11).Select(Function(i) CStr(frm.dgvData.Rows(0).Cells(i).Value)).ToArray())
            ' 漢字氏名のない患者はカナ氏名、コメントのない予約はメモが空
            Assert.Equal("スズキ ジロウ", frm.dgvData.Rows(2).Cells(5).Value)
            Assert.Equal("", frm.dgvData.Rows(2).Cells(11).Value)
            Assert.Equal("女", frm.dgvData.Rows(1).Cells(8).Value)

            ' 予約のない日は空、その後の検索も動く
            frm.txtYDay.Value = Date.Parse("2026/12/03")
            frm.cmdSearch.PerformClick()
            ' A day with no reservations leaves the grid empty.
            Assert.Equal(0, frm.dgvData.Rows.Count)
            frm.txtYDay.Value = Date.Parse(TEST_DAY)
            frm.cmdSearch.PerformClick()
            ' Four rows rather than eight show that each search clears the grid before filling it.
            Assert.Equal(4, frm.dgvData.Rows.Count)
        Finally
            Close_Main(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Search_EachFilterNarrowsTheRows()
        Dim frm As frmMain = Load_Main()
        Try
            frm.txtYDay.Value = Date.Parse(TEST_DAY)

            ' A range from 9:00 to 10:30 keeps 09:30 and 10:00 and drops 11:00 and 14:00. A
            ' one-digit hour is accepted.
            frm.txtTime1.Text = "9:00"
            frm.txtTime2.Text = "10:30"
            frm.cmdSearch.PerformClick()
            Assert.Equal({"09:30", "10:00"}, Column_Values(frm.dgvData, 0))
            frm.txtTime1.Text = ""
            frm.txtTime2.Text = ""

            ' Each filter is tried alone and cleared afterwards, so the results here do not depend
            ' on one another.
            frm.cmbKa.Text = "01-内科"
            frm.cmdSearch.PerformClick()
            Assert.Equal({"09:30", "14:00"}, Column_Values(frm.dgvData, 0))
            frm.cmbKa.Text = ""

            frm.cmbDoctor.Text = "10002-佐藤 花子"
            frm.cmdSearch.PerformClick()
            Assert.Equal({"10:00", "14:00"}, Column_Values(frm.dgvData, 0))
            frm.cmbDoctor.Text = ""

            frm.cmbNaiyo.Text = "03-検査"
            ' No dialog may appear when a filter is used; the empty list confirms it.
            Assert.Empty(Run_Dialogs(Sub() frm.cmdSearch.PerformClick()))
            Assert.Equal({"11:00"}, Column_Values(frm.dgvData, 0))
        Finally
            Close_Main(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Search_RefusesOneTimeBoxOrABadTime()
        Dim frm As frmMain = Load_Main()
        Try
            frm.txtYDay.Value = Date.Parse(TEST_DAY)
            frm.txtTime1.Text = "09:00"
            ' Filling only one of the two time boxes is refused with 時間指定エラー.
            Assert.Equal({"時間指定エラー"}, Run_Dialogs(Sub() frm.cmdSearch.PerformClick()).ToArray())
            frm.txtTime2.Text = "25:99"
            ' An hour of 25 and minutes of 99 are refused the same way. No search runs, so the
            ' grid stays empty.
            Assert.Equal({"時間指定エラー"}, Run_Dialogs(Sub() frm.cmdSearch.PerformClick()).ToArray())
            Assert.Equal(0, frm.dgvData.Rows.Count)
        Finally
            Close_Main(frm)
        End Try
    End Sub

    <Fact>
    Public Sub ManualMenu_And_EndButton()
        Dim strManual As String = Get_AppPath() & "\manual.pdf"
        Dim frm As frmMain

        ' The file must exist before Load_Main, because the menu state is fixed when the main form
        ' loads.
        File.WriteAllText(strManual, "%PDF-1.0")
        Try
            frm = Load_Main()
            Assert.True(frm.mnuHelpManual.Enabled)
            ' cmdEnd closes and disposes the form. Close_Main still runs afterwards, to close the
            ' shared connection and delete the INI.
            frm.cmdEnd.PerformClick()
            Assert.True(frm.IsDisposed)
            Close_Main(frm)
        Finally
            File.Delete(strManual)
        End Try
    End Sub
End Class
