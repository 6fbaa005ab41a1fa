''' <summary>
''' Fills an Excel report template, through the XlsReportCtrl, with the contents of a DataGridView
''' and prints it to strPrinterName2. DGV2EXCEL3 opens the template and starts a new page every
''' intPageRows grid rows. On each new page it writes that page's header cells and page number
''' through Put_Crit, then places each grid cell at an address built by Get_CellName. The last-page
''' values are written once after all rows, and strPrinterName2 must be set before the call because
''' it is read only when printing.
''' </summary>
Module basDGV2EXCEL
    '
    ' =============================================================================
    ' 機能      : データグリッドビューの内容を Excel の帳票に出力し、印刷する
    '
    Public strPrinterName2 As String = ""       ' 印刷するプリンタ名

    '
    ' =============================================================================
    ' 機能      : グリッドを帳票テンプレートに流し込み、strPrinterName2 に印刷する
    '
    ' 引き数    : objXls-帳票コントロール、objDgv-グリッド
    '             strTemplate-テンプレートのファイル、strSheet-テンプレートのシート名
    '             intStartRow-明細の開始行、intPageRows-1頁の明細行数
    '             strCrit-各頁のヘッダ("セル,値" の 1～intCritCount)、intCritCount-その件数
    '             strPageCell-頁番号のセル
    '             strCrit2-最終頁だけに書く "セル,値" の 1～intCrit2Count、intCrit2Count-その件数(0-なし)
    '             intStartCol-明細の開始列のずれ(0-A列から)
    ' 返り値    : 0-正常、-1-異常
    ' 機能説明  : 頁ごとにテンプレートのシートを複写し、ヘッダ、頁番号、明細を書く
    '
    Public Function DGV2EXCEL3(ByVal objXls As VBReport.XlsReportCtrl.XlsReportCtrl, ByVal objDgv As DataGridView, ByVal strTemplate As String, ByVal strSheet As String, ByVal intStartRow As Integer, ByVal intPageRows As Integer, ByVal strCrit() As String, ByVal intCritCount As Integer, ByVal strPageCell As String, ByVal strCrit2() As String, ByVal intCrit2Count As Integer, ByVal intStartCol As Integer) As Integer
        Dim intRow As Integer
        Dim intCol As Integer
        Dim intPage As Integer = 0

        Try
            objXls.OpenTemplate(strTemplate, strSheet)

            For intRow = 0 To objDgv.Rows.Count - 1
                ' 改頁
                If intRow Mod intPageRows = 0 Then
                    intPage = intPage + 1
                    objXls.AddPage()
                    Put_Crit(objXls, strCrit, intCritCount)
                    objXls.SetCell(strPageCell, intPage)
                End If

                ' 明細
                For intCol = 0 To objDgv.Columns.Count - 1
                    ' Mod binds tighter than +, so the sheet row is intStartRow plus the offset
                    ' within the page: with intStartRow 5 and intPageRows 30, grid row 31 lands on
                    ' page 2 at sheet row 6.
                    objXls.SetCell(Get_CellName(intStartRow + intRow Mod intPageRows, intStartCol + intCol), objDgv.Rows(intRow).Cells(intCol).Value)
                Next
            Next

            ' This runs once after the loop, so these cells land on whichever page was added last.
            Put_Crit(objXls, strCrit2, intCrit2Count)

            objXls.PrintOut(strPrinterName2)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "帳票エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try

        Return 0
    End Function

    ' "セル,値" の 1～intCount を書く
    Private Sub Put_Crit(ByVal objXls As VBReport.XlsReportCtrl.XlsReportCtrl, ByVal strCrit() As String, ByVal intCount As Integer)
        Dim i As Integer
        Dim intPos As Integer

        ' Entries start at index 1, so index 0 of the array is never read; each entry is split at
        ' its first comma, so the value part may itself contain commas.
        For i = 1 To intCount
            intPos = strCrit(i).IndexOf(",")
            objXls.SetCell(strCrit(i).Substring(0, intPos), strCrit(i).Substring(intPos + 1))
        Next
    End Sub

    ' 行(1から)と列(0がA)からセル名を作る
    Private Function Get_CellName(ByVal intRow As Integer, ByVal intCol As Integer) As String
        Dim strCol As String = ""

        ' This is bijective base 26: shift to 1-based so that A is 1 and Z is 26, then peel
        ' letters off from the right. Column 27 becomes 28, giving B and then A, so row 6 yields
        ' AB6.
        intCol = intCol + 1
        Do While intCol > 0
            strCol = Chr(65 + (intCol - 1) Mod 26) & strCol
            intCol = (intCol - 1) \ 26
        Loop
        Return strCol & intRow.ToString()
    End Function
End Module
