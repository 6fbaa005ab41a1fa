''' <summary>
''' Holds the ORCA PostgreSQL connection settings, the shared Npgsql objects, and code/name lists
''' read from tbl_syskanri. Get_Sys_ORCA2 and Put_Sys_ORCA2 move the settings between the INI file's
''' [ORCA] section and the public fields, and Create_Connection_Npgsql builds a connection string
''' from those same fields. Each list loader queries tbl_syskanri by management code into 1-based
''' arrays and returns the row count. The name lookups search those arrays only up to the matching
''' count field, so the caller must store each loader's result there first. Every query runs on
''' NpgsqlConn, which must already be open.
''' </summary>
Module basORCA2
    '
    ' =============================================================================
    ' 機能      : ORCA(PostgreSQL)への接続と、マスタ一覧の取得
    '
    ' 備考      : 接続はフォームで1本だけ開き、NpgsqlConn を共用する
    '             一覧は 1 から始まる配列に格納し、件数を返す
    '

    ' ■ ORCA接続設定(INIファイルの [ORCA] セクション)
    Public strORCAIPAddress As String = ""
    ''' <summary>
    ''' These initial values match the defaults Get_Sys_ORCA2 uses when a key is missing.
    ''' </summary>
    Public strORCAPort As String = "5432"
    Public strORCADBName As String = "orca"
    Public strORCAUser As String = "orca"
    Public strORCAPassword As String = ""

    ' ■ Npgsql
    Public strNpgsqlConnection As String
    ''' <summary>
    ''' Execute_QueryNpgSQL and Get_SysKanri both run on this connection, and neither one opens it.
    ''' </summary>
    Public NpgsqlConn As Npgsql.NpgsqlConnection
    ''' <summary>
    ''' Execute_QueryNpgSQL reuses this object and only sets its connection and text, so it must
    ''' already hold a command.
    ''' </summary>
    Public NpgsqlCmd As Npgsql.NpgsqlCommand
    ''' <summary>
    ''' After a successful intMode 1 call this holds the current result set; the next call closes
    ''' it, and after a failure it is Nothing.
    ''' </summary>
    Public NpgsqlDataRdr As Npgsql.NpgsqlDataReader
    Public NpgsqlConnOpen As Boolean = False

    ' ■ 診療科
    Public strORCAKaCode() As String
    Public strORCAKaName() As String
    ''' <summary>
    ''' ORCA_Get_Ka_Data does not set this; the caller must store its return value here before
    ''' ORCA_Get_KaName can find anything, and the doctor and appointment-content counts work the
    ''' same way.
    ''' </summary>
    Public intORCAKaCount As Integer
    ' ■ 医師
    Public strORCADoctorCode() As String
    Public strORCADoctorName() As String
    Public intORCADoctorCount As Integer
    ' ■ 予約内容
    Public strORCAYoyakuDetailCode() As String
    Public strORCAYoyakuDetailName() As String
    Public intORCAYoyakuDetailCount As Integer
    ' ■ 診療内容、連絡(件数のみ)
    Public intORCAYoyakuNaiyoCount As Integer
    Public intORCAYoyakuRenrakuCount As Integer

    ' tbl_syskanri の管理コード
    Private Const KANRICD_KA As String = "1005"             ' 診療科
    Private Const KANRICD_DOCTOR As String = "1010"         ' 医師
    Private Const KANRICD_YYKKBN As String = "5001"         ' 予約内容
    Private Const KANRICD_SRYNAIYO As String = "5002"       ' 診療内容
    Private Const KANRICD_RENRAKU As String = "5003"        ' 連絡

    '
    ' =============================================================================
    ' 機能      : ORCA接続設定の取得(INIファイル)
    '
    ' 返り値    : 0
    '
    Public Function Get_Sys_ORCA2() As Integer
        strORCAIPAddress = Get_INI_Value("ORCA", "IPAddress", "")
        strORCAPort = Get_INI_Value("ORCA", "Port", "5432")
        strORCADBName = Get_INI_Value("ORCA", "DBName", "orca")
        strORCAUser = Get_INI_Value("ORCA", "User", "orca")
        strORCAPassword = Get_INI_Value("ORCA", "Password", "")

        Return 0
    End Function

    '
    ' =============================================================================
    ' 機能      : ORCA接続設定の保存(INIファイル)
    '
    ' 返り値    : 0-成功、-1-失敗
    '
    Public Function Put_Sys_ORCA2() As Integer
        Dim strFName As String = Get_INIFile()
        Dim intRet As Integer = 1

        ' And on 1/0 results stays 1 only if every write returns 1; because And, unlike AndAlso,
        ' evaluates both sides, each later write is still attempted after a failure, and each
        ' write rereads and rewrites the file.
        intRet = intRet And WritePrivateProfileString("ORCA", "IPAddress", strORCAIPAddress, strFName)
        intRet = intRet And WritePrivateProfileString("ORCA", "Port", strORCAPort, strFName)
        intRet = intRet And WritePrivateProfileString("ORCA", "DBName", strORCADBName, strFName)
        intRet = intRet And WritePrivateProfileString("ORCA", "User", strORCAUser, strFName)
        intRet = intRet And WritePrivateProfileString("ORCA", "Password", strORCAPassword, strFName)

        Return If(intRet = 1, 0, -1)
    End Function

    '
    ' =============================================================================
    ' 機能      : Npgsqlの接続文字列を作成する
    '
    ' 返り値    : 接続文字列
    '
    Public Function Create_Connection_Npgsql() As String
        Dim csb As New Npgsql.NpgsqlConnectionStringBuilder()

        csb.Host = strORCAIPAddress
        ' Integer.Parse throws on an empty or non-numeric port, and nothing here catches it.
        csb.Port = Integer.Parse(strORCAPort)
        csb.Database = strORCADBName
        csb.Username = strORCAUser
        csb.Password = strORCAPassword

        Return csb.ConnectionString
    End Function

    '
    ' =============================================================================
    ' 機能      : SQLの実行
    '
    ' 引き数    : strSQL-SQL、intMode-1:検索(結果は NpgsqlDataRdr)
    ' 返り値    : 0-成功、-1-失敗
    ' 備考      : 前の検索のリーダーが開いていれば閉じてから実行する
    '
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        Try
            ' Npgsql allows only one open reader per connection, so a reader left open would make
            ' the next ExecuteReader fail.
            If NpgsqlDataRdr IsNot Nothing AndAlso Not NpgsqlDataRdr.IsClosed Then
                NpgsqlDataRdr.Close()
            End If

            NpgsqlCmd.Connection = NpgsqlConn
            NpgsqlCmd.CommandText = strSQL
            ' Only intMode 1 executes the command; for any other value the text is set and 0 is
            ' returned.
            If intMode = 1 Then
                NpgsqlDataRdr = NpgsqlCmd.ExecuteReader()
            End If
        Catch ex As Exception
            ' Clearing the reader means callers that test it afterwards see no stale result.
            NpgsqlDataRdr = Nothing
            MessageBox.Show(ex.Message, "SQLエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try

        Return 0
    End Function

    '
    ' =============================================================================
    ' 機能      : tbl_syskanri からコードと名称の一覧を取得する
    '
    ' 返り値    : 件数(配列は 1 から)
    '
    Private Function Get_SysKanri(ByVal strKanriCd As String, ByRef strCode() As String, ByRef strName() As String) As Integer
        Dim intCount As Integer = 0
        Dim lstCode As New List(Of String)
        Dim lstName As New List(Of String)

        ' The management code is passed as a parameter rather than spliced into the SQL, and rows
        ' come back sorted by kbncd; query errors are not caught here and reach the caller.
        Using cmd As New Npgsql.NpgsqlCommand("SELECT kbncd, kanritbl FROM tbl_syskanri WHERE kanricd = @kanricd ORDER BY kbncd", NpgsqlConn)
            cmd.Parameters.AddWithValue("kanricd", strKanriCd)
            Using rdr As Npgsql.NpgsqlDataReader = cmd.ExecuteReader()
                Do While rdr.Read()
                    lstCode.Add(rdr("kbncd").ToString.Trim)
                    lstName.Add(rdr("kanritbl").ToString.Trim)
                Loop
            End Using
        End Using

        intCount = lstCode.Count
        ' A blank slot at index 0 makes the arrays 1-based: three rows give arrays of length 4 and
        ' a return value of 3.
        lstCode.Insert(0, "")
        lstName.Insert(0, "")
        strCode = lstCode.ToArray()
        strName = lstName.ToArray()

        Return intCount
    End Function

    ' 配列からコードの名称を探す(なければ "")
    Private Function Find_Name(ByVal strCode() As String, ByVal strName() As String, ByVal intCount As Integer, ByVal strKey As String) As String
        Dim i As Integer

        For i = 1 To intCount
            ' The comparison is exact and case-sensitive, against the trimmed kbncd values.
            If strCode(i) = strKey Then
                Return strName(i)
            End If
        Next
        Return ""
    End Function

    ' 診療科一覧
    Public Function ORCA_Get_Ka_Data() As Integer
        Return Get_SysKanri(KANRICD_KA, strORCAKaCode, strORCAKaName)
    End Function

    ' 診療科名(一覧から)
    Public Function ORCA_Get_KaName(ByVal strCode As String) As String
        Return Find_Name(strORCAKaCode, strORCAKaName, intORCAKaCount, strCode)
    End Function

    ' 医師一覧
    Public Function ORCA_Get_Doctor() As Integer
        Return Get_SysKanri(KANRICD_DOCTOR, strORCADoctorCode, strORCADoctorName)
    End Function

    '
    ' =============================================================================
    ' 機能      : 医師名(一覧から)
    '
    ' 引き数    : strCode-先頭の1文字を除いた医師コード(Set_Data から)
    ' 返り値    : 医師名、なければ ""
    '
    Public Function ORCA_Get_Doctor_Name(ByVal strCode As String) As String
        Dim i As Integer

        For i = 1 To intORCADoctorCount
            ' The stored code's first character is dropped before comparing, so a stored X123
            ' matches strCode 123; empty codes are skipped because Substring(1) on an empty string
            ' throws.
            If strORCADoctorCode(i).Length > 0 AndAlso strORCADoctorCode(i).Substring(1) = strCode Then
                Return strORCADoctorName(i)
            End If
        Next
        Return ""
    End Function

    ' 予約内容一覧
    Public Function ORCA_Get_Yoyaku_Detail() As Integer
        Return Get_SysKanri(KANRICD_YYKKBN, strORCAYoyakuDetailCode, strORCAYoyakuDetailName)
    End Function

    ' 予約内容名(一覧から)
    Public Function ORCA_Get_Yoyaku_Detail_Name(ByVal strCode As String) As String
        Return Find_Name(strORCAYoyakuDetailCode, strORCAYoyakuDetailName, intORCAYoyakuDetailCount, strCode)
    End Function

    ' 診療内容の件数
    Public Function ORCA_Get_Yoyaku_Naiyo() As Integer
        Dim strCode() As String = Nothing
        Dim strName() As String = Nothing

        ' The lists are loaded into locals and then discarded, so only the count survives.
        Return Get_SysKanri(KANRICD_SRYNAIYO, strCode, strName)
    End Function

    ' 連絡の件数
    Public Function ORCA_Get_Yoyaku_Renraku() As Integer
        Dim strCode() As String = Nothing
        Dim strName() As String = Nothing

        Return Get_SysKanri(KANRICD_RENRAKU, strCode, strName)
    End Function

End Module
