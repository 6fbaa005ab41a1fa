''' <summary>
''' Downloads one URL to a local file with WebClient and reports the outcome as a string: empty on
''' success, the exception message on failure. On failure any file at the target path is deleted,
''' including a file that existed there before the call.
''' </summary>
Module basHTTP
    '
    ' =============================================================================
    ' 機能      : ファイルのダウンロード
    '
    ' 引き数    : strURL-ダウンロード元、strFileName-保存先
    ' 返り値    : "" -成功、失敗時はエラーメッセージ
    ' 備考      : 失敗時は書きかけの保存先を残さない
    '
    Public Function DownLoadFile_VBOnly(ByVal strURL As String, ByVal strFileName As String) As String
        Try
            Using clsWWW As New System.Net.WebClient
                clsWWW.DownloadFile(strURL, strFileName)
            End Using
        Catch ex As Exception
            If System.IO.File.Exists(strFileName) Then
                System.IO.File.Delete(strFileName)
            End If
            Return ex.Message
        End Try

        Return ""
    End Function
End Module
