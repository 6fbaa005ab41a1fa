' Searches appointment records in a PostgreSQL database through Npgsql and lists them in dgvData,
' with CSV export, printing through an Excel template, and a map of the selected patient's
' address. The Load handler must run first: it runs the password dialog, reads the settings, opens
' the shared connection, builds the twelve grid columns and fills the three filter combos whose
' "code-name" items Set_Data later splits. cmdSearch checks the time boxes and then calls
' Set_Data, which rebuilds the grid from the query results. The CSV, print and map buttons read
' only what is already in the grid, so each refuses to run while it has no rows.
Imports System.IO
Public Class frmMain
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sends the address of the row holding the current cell to basMAP.Show_MAP. Column 9 is the
    ''' address that Set_Data builds from home_adrs followed by home_banti. The return value is
    ''' stored but never checked.
    ''' </summary>
    Private Sub cmdMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMap.Click
        Dim result As Integer
        Dim strAddress As String
        Dim intRowIndex As Integer

        If dgvData.Rows.Count = 0 Then
            MessageBox.Show("検索実行後に地図表示を実行して下さい。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            intRowIndex = dgvData.CurrentCellAddress.Y

            ' MAP表示
            strAddress = dgvData.Rows(intRowIndex).Cells(9).Value
            result = basMAP.Show_MAP(strAddress)
        End If


    End Sub

    ''' <summary>
    ''' Builds a default name from the current timestamp, such as "…20240105-093000.csv" for
    ''' 09:30:00, and offers the application folder as the starting location. An empty name from
    ''' Save_FileName is treated as a cancel.
    ''' </summary>
    Private Sub cmdOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOut.Click
        Dim result As Integer
        Dim strFileName As String

        If dgvData.Rows.Count = 0 Then
            MessageBox.Show("検索実行後にCSV出力を実行して下さい。", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            strFileName = basNetKyoutuu.Save_FileName("予約検索結果" & Date.Now.ToString("yyyyMMdd-HHmmss") & ".csv", basNetKyoutuu.Get_AppPath2(), "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*", "保存先の指定")

            If strFileName.Length = 0 Then
                MessageBox.Show("ファイル指定が必要です。", "ファイル名未指定", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                ' 重複の場合、ファイルを削除する
                If File.Exists(strFileName) = True Then
                    ' If the user answers No, the existing file is kept and the export below still
                    ' runs on the same path.
                    If MessageBox.Show("同一名のファイルがあります。削除後に実施しますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        File.Delete(strFileName)
                    End If

                End If

                ' CSVファイルの出力
                Cursor.Current = Cursors.WaitCursor
                ' Only a result of 0 is reported as success. Any other value gives the failure
                ' message.
                result = basDataGridView2CSVFile.DGV2CSV(dgvData, strFileName)

                If result = 0 Then
                    MessageBox.Show(strFileName & "で出力しました。", "CSVファイル出力", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    MessageBox.Show("CSVファイルに失敗しました。", "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                Cursor.Current = Cursors.Default

            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the header data for the printed report as "cell,value" strings: C2 holds the search
    ''' date plus any time range, J1 holds today's date, and G2, J2 and L2 hold the department,
    ''' doctor and appointment-type filters. An empty filter is written as a single space, so its
    ''' cell gets a blank instead of keeping its old contents.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim result As Integer
        Dim MyPrinter As System.Drawing.Printing.PrintDocument
        Dim kenCrit(6) As String
        Dim strYDay As String = ""

        MyPrinter = New System.Drawing.Printing.PrintDocument
        Cursor.Current = Cursors.WaitCursor

        If txtTime1.Text.Length > 0 Then
            ' With times 9:00 and 10:30, C2 gets the date text followed by " 9:00～10:30". Without
            ' a start time, only the date is printed.
            strYDay = txtYDay.Text & " " & txtTime1.Text & "～" & txtTime2.Text
        Else
            strYDay = txtYDay.Text
        End If
        kenCrit(0) = ""

        kenCrit(1) = "C2," & strYDay
        kenCrit(2) = "J1," & Date.Today.ToString("yyyy年MM月dd日")

        If cmbKa.Text.Length = 0 Then
            kenCrit(3) = "G2, "
        Else
            kenCrit(3) = "G2," & cmbKa.Text
        End If

        If cmbDoctor.Text.Length = 0 Then
            kenCrit(4) = "J2, "
        Else
            kenCrit(4) = "J2," & cmbDoctor.Text
        End If

        If cmbNaiyo.Text.Length = 0 Then
            kenCrit(5) = "L2, "
        Else
            kenCrit(5) = "L2," & cmbNaiyo.Text
        End If

        ' The grid check comes after the criteria are built. The cursor is reset first so the
        ' warning is not shown under a wait cursor.
        If dgvData.Rows.Count = 0 Then
            Cursor.Current = Cursors.Default
            MessageBox.Show("検索を行って実行して下さい。", "発行不可", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Excelに出力し、印刷
        strPrinterName2 = MyPrinter.PrinterSettings.PrinterName
        ' Writes the grid to orca_yoyakushow.xls in the application folder and prints it. The same
        ' criteria array is passed in two argument positions. strPrinterName2 has just been set to
        ' the default printer's name in a shared variable.
        result = DGV2EXCEL3(XlsReportCtrl1, dgvData, Get_AppPath2() & "\orca_yoyakushow.xls", "orca_yoyakushow", 4, 30, kenCrit, 5, "L1", kenCrit, 0, 0)

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Accepts either both time boxes empty, which means no time filter, or both filled with values
    ''' that parse as times on the chosen date. Only one box filled, or an unparseable time, stops
    ''' the search with a warning. A start time later than the end time is not rejected, and the
    ''' resulting range in Set_Data then matches no rows.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim result As Integer

        If txtTime1.Text.Length = 0 AndAlso txtTime2.Text.Length = 0 Then

        ElseIf txtTime1.Text.Length > 0 AndAlso txtTime2.Text.Length > 0 Then
            If IsDate(txtYDay.Value & " " & txtTime1.Text) AndAlso IsDate(txtYDay.Value & " " & txtTime2.Text) Then

            Else
                MessageBox.Show("予約時間の指定が誤りです。時間の形式が違います。", "時間指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            MessageBox.Show("予約時間の指定が誤りです。開始と終了の両方を指定して下さい。", "時間指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        result = Set_Data()

    End Sub

    ''' <summary>
    ''' Neither close reason leads to any action, any exception is ignored and e.Cancel is never
    ''' set, so the form always closes.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            Select Case e.CloseReason
                Case CloseReason.UserClosing

                Case CloseReason.ApplicationExitCall

            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The order of steps matters. The password dialog decides intUserComplet before anything else
    ''' runs. The settings must be read before the connection string is built. The connection must
    ''' be open before the grid and combos are filled from the database.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim result As Integer
        Dim strPara As String
        Dim frmKaniPass1 As frmKaniPass

        Try
            ' かんたんパスワード設定
            intFreeDay = 7               ' フリー期間
            strProductID1 = "TR9"             ' プロダクトID
            strProductID2 = "0P"              ' プロダクトID
            intPassHoushiki = 1                  ' 暗号方式(0:MD5 1:SHA256)

            ' ●メンバーページに関する設定
            strMemberHP = "http://www.vendor.example/pass/member_orca_yoyaku_show.htm"              ' メンバーページ

            ' The password values above are assigned before this modal dialog opens, and it is
            ' disposed as soon as it returns.
            frmKaniPass1 = New frmKaniPass                                  ' インスタンス作成
            frmKaniPass1.ShowInTaskbar = False
            frmKaniPass1.ShowDialog(Me)                                 ' かんたんパスワード起動
            frmKaniPass1.Dispose()                                      ' リソースを開放

            strPara = Get_CommandLine()                             ' コマンドライン

#If DEBUG Then
            ' Only in DEBUG builds, a specific command-line argument sets intUserComplet to 1, the
            ' value the check below lets through.
            If strPara.Length > 0 Then                              ' コマンドラインあり
                If strPara.Trim = "Debug55" Then                    ' Debug
                    intUserComplet = 1
                End If
            End If
#End If

            ' A value of -1 ends the process with End, which stops at once without raising the
            ' form's closing events.
            If intUserComplet = -1 Then
                End
            End If

            ' The search date defaults to today. The three Get_Sys calls load settings into shared
            ' variables, and their results are ignored.
            txtYDay.Value = Date.Today                      ' 初期値

            result = Get_Sys()                              ' Get_Sys

            result = Get_Sys_ORCA2()                              ' Get_Sys_ORCA2

            result = Get_Sys_MAP_INI()                             ' Get_Sys_MAP_INI

            ' The manual menu item is enabled only when manual.pdf exists in the Get_AppPath
            ' folder. The click handler opens the file from the Get_AppPath2 folder.
            mnuHelpManual.Enabled = File.Exists(Get_AppPath() & "\manual.pdf")

            ' ORCA確認
            If strORCAIPAddress.Length = 0 Then
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' This uses the form's default instance, while the Tools menu creates and disposes
                ' a new one. Either way, the connection string below is built after the dialog
                ' closes.
                frmORCASetting2_2.ShowDialog(Me)
            End If

            ' ■ Npgsql
            strNpgsqlConnection = Create_Connection_Npgsql()
            ' One connection and one command object are created here, kept in shared variables and
            ' opened once for the rest of the session. This form never closes them.
            NpgsqlConn = New Npgsql.NpgsqlConnection(strNpgsqlConnection)
            NpgsqlCmd = New Npgsql.NpgsqlCommand()
            NpgsqlConn.Open()

            ' 一覧
            result = Set_Grid()

            ' 診療科セット
            result = Set_Ka()
            ' 医師セット
            result = Set_Doctor()
            ' 予約内容をセット
            result = Set_Yoyaku_Detail()

            ' The returned counts are stored in shared variables for code outside this form.
            intORCAYoyakuNaiyoCount = ORCA_Get_Yoyaku_Naiyo()

            intORCAYoyakuRenrakuCount = ORCA_Get_Yoyaku_Renraku()

        Catch ex As Exception
            ' A failed connection is recognised only by a substring of the exception message, and
            ' it clears NpgsqlConnOpen. Any failure leaves the form open, and the steps after the
            ' failing one, such as Set_Grid and the combo fills, are skipped.
            If ex.Message.IndexOf("接続の確立に失敗") >= 0 Then
                MessageBox.Show("ORCAに接続できません。", "ORCA接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NpgsqlConnOpen = False

            Else
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
        End Try

    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmAbout2 As New frmAbout2
        frmAbout2.ShowInTaskbar = False
        frmAbout2.ShowDialog(Me)
        frmAbout2.Dispose()
    End Sub

    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        ' Process.Start opens the PDF with whatever program Windows associates with the file type.
        System.Diagnostics.Process.Start(Get_AppPath2() & "\manual.pdf")
    End Sub

    Private Sub mnuHelpVerUp_Click(sender As Object, e As EventArgs) Handles mnuHelpVerUp.Click
        Dim result As Integer = 0

        ' The shared update address is assigned just before Auto_Update is called.
        strUpdateURL = "http://www.vendor.example/update/ORCA_YoyakuShow.html"
        result = Auto_Update()

    End Sub

    ''' <summary>
    ''' Each settings dialog is created, shown modally with this form as owner, and disposed when it
    ''' returns.
    ''' </summary>
    Private Sub mnuToolMAP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolMAP.Click
        Dim frmOptionMap As New frmOptionMap

        frmOptionMap.ShowInTaskbar = False
        frmOptionMap.ShowDialog(Me)
        frmOptionMap.Dispose()
    End Sub

    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click
        Dim frmSetting2_2 As New frmORCASetting2_2

        frmSetting2_2.ShowInTaskbar = False
        frmSetting2_2.ShowDialog(Me)
        frmSetting2_2.Dispose()
    End Sub

    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
        Dim frmOption As New frmOption

        frmOption.ShowInTaskbar = False
        frmOption.ShowDialog(Me)
        frmOption.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from the date and optional filters, empties the grid, runs the
    ''' query, and turns the results into one grid row per appointment. Appointment rows that share
    ''' a key and arrive one after another are merged, with their comments joined together. It
    ''' returns 0 after a completed read, or whatever Execute_QueryNpgSQL returned if an exception
    ''' occurred.
    ''' </summary>
    Private Function Set_Data() As Integer
        Dim result As Integer = 0
        Dim intCount As Integer
        Dim intRow As Integer = 0

        Dim strSQL As String = ""
        Dim strORCAYoyakuDay As String = ""
        Dim strORCAYoyakuTime As String = ""
        Dim strValue As String = ""
        Dim strKaKoumoku As String = ""
        Dim strDoctorNaiyoKoumoku As String = ""

        Dim strArr() As String
        Dim strPrevKey As String

        strPrevKey = ""
        strValue = ""
        strDoctorNaiyoKoumoku = ""

        ' 予約の日の設定
        strORCAYoyakuDay = txtYDay.Value.ToString("yyyyMMdd")
        strORCAYoyakuTime = ""

        ' 検索条件
        ' 時間検索条件の設定
        If txtTime1.Text.Length > 0 Then
            ' Times are read as times and compared as HHMM integers, so "11:00" becomes 1100 and
            ' "9:30" or "9:30:00" becomes 930.
            ' The end time is used unguarded because cmdSearch only reaches this point when both
            ' boxes are filled and parse as times.
            strORCAYoyakuTime = " AND yyktime>=" & Integer.Parse(CDate(txtYDay.Value & " " & txtTime1.Text).ToString("HHmm")) & " AND yyktime<=" & Integer.Parse(CDate(txtYDay.Value & " " & txtTime2.Text).ToString("HHmm"))
        End If


        ' 診療科の検索条件の設定
        If cmbKa.Text.Length > 0 Then
            ' Takes the first two characters of the "code-name" item built by Set_Ka, so "01-Name"
            ' gives "01". Quotes are doubled so they stay inside the SQL literal.
            strKaKoumoku = " AND tbl_yyk.sryka='" & cmbKa.Text.Substring(0, 2).Replace("'", "''") & "'"
        End If

        ' 医師の検索条件の設定
        If cmbDoctor.Text.Length > 0 Then
            ' The text before the first "-" is the doctor code from Set_Doctor, so "10001-Name"
            ' gives "10001". The appointment-type filter below works the same way with the
            ' Set_Yoyaku_Detail items.
            strArr = cmbDoctor.Text.Split("-")
            strDoctorNaiyoKoumoku = strDoctorNaiyoKoumoku & " AND tbl_yyk.drcd='" & strArr(0).Replace("'", "''") & "'"
        End If

        ' 予約内容の検索条件の設定
        If cmbNaiyo.Text.Length > 0 Then
            strArr = cmbNaiyo.Text.Split("-")
            strDoctorNaiyoKoumoku = strDoctorNaiyoKoumoku & " AND yykkbn='" & strArr(0).Replace("'", "''") & "'"
        End If

        Try
            ' データ検索用のSQL
            strSQL = "SELECT tbl_ptnum.ptnum, tbl_ptinf.kananame, tbl_ptinf.name, tbl_ptinf.sex, tbl_ptinf.birthday, " & _
            "tbl_ptinf.home_tel1, tbl_ptinf.home_adrs,tbl_ptinf.home_banti ,tbl_ptinf.keitai_tel, tbl_yyk.*, tbl_yykcom.rennum," & _
            "tbl_yykcom.comment FROM ((tbl_ptnum INNER JOIN tbl_ptinf ON tbl_ptnum.ptid = tbl_ptinf.ptid) " & _
            "INNER JOIN tbl_yyk ON tbl_ptinf.ptid = tbl_yyk.ptid) LEFT JOIN tbl_yykcom " & _
            "ON (tbl_yyk.yykid = tbl_yykcom.yykid) AND (tbl_yyk.keyyyktime = tbl_yykcom.keyyyktime) AND (tbl_yyk.yykymd = tbl_yykcom.yykymd) " & _
            "AND (tbl_yyk.drcd = tbl_yykcom.drcd) AND (tbl_yyk.srynaiyo = tbl_yykcom.srynaiyo) AND (tbl_yyk.hospnum = tbl_yykcom.hospnum) " & _
            "where tbl_yyk.yykymd='" & strORCAYoyakuDay & "'" & strORCAYoyakuTime & strKaKoumoku & strDoctorNaiyoKoumoku & " ORDER BY tbl_yyk.yyktime,tbl_yyk.sryka,tbl_yyk.drcd,tbl_yykcom.rennum"

            Cursor.Current = Cursors.WaitCursor

            With dgvData
                .Visible = False

                ' 一覧のクリア
                If .Rows.Count > 0 Then
                    ' Removes row 0 repeatedly. The count is taken once when the loop starts, so
                    ' each existing row is removed exactly once.
                    For intCount = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With

            result = Execute_QueryNpgSQL(strSQL, 1)

            ' The reader is read and closed only when it exists and has rows. With no matches, the
            ' grid simply stays empty.
            If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.HasRows = True Then
                strPrevKey = ""
                intRow = -1
                With dgvData
                    .Visible = False

                    Do While NpgsqlDataRdr.Read

                        ' The key joins patient number, date, time, department and doctor. When
                        ' the next row has the same key as the previous one, only its comment is
                        ' appended to column 11 after a space, so two comment rows give "first
                        ' second".
                        If strPrevKey = NpgsqlDataRdr("ptnum").ToString.Trim & NpgsqlDataRdr("yykymd").ToString.Trim & NpgsqlDataRdr("yyktime").ToString & NpgsqlDataRdr("sryka").ToString & NpgsqlDataRdr("drcd").ToString Then
                            .Rows(intRow).Cells(11).Value = .Rows(intRow).Cells(11).Value & " " & NpgsqlDataRdr("comment").ToString.Trim
                        Else
                            intRow = intRow + 1
                            .Rows.Add()

                            strPrevKey = NpgsqlDataRdr("ptnum").ToString.Trim & NpgsqlDataRdr("yykymd").ToString.Trim & NpgsqlDataRdr("yyktime").ToString & NpgsqlDataRdr("sryka").ToString & NpgsqlDataRdr("drcd").ToString

                            ' yyktime is an HHMM number, so 930 pads to "0930" and is shown as
                            ' "09:30".
                            strValue = NpgsqlDataRdr("yyktime").ToString.PadLeft(4, "0")
                            .Rows(intRow).Cells(0).Value = strValue.Substring(0, 2) & ":" & strValue.Substring(2, 2)
                            strValue = ORCA_Get_KaName(NpgsqlDataRdr("sryka").ToString.Trim)
                            .Rows(intRow).Cells(1).Value = strValue

                            strValue = NpgsqlDataRdr("yykkbn").ToString.Trim
                            .Rows(intRow).Cells(2).Value = ORCA_Get_Yoyaku_Detail_Name(strValue)

                            strValue = NpgsqlDataRdr("drcd").ToString.Trim
                            ' The first character of drcd is dropped before the name lookup.
                            .Rows(intRow).Cells(3).Value = ORCA_Get_Doctor_Name(strValue.Substring(1))

                            .Rows(intRow).Cells(4).Value = NpgsqlDataRdr("ptnum").ToString.Trim

                            ' If the name is empty, the kana name is shown in the name column
                            ' instead.
                            If NpgsqlDataRdr("name").ToString.Trim.Length <> 0 Then
                                .Rows(intRow).Cells(5).Value = NpgsqlDataRdr("name").ToString.Trim
                            Else
                                .Rows(intRow).Cells(5).Value = NpgsqlDataRdr("kananame").ToString.Trim
                            End If

                            .Rows(intRow).Cells(6).Value = NpgsqlDataRdr("kananame").ToString.Trim

                            strValue = Convert_ORCADate_Wareki2(NpgsqlDataRdr("birthday").ToString)
                            .Rows(intRow).Cells(7).Value = strValue

                            strValue = "男"
                            ' A sex value of "2" gives the female label, and every other value,
                            ' including empty, gives the male label.
                            If NpgsqlDataRdr("sex").ToString = "2" Then
                                strValue = "女"
                            End If
                            .Rows(intRow).Cells(8).Value = strValue

                            ' This concatenated address is the value cmdMap passes to the map.
                            .Rows(intRow).Cells(9).Value = NpgsqlDataRdr("home_adrs").ToString.Trim & NpgsqlDataRdr("home_banti").ToString.Trim
                            .Rows(intRow).Cells(10).Value = NpgsqlDataRdr("home_tel1").ToString.Trim
                            .Rows(intRow).Cells(11).Value = NpgsqlDataRdr("comment").ToString.Trim

                        End If

                        ' DoEvents keeps the window responsive during a long read while the grid
                        ' is hidden.
                        System.Windows.Forms.Application.DoEvents()
                    Loop
                    .Visible = True
                End With

                NpgsqlDataRdr.Close()
            End If

            result = 0

        Catch ex As Exception
            ' The grid is made visible again here, because it may have been hidden when the
            ' exception was thrown.
            dgvData.Visible = True
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

        Cursor.Current = Cursors.Default

        Return result

    End Function

    ''' <summary>
    ''' 医師名をセット
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Set_Doctor() As Integer
        ' ORCA_Get_Doctor fills 1-based shared arrays and returns their count, so the loop runs
        ' from 1 to the count. Each item is "code-name", the format Set_Data splits on "-".
        Dim result As Integer = 0
        Dim i As Integer


        ' 医師名クリア
        cmbDoctor.Items.Clear()

        ' 医師名の取得
        intORCADoctorCount = ORCA_Get_Doctor()

        If intORCADoctorCount > 0 Then
            For i = 1 To intORCADoctorCount
                ' 医師名追加
                cmbDoctor.Items.Add(strORCADoctorCode(i) & "-" & strORCADoctorName(i))
            Next
        End If


        Return result
    End Function

    ''' <summary>
    ''' 一覧の設定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Set_Grid() As Integer
        ' Adds the twelve columns whose indexes 0–11 are used by Set_Data and cmdMap. It is called
        ' once at load, and a second call would add a duplicate set of columns.
        Dim result As Integer = 0

        Cursor.Current = Cursors.WaitCursor

        Try
            With dgvData
                .Visible = False

                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter     ' ヘッダーを中央寄せ

                .Columns.Add("column1", "時間")
                .Columns.Item(0).HeaderText = "時間"
                .Columns.Item(0).Width = 70
                .Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft   ' 左寄せ

                .Columns.Add("column2", "診療科")
                .Columns.Item(1).HeaderText = "診療科"
                .Columns.Item(1).Width = 80
                .Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column3", "診療内容")
                .Columns.Item(2).HeaderText = "診療内容"
                .Columns.Item(2).Width = 120
                .Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column4", "医師")
                .Columns.Item(3).HeaderText = "医師"
                .Columns.Item(3).Width = 120
                .Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column5", "患者番号")
                .Columns.Item(4).HeaderText = "患者番号"
                .Columns.Item(4).Width = 100
                .Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column6", "氏名")
                .Columns.Item(5).HeaderText = "氏名"
                .Columns.Item(5).Width = 140
                .Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column7", "カナ氏名")
                .Columns.Item(6).HeaderText = "カナ氏名"
                .Columns.Item(6).Width = 140
                .Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column8", "生年月日")
                .Columns.Item(7).HeaderText = "生年月日"
                .Columns.Item(7).Width = 110
                .Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column9", "性")
                .Columns.Item(8).HeaderText = "性"
                .Columns.Item(8).Width = 40
                .Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column10", "自宅住所")
                .Columns.Item(9).HeaderText = "自宅住所"
                .Columns.Item(9).Width = 200
                .Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column11", "電話番号")
                .Columns.Item(10).HeaderText = "電話番号"
                .Columns.Item(10).Width = 120
                .Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column12", "メモ")
                .Columns.Item(11).HeaderText = "メモ"
                .Columns.Item(11).Width = 140
                .Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With

            Dim column As DataGridViewColumn
            ' ソートを無効にする    
            For Each column In dgvData.Columns
                ' Sorting is disabled, so the grid keeps the query's time order and each row keeps
                ' the index Set_Data wrote to.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            dgvData.Visible = True

            ' 列固定
            dgvData.Columns(4).Frozen = True

        Catch ex As Exception
            ' On an error the grid is shown again and the message is displayed. The function still
            ' returns 0.
            dgvData.Visible = True
            MessageBox.Show(ex.Message)
        End Try

        Cursor.Current = Cursors.Default
        Return result
    End Function

    ''' <summary>
    ''' 診療科をセット
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Set_Ka() As Integer
        ' Same pattern as Set_Doctor: ORCA_Get_Ka_Data returns a count of 1-based entries, and
        ' each item is "code-name". Set_Data's department filter relies on the code being the
        ' first two characters.
        Dim result As Integer = 0

        Dim i As Integer

        ' クリア
        cmbKa.Items.Clear()

        ' 診療科名の取得
        intORCAKaCount = ORCA_Get_Ka_Data()

        If intORCAKaCount > 0 Then
            For i = 1 To intORCAKaCount
                ' 診療科名追加
                cmbKa.Items.Add(strORCAKaCode(i) & "-" & strORCAKaName(i))
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' 予約内容
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Set_Yoyaku_Detail() As Integer
        ' Fills the appointment-type combo from 1-based arrays in the same "code-name" form.
        ' Set_Data uses the part before the first "-" as the yykkbn filter.
        Dim result As Integer = 0

        Dim i As Integer

        ' クリア
        cmbNaiyo.Items.Clear()

        ' 予約内容の取得
        intORCAYoyakuDetailCount = ORCA_Get_Yoyaku_Detail()

        If intORCAYoyakuDetailCount > 0 Then
            For i = 1 To intORCAYoyakuDetailCount
                ' 内容追加
                cmbNaiyo.Items.Add(strORCAYoyakuDetailCode(i) & "-" & strORCAYoyakuDetailName(i))
            Next
        End If

        Return result
    End Function

End Class
