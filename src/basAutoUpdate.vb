Imports System.Windows.Forms ' MessageBox

Module basAutoUpdate
    '
    ' =============================================================================
    ' 機能      : オートアップデート
    '             
    ' 返り値    : なし
    ' 機能説明  : 
    '
    ' 対象      :
    '
    ' 備考      :
    '
    ' UPDATE    :2012/12/05 4.4.0.2 起動キーの追加
    Public strUpdateURL As String
    Public strUpdate_Version As String
    ' =============================================================================
    Public Function Auto_Update() As Integer
        ' Returns 0 when already up to date, when the user declines, or when the download succeeds
        ' (the app then restarts); returns 1 when the check throws or the download fails.
        Dim blnChk As Boolean = False
        Dim intRet As Integer = 0

        Try

            ' Check_Update rethrows read errors, so an unreachable page is reported in the Catch
            ' below rather than as up to date.
            blnChk = Check_Update()
            If blnChk = True Then
                If MessageBox.Show("最新版 " + strUpdate_Version + "に更新しますか？", "更新確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    intRet = Download_Update_File()
                    If intRet = 0 Then
                        ' Runs only after the new exe has replaced the old one, so the relaunch
                        ' starts the downloaded version.
                        Application.Restart()
                    End If
                End If
            Else
                MessageBox.Show("最新のバージョンです。", "更新版なし", MessageBoxButtons.OK, MessageBoxIcon.Information)
                intRet = 0
            End If

        Catch ex As Exception
            ' 更新情報のページが読めない時は、最新版とせずにエラーを表示する
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            intRet = 1
        End Try

        Return intRet
    End Function

    Public Function Check_Update() As Boolean
        Dim blnRtn As Boolean = False
        Dim str_Version_All As String = ""
        Dim str_Version As String = String.Format("Ver-{0}", My.Application.Info.Version.ToString())

        Dim intP01 As Integer = 0
        Dim intQ01 As Integer = 0


        intP01 = 0
        intQ01 = 0
        blnRtn = False

        Try
            ' 更新情報のページを文字列で読み込む
            Dim clsWWW As New System.Net.WebClient
            clsWWW.Encoding = System.Text.Encoding.GetEncoding(932) 'shift-jis (codepage:932)
            Dim strText As String = clsWWW.DownloadString(strUpdateURL)
            clsWWW.Dispose()

            intP01 = strText.IndexOf("Ver-", 0)

            If Not intP01 = -1 Then
                intQ01 = strText.IndexOf(" は", intP01)
                str_Version_All = strText.Substring(intP01, (intQ01 - intP01))
            End If
            ' Any difference counts as an update, not only a higher number; an empty result means
            ' no marker was found.
            If str_Version_All.Length > 0 AndAlso Not str_Version_All = str_Version Then
                blnRtn = True
                strUpdate_Version = str_Version_All
            Else
                blnRtn = False
            End If

        Catch ex As Exception
            ' 読込みエラーは呼出し元(Auto_Update)で表示する
            Throw
        End Try
        Return blnRtn
    End Function

    Public Function Download_Update_File() As Integer
        Dim strAppPath As String
        Dim strAppFileName As String
        Dim strTarget As String
        Dim strErrMsg As String
        Dim intRtn As Integer = 0

        strAppFileName = Get_AppExeName2()
        strAppPath = Get_AppPath2() + "\"
        ' The installer URL sits beside the page, e.g. ".../tool.html" becomes ".../tool.exe".
        strTarget = strUpdateURL.Replace(".html", ".exe")
        strErrMsg = ""

        Try
            ' File.Move fails if the target exists, so a leftover .old from an earlier update is
            ' removed first.
            If File_Found(strAppPath + strAppFileName + ".old") = True Then
                ' 旧ファイルがあれば削除
                System.IO.File.Delete(strAppPath + strAppFileName + ".old")
            End If
            ' 現在のAPを退避
            System.IO.File.Move(strAppPath + strAppFileName + ".exe", strAppPath + strAppFileName + ".old")

            ' An empty message from the download means success; anything else is shown to the user
            ' after the saved exe is moved back.
            strErrMsg = basHTTP.DownLoadFile_VBOnly(strTarget, strAppPath + strAppFileName + ".exe")
            If strErrMsg.Length = 0 Then
                intRtn = 0
            Else
                ' ダウンロードエラーであれば旧ファイルを戻す
                System.IO.File.Move(strAppPath + strAppFileName + ".old", strAppPath + strAppFileName + ".exe")
                MessageBox.Show(strErrMsg, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                intRtn = 1
            End If
        Catch ex As Exception
            ' Exceptions here return 1 without a message box.
            intRtn = 1
        End Try
        Return intRtn
    End Function
End Module
