' 帳票コントロールの代わり(スタブ)
' 実物の Excel 帳票コントロールは入手できないため、DGV2EXCEL3 が呼ぶメンバーだけを持つ。
' テンプレート(.xls)を NPOI で開いて頁ごとにシートを複写し、セルに値を書く。
' プリンタは再現せず、印刷の代わりに完成したブックを .xls ファイルに書き出す
' (TempPath があればそこへ、なければ一時フォルダへ)。
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace XlsReportCtrl

    Public Enum xlCtrlMode
        runMode_Develop
    End Enum

    Public Class XlsReportCtrl
        Inherits System.Windows.Forms.Control

        Public Property CtrlMode As xlCtrlMode = xlCtrlMode.runMode_Develop
        Public Property TempPath As String = ""

        Private objBook As HSSFWorkbook
        Private intTemplate As Integer
        Private objPage As ISheet
        Private strTemplateName As String

        ' 実行時は画面に出さない
        Public Sub New()
            Me.Visible = False
        End Sub

        ' テンプレートを開く
        Public Sub OpenTemplate(ByVal strFile As String, ByVal strSheet As String)
            Using fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
                objBook = New HSSFWorkbook(fs)
            End Using
            intTemplate = objBook.GetSheetIndex(strSheet)
            If intTemplate < 0 Then
                Throw New ArgumentException("シート " & strSheet & " がありません。")
            End If
            strTemplateName = Path.GetFileNameWithoutExtension(strFile)
            objPage = Nothing
        End Sub

        ' テンプレートのシートを複写して新しい頁にする
        Public Sub AddPage()
            objPage = objBook.CloneSheet(intTemplate)
            objBook.SetSheetName(objBook.GetSheetIndex(objPage), (objBook.NumberOfSheets - 1).ToString())
        End Sub

        ' 今の頁のセル(例: "C2")に値を書く
        Public Sub SetCell(ByVal strCell As String, ByVal objValue As Object)
            Dim ref As New CellReference(strCell)
            Dim row As IRow = objPage.GetRow(ref.Row)
            Dim cell As ICell

            If row Is Nothing Then
                row = objPage.CreateRow(ref.Row)
            End If
            cell = row.GetCell(ref.Col)
            If cell Is Nothing Then
                cell = row.CreateCell(ref.Col)
            End If

            If TypeOf objValue Is Integer OrElse TypeOf objValue Is Double OrElse TypeOf objValue Is Decimal Then
                cell.SetCellValue(Convert.ToDouble(objValue))
            ElseIf objValue Is Nothing OrElse IsDBNull(objValue) Then
                cell.SetCellValue("")
            Else
                cell.SetCellValue(objValue.ToString())
            End If
        End Sub

        ' 印刷の代わりにブックをファイルへ書き出す(返り値: 書き出したファイル)
        Public Function PrintOut(ByVal strPrinterName As String) As String
            Dim strDir As String = If(String.IsNullOrEmpty(TempPath), Path.GetTempPath(), TempPath)
            Dim strFile As String = Path.Combine(strDir, strTemplateName & "_" & Date.Now.ToString("yyyyMMddHHmmssfff") & ".xls")

            If objPage Is Nothing Then
                Throw New InvalidOperationException("印刷する頁がありません。")
            End If
            objBook.RemoveSheetAt(intTemplate)
            Using fs As New FileStream(strFile, FileMode.Create, FileAccess.Write)
                objBook.Write(fs)
            End Using
            Return strFile
        End Function
    End Class

End Namespace
