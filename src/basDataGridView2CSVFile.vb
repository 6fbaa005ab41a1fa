Imports System.IO

Module basDataGridView2CSVFile
    '
    ' =============================================================================
    ' 機能      : データグリッドビューの内容をCSVファイルに出力する
    '
    ' 引き数    : objDgv-グリッド、strFileName-出力ファイル
    ' 返り値    : 0-正常、-1-異常
    ' 機能説明  : 見出しを1行目に、各行を Set_Line_Data で作成して Shift-JIS で出力する
    ' 備考      : 既存のファイルには追記する
    '
    Public Function DGV2CSV(ByVal objDgv As DataGridView, ByVal strFileName As String) As Integer
        Dim intwX As Integer
        Dim intwY As Integer
        Dim strHeader As String = ""

        Try
            ' The file opens in append mode with code page 932 (Shift-JIS), and every call writes
            ' a header line, so appending to an existing file puts another header above the new
            ' rows.
            Using sw As New StreamWriter(strFileName, True, System.Text.Encoding.GetEncoding(932))
                ' 見出し
                For intwX = 0 To objDgv.Columns.Count - 1
                    If intwX > 0 Then
                        strHeader = strHeader & ","
                    End If
                    strHeader = strHeader & objDgv.Columns(intwX).HeaderText
                Next
                sw.WriteLine(strHeader)

                ' データ
                For intwY = 0 To objDgv.Rows.Count - 1
                    sw.WriteLine(Set_Line_Data(objDgv, intwY))
                Next
            End Using
        Catch ex As Exception
            ' Any failure, such as a locked or unwritable file, returns -1 with no message; lines
            ' written before the error stay in the file because disposing the writer flushes them.
            Return -1
        End Try

        Return 0
    End Function
End Module
