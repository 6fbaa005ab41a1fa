Imports System.Text

Module basKaniPass
    '
    ' =============================================================================
    ' 機能      : かんたんパスワード(試用期間とパスワード登録)
    '
    ' 備考      : 初回起動日、このインストールのコード、登録したパスワードを
    '             INIファイルの [KaniPass] セクションに記録する
    '             パスワードは起動の度に、製品IDとコードのハッシュと照合する
    '
    Public intFreeDay As Integer                ' フリー期間(日)
    ''' <summary>
    ''' Both IDs are joined in front of the install code to form the hashed text, so changing either
    ''' one changes every valid password.
    ''' </summary>
    Public strProductID1 As String = ""         ' プロダクトID
    Public strProductID2 As String = ""         ' プロダクトID
    ''' <summary>
    ''' Only 0 selects MD5; any other value selects SHA256, which makes the password 64 hex
    ''' characters instead of 32.
    ''' </summary>
    Public intPassHoushiki As Integer           ' 暗号方式(0:MD5 1:SHA256)
    Public strMemberHP As String = ""           ' メンバーページ
    ''' <summary>
    ''' frmKaniPass sets this at load, and Put_KaniPass sets it to 1 after a successful
    ''' registration.
    ''' </summary>
    Public intUserComplet As Integer = 0        ' 1-登録済み、0-試用期間内、-1-試用期間終了

    Public strKaniStartDay As String = ""       ' 初回起動日(yyyyMMdd)
    ''' <summary>
    ''' The code is eight upper-case hex characters taken from a new GUID on first run, and it is
    ''' the only per-install input to the password hash.
    ''' </summary>
    Public strKaniCode As String = ""           ' このインストールのコード

    '
    ' =============================================================================
    ' 機能      : 試用情報の取得(初回は起動日とコードを記録する)
    '
    ' 返り値    : 0-成功、-1-失敗
    '
    Public Function Get_KaniPass_INI() As Integer
        Dim strFName As String = Get_INIFile()

        strKaniStartDay = Get_INI_Value("KaniPass", "StartDay", "")
        strKaniCode = Get_INI_Value("KaniPass", "Code", "")

        ' Values are written only when missing, so the start day and code stay fixed once stored;
        ' if a write fails the function returns -1, but the in-memory value is already set.
        If strKaniStartDay.Length = 0 Then
            strKaniStartDay = Date.Today.ToString("yyyyMMdd")
            If WritePrivateProfileString("KaniPass", "StartDay", strKaniStartDay, strFName) = 0 Then
                Return -1
            End If
        End If
        If strKaniCode.Length = 0 Then
            strKaniCode = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
            If WritePrivateProfileString("KaniPass", "Code", strKaniCode, strFName) = 0 Then
                Return -1
            End If
        End If

        Return 0
    End Function

    '
    ' =============================================================================
    ' 機能      : 試用期間の残り日数
    '
    ' 返り値    : 残り日数(0以下は期間終了)
    '
    Public Function Get_FreeDay_Zan(ByVal strStartDay As String, ByVal dtToday As Date) As Integer
        Dim dtStart As Date

        ' 読めない日付、今日より後の日付は期間終了とする
        If Not Date.TryParseExact(strStartDay, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtStart) OrElse dtStart > dtToday.Date Then
            Return 0
        End If
        ' Example: with intFreeDay 30 and a start ten days ago the result is 20; on the start day
        ' itself the full 30 remain, and on day 30 it reaches 0, which callers treat as ended.
        Return intFreeDay - (dtToday.Date - dtStart).Days
    End Function

    '
    ' =============================================================================
    ' 機能      : 登録済みの確認(記録したパスワードを照合する)
    '
    ' 返り値    : True-登録済み
    '
    Public Function Check_KaniPass_Touroku() As Boolean
        ' This relies on strKaniCode, so Get_KaniPass_INI must run first; with an empty code the
        ' check always fails.
        Return Check_KaniPass(Get_INI_Value("KaniPass", "Password", ""), strKaniCode)
    End Function

    '
    ' =============================================================================
    ' 機能      : パスワードの照合
    '
    ' 返り値    : True-正しい、False-誤り
    '
    Public Function Check_KaniPass(ByVal strPassword As String, ByVal strCode As String) As Boolean
        If strPassword.Trim().Length = 0 OrElse strCode.Length = 0 Then
            Return False
        End If
        ' The comparison ignores case after trimming, so a password typed in lower case or with
        ' surrounding spaces still matches the upper-case hex hash.
        Return String.Compare(strPassword.Trim(), Create_KaniPass_Hash(strCode), True) = 0
    End Function

    '
    ' =============================================================================
    ' 機能      : パスワードの登録(照合できた時だけ記録する)
    '
    ' 返り値    : 0-登録、-1-パスワード誤り
    '
    Public Function Put_KaniPass(ByVal strPassword As String) As Integer
        If Not Check_KaniPass(strPassword, strKaniCode) Then
            Return -1
        End If
        ' The trimmed text is stored, and Check_KaniPass_Touroku compares it again on every start.
        WritePrivateProfileString("KaniPass", "Password", strPassword.Trim(), Get_INIFile())
        intUserComplet = 1
        Return 0
    End Function

    ' 製品IDとコードのハッシュ(16進)
    Private Function Create_KaniPass_Hash(ByVal strCode As String) As String
        ' ASCII encoding turns any non-ASCII character in the IDs or code into '?', so such
        ' characters all hash alike.
        Dim bytData() As Byte = Encoding.ASCII.GetBytes(strProductID1 & strProductID2 & strCode)
        Dim bytHash() As Byte

        If intPassHoushiki = 0 Then
            Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
                bytHash = md5.ComputeHash(bytData)
            End Using
        Else
            Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
                bytHash = sha.ComputeHash(bytData)
            End Using
        End If

        ' BitConverter produces upper-case byte pairs separated by hyphens; removing the hyphens
        ' leaves plain hex, 32 characters for MD5 or 64 for SHA256.
        Return BitConverter.ToString(bytHash).Replace("-", "")
    End Function

End Module
