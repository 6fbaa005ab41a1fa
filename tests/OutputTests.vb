' CSV出力と帳票表示
Imports NPOI.HSSF.UserModel

Public Class OutputTests

    <Fact>
    Public Sub Csv_WritesHeaderAndRows_InShiftJis_AndAppends()
        Dim frm As frmMain = Load_Main()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "orca_test.csv")
        Dim strLines() As String
        Try
            ' Before any search, CSV output is refused with 指定エラー.
            Assert.Equal({"指定エラー"}, Run_Dialogs(Sub() frm.cmdOut.PerformClick()).ToArray())

            frm.txtYDay.Value = Date.Parse(TEST_DAY)
            frm.cmdSearch.PerformClick()
            ' Deleting the file first makes the first call create it and the second call append to
            ' it.
            File.Delete(strFile)
            Assert.Equal(0, basDataGridView2CSVFile.DGV2CSV(frm.dgvData, strFile))
            Assert.Equal(0, basDataGridView2CSVFile.DGV2CSV(frm.dgvData, strFile))

            strLines = File.ReadAllLines(strFile, Text.Encoding.GetEncoding(932))
            ' Two calls each write a header plus 4 rows, so 2 × 5 = 10 lines. The header of the
            ' second call lands at index 5.
            Assert.Equal(10, strLines.Length)
            Assert.Equal("時間,診療科,診療内容,医師,患者番号,氏名,カナ氏名,生年月日,性,自宅住所,電話番号,メモ", strLines(0))
            Assert.Equal("09:30,内科,初診,山田 一郎,00001,山本 太郎,ヤマモト タロウ,昭和50.01.15,男,東京都千代田区千代田1-1,03-1111-2222,血圧測定 採血あり", strLines(1))
            Assert.Equal(strLines(0), strLines(5))
        Finally
            File.Delete(strFile)
            Close_Main(frm)
        End Try
    End Sub

    <Fact>
    Public Sub Report_FillsTheTemplate_PageByPage()
        Dim frm As frmMain = Load_Main()
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "orca_report_test")
        Dim book As HSSFWorkbook
        Dim i As Integer
        Try
            If Directory.Exists(strDir) Then Directory.Delete(strDir, True)
            Directory.CreateDirectory(strDir)
            ' TempPath makes the report control write its single .xls file into this empty folder,
            ' where the test can find it.
            frm.XlsReportCtrl1.TempPath = strDir
            ' The template is copied from the test output into the program folder, where the print
            ' code opens it.
            File.Copy(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "orca_yoyakushow.xls"), Get_AppPath() & "\orca_yoyakushow.xls", True)

            ' 検索前は警告だけ
            Assert.Equal({"発行不可"}, Run_Dialogs(Sub() frm.cmdPrint.PerformClick()).ToArray())
            Assert.Empty(Directory.GetFiles(strDir))

            frm.txtYDay.Value = Date.Parse(TEST_DAY)
            frm.cmdSearch.PerformClick()
            ' The 31 added rows make 35 in all. Page 1 holds detail rows 3 to 32, that is 30 rows:
            ' the 4 searched rows plus 15:01 to 15:26. Page 2 then holds 15:27 to 15:31 in rows 3
            ' to 7.
            For i = 1 To 31
                frm.dgvData.Rows.Add("15:" & i.ToString("00"))
            Next
            frm.cmbKa.Text = "01-内科"
            ' No dialog may appear during a normal print.
            Assert.Empty(Run_Dialogs(Sub() frm.cmdPrint.PerformClick()))

            Using fs As New FileStream(Directory.GetFiles(strDir).Single(), FileMode.Open)
                book = New HSSFWorkbook(fs)
            End Using
            ' PrintOut removes the template sheet, so only the two filled pages remain.
            Assert.Equal(2, book.NumberOfSheets)
            With book.GetSheetAt(0)
                ' The header cells hold the searched day in C2, today's date in J1, the department
                ' in G2, the doctor in J2 and the page number in L1.
                Assert.Equal(frm.txtYDay.Text, .GetRow(1).GetCell(2).StringCellValue)
                Assert.Equal(Date.Today.ToString("yyyy年MM月dd日"), .GetRow(0).GetCell(9).StringCellValue)
                Assert.Equal("01-内科", .GetRow(1).GetCell(6).StringCellValue)
                ' With no doctor chosen, the doctor cell holds a single space.
                Assert.Equal(" ", .GetRow(1).GetCell(9).StringCellValue)
                Assert.Equal(1, .GetRow(0).GetCell(11).NumericCellValue)
                Assert.Equal("メモ", .GetRow(2).GetCell(11).StringCellValue)
                Assert.Equal("09:30", .GetRow(3).GetCell(0).StringCellValue)
                Assert.Equal("血圧測定 採血あり", .GetRow(3).GetCell(11).StringCellValue)
                Assert.Equal("15:26", .GetRow(32).GetCell(0).StringCellValue)
                ' No row is written past the 30th detail row of the page.
                Assert.Null(.GetRow(33))
            End With
            With book.GetSheetAt(1)
                Assert.Equal(2, .GetRow(0).GetCell(11).NumericCellValue)
                Assert.Equal("01-内科", .GetRow(1).GetCell(6).StringCellValue)
                Assert.Equal("15:27", .GetRow(3).GetCell(0).StringCellValue)
                Assert.Equal("15:31", .GetRow(7).GetCell(0).StringCellValue)
                Assert.Null(.GetRow(8))
            End With
        Finally
            File.Delete(Get_AppPath() & "\orca_yoyakushow.xls")
            Directory.Delete(strDir, True)
            Close_Main(frm)
        End Try
    End Sub
End Class
