Imports System.IO
Imports System.Text

Module basNetKyoutuu
    '
    ' =============================================================================
    ' 機能      : 共通処理(パス、ファイル、INIファイル、日付変換)
    '
    ' 備考      : INIファイルの読み書きはWindows APIと同じ動きをマネージコードで行う
    '

    '
    ' =============================================================================
    ' 機能      : 実行ファイルのフォルダを取得する
    '
    ' 返り値    : フォルダ(末尾の区切りなし)
    '
    Public Function Get_AppPath() As String
        ' Trimming both slash kinds lets callers append "\" and a name without doubling the
        ' separator, as Get_INIFile does.
        Return Application.StartupPath.TrimEnd("\"c, "/"c)
    End Function

    '
    ' =============================================================================
    ' 機能      : 実行ファイルのフォルダを取得する
    '
    ' 返り値    : フォルダ(末尾の区切りなし)
    '
    Public Function Get_AppPath2() As String
        Return Get_AppPath()
    End Function

    '
    ' =============================================================================
    ' 機能      : 実行ファイル名(拡張子なし)を取得する
    '
    ' 返り値    : ファイル名
    '
    Public Function Get_AppExeName2() As String
        Return Path.GetFileNameWithoutExtension(Application.ExecutablePath)
    End Function

    '
    ' =============================================================================
    ' 機能      : INIファイル名(実行ファイルと同じフォルダ、同じ名前)を取得する
    '
    ' 返り値    : INIファイルのパス
    '
    Public Function Get_INIFile() As String
        ' An executable named app.exe gets app.ini in the same folder, so renaming the executable
        ' switches to a different INI file.
        Return Get_AppPath2() & "\" & Get_AppExeName2() & ".ini"
    End Function

    '
    ' =============================================================================
    ' 機能      : コマンドライン引数を取得する
    '
    ' 返り値    : 実行ファイル以降の引数(なければ "")
    '
    Public Function Get_CommandLine() As String
        Dim strArgs() As String = Environment.GetCommandLineArgs()

        ' Index 0 is the executable path, so a single element means there are no arguments.
        If strArgs.Length <= 1 Then
            Return ""
        End If
        ' Arguments are rejoined with single spaces and without their original quotes, so one
        ' argument that contained a space can no longer be told apart from two.
        Return String.Join(" ", strArgs, 1, strArgs.Length - 1)
    End Function

    '
    ' =============================================================================
    ' 機能      : ファイルの存在確認
    '
    ' 返り値    : True-あり、False-なし
    '
    Public Function File_Found(ByVal strPath As String) As Boolean
        Return File.Exists(strPath)
    End Function

    '
    ' =============================================================================
    ' 機能      : 保存ファイル名の指定(SaveFileDialog)
    '
    ' 返り値    : 指定されたファイル名、キャンセル時は ""
    '
    Public Function Save_FileName(ByVal strDefaultName As String, ByVal strInitDir As String, ByVal strFilter As String, ByVal strTitle As String) As String
        ' OverwritePrompt is off, so choosing an existing file brings up no confirmation.
        Return Show_FileDialog(New SaveFileDialog With {.OverwritePrompt = False}, strDefaultName, strInitDir, strFilter, strTitle)
    End Function

    '
    ' =============================================================================
    ' 機能      : 開くファイル名の指定(OpenFileDialog)
    '
    ' 返り値    : 指定されたファイル名、キャンセル時は ""
    '
    Public Function Get_FileName(ByVal strDefaultName As String, ByVal strInitDir As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Return Show_FileDialog(New OpenFileDialog, strDefaultName, strInitDir, strFilter, strTitle)
    End Function

    ' ファイルダイアログを表示して、選ばれたファイル名を返す
    Private Function Show_FileDialog(ByVal dlg As FileDialog, ByVal strDefaultName As String, ByVal strInitDir As String, ByVal strFilter As String, ByVal strTitle As String) As String
        ' The Using disposes the dialog passed in, so every caller must hand over a fresh
        ' instance, as Save_FileName and Get_FileName do.
        Using dlg
            dlg.FileName = strDefaultName
            dlg.InitialDirectory = strInitDir
            dlg.Filter = strFilter
            dlg.Title = strTitle
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.FileName
            End If
        End Using
        ' This line is reached on Cancel or on any result other than OK.
        Return ""
    End Function

    '
    ' =============================================================================
    ' 機能      : INIファイルの読込み
    '
    ' 返り値    : 取得した文字数
    ' 機能説明  : ファイル、セクション、キーがなければ既定値を返す
    '
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim strValue As String = lpDefault
        Dim strLines() As String
        Dim intSection As Integer
        Dim intKey As Integer

        If File.Exists(lpFileName) Then
            ' The whole file is read on every call, in code page 932, the same encoding
            ' WritePrivateProfileString writes.
            strLines = File.ReadAllLines(lpFileName, Encoding.GetEncoding(932))
            intSection = Find_INI_Section(strLines, lpAppName)
            ' A missing section gives -1, which Find_INI_Key passes through as -1, so the default
            ' is kept.
            intKey = Find_INI_Key(strLines, intSection, lpKeyName)
            If intKey >= 0 Then
                ' Everything after the first '=' is the value, trimmed, so a value may itself
                ' contain '='; quotes and trailing comments are not stripped.
                strValue = strLines(intKey).Substring(strLines(intKey).IndexOf("=") + 1).Trim()
            End If
        End If

        ' At most nSize-1 characters are kept: with nSize 256, a 300-character value comes back as
        ' its first 255 characters.
        If strValue.Length > nSize - 1 Then
            strValue = strValue.Substring(0, nSize - 1)
        End If
        ' The builder is cleared first, so a reused StringBuilder never keeps earlier text.
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return strValue.Length
    End Function

    '
    ' =============================================================================
    ' 機能      : INIファイルの値を取得する(Get_INIFile の INIファイル)
    '
    ' 返り値    : 値、なければ既定値
    '
    Public Function Get_INI_Value(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Dim sb As New StringBuilder()

        ' The capacity doubles as nSize, so any value or default longer than 255 characters comes
        ' back cut.
        sb.Capacity = 256
        GetPrivateProfileString(strSection, strKey, strDefault, sb, sb.Capacity, Get_INIFile())
        Return sb.ToString()
    End Function

    '
    ' =============================================================================
    ' 機能      : INIファイルへの書込み
    '
    ' 返り値    : 1-成功、0-失敗
    ' 機能説明  : ファイル、セクション、キーがなければ作成し、あれば値を置き換える
    '
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lstLines As New List(Of String)
        Dim intSection As Integer
        Dim intKey As Integer
        Dim intPos As Integer
        ' The line is rebuilt as key=value with no spaces, whatever spacing the old line had.
        Dim strLine As String = lpKeyName & "=" & lpString

        Try
            If File.Exists(lpFileName) Then
                lstLines.AddRange(File.ReadAllLines(lpFileName, Encoding.GetEncoding(932)))
            End If

            ' Section and key matches ignore case and surrounding spaces, so [orca] and [ORCA]
            ' count as the same section.
            intSection = Find_INI_Section(lstLines, lpAppName)
            If intSection < 0 Then
                ' セクションを末尾に追加
                lstLines.Add("[" & lpAppName & "]")
                lstLines.Add(strLine)
            Else
                intKey = Find_INI_Key(lstLines, intSection, lpKeyName)
                If intKey >= 0 Then
                    ' Replacing the whole line drops any spacing or trailing text the old line
                    ' held.
                    lstLines(intKey) = strLine
                Else
                    ' セクションの最後のキーの後に追加
                    intPos = intSection + 1
                    ' First walk forward to the next section header or to the end of the file.
                    Do While intPos < lstLines.Count AndAlso Not lstLines(intPos).Trim().StartsWith("[")
                        intPos = intPos + 1
                    Loop
                    ' Then back up over blank lines, so the new key sits right after the last
                    ' nonblank line and the blank separators stay before the next section.
                    ' Example: for [A], x=1, a blank line and [B], the walk stops at index 3,
                    ' backs up to 2 and inserts there, giving [A], x=1, the new key, the blank
                    ' line, [B].
                    Do While intPos > intSection + 1 AndAlso lstLines(intPos - 1).Trim().Length = 0
                        intPos = intPos - 1
                    Loop
                    lstLines.Insert(intPos, strLine)
                End If
            End If

            ' The whole file is rewritten on every call, so each key written costs a full read and
            ' a full write.
            File.WriteAllLines(lpFileName, lstLines, Encoding.GetEncoding(932))
        Catch ex As Exception
            ' Any I/O error is reported as 0 instead of being thrown.
            Return 0
        End Try

        Return 1
    End Function

    ' セクション行の位置(なければ -1)
    Private Function Find_INI_Section(ByVal strLines As IList(Of String), ByVal strSection As String) As Integer
        Dim i As Integer

        For i = 0 To strLines.Count - 1
            ' The first match wins, so a repeated section header hides the later copy.
            If String.Compare(strLines(i).Trim(), "[" & strSection & "]", True) = 0 Then
                Return i
            End If
        Next
        Return -1
    End Function

    ' セクション内のキー行の位置(なければ -1)
    Private Function Find_INI_Key(ByVal strLines As IList(Of String), ByVal intSection As Integer, ByVal strKey As String) As Integer
        Dim i As Integer
        Dim intPos As Integer

        If intSection < 0 Then
            Return -1
        End If
        For i = intSection + 1 To strLines.Count - 1
            ' The scan stops at the next section header, so keys from later sections are never
            ' matched.
            If strLines(i).Trim().StartsWith("[") Then
                Exit For
            End If
            intPos = strLines(i).IndexOf("=")
            ' intPos > 0 skips lines with no '=' and lines that begin with '=', since those have
            ' no key; the first matching key wins.
            If intPos > 0 AndAlso String.Compare(strLines(i).Substring(0, intPos).Trim(), strKey, True) = 0 Then
                Return i
            End If
        Next
        Return -1
    End Function

    '
    ' =============================================================================
    ' 機能      : ORCAの日付(yyyyMMdd)を和暦に変換する
    '
    ' 返り値    : 和暦(例: 昭和50.01.15)、空の時は ""
    ' 備考      : 明治より前、日付でない値はそのまま返す
    '
    Public Function Convert_ORCADate_Wareki2(ByVal strDate As String) As String
        Dim dtDate As Date
        Dim strGengo() As String = {"令和", "平成", "昭和", "大正", "明治"}
        ' Both arrays run newest first and pair up by index; VB date literals are month/day/year,
        ' so each entry is an era's first day.
        Dim dtStart() As Date = {#5/1/2019#, #1/8/1989#, #12/25/1926#, #7/30/1912#, #9/8/1868#}
        Dim i As Integer

        strDate = strDate.Trim()
        ' An empty or blank input fails to parse and comes back as the trimmed text, which is "".
        If Not Date.TryParseExact(strDate, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtDate) Then
            Return strDate
        End If

        For i = 0 To strGengo.Length - 1
            ' The first era whose start is on or before the date wins; a date earlier than the
            ' last entry falls through and comes back unchanged.
            If dtDate >= dtStart(i) Then
                ' The era year counts from 1: a date in 2020 gives 2020-2019+1, so 令和02, and dates
                ' in an era's first year show 01.
                Return strGengo(i) & (dtDate.Year - dtStart(i).Year + 1).ToString("00") & dtDate.ToString(".MM.dd")
            End If
        Next
        Return strDate
    End Function

End Module
