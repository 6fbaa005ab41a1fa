Imports System.Windows.Forms
Imports System.Text

Module basMAP
    '
    ' =============================================================================
    ' 機能      : Google Map制御のプログラム
    '
    ' 返り値    : 
    ' 機能説明  : 
    '
    ' 対象      :
    '
    '
    ' 備考      :
    '
    ' UPDATE    :
    '
    Public intMapType As Integer = 1
    ''' <summary>
    ''' The program that Show_MAP launches with the map URL as its argument; it is read from and
    ''' written to the INI key MAP/EXEName.
    ''' </summary>
    Public strMAPExeName As String
    Public blnMAPSettingIni As Boolean = True

    ''' <summary>
    ''' Base search URLs; the URL-encoded address is appended directly after the trailing query
    ''' parameter.
    ''' </summary>
    Public strGoogleMap_Par As String = "http://www.google.co.jp/maps?hl=ja&tab=wl&q="
    Public strYahooMap_Par As String = "http://search.map.yahoo.co.jp/search?p="
    Public strBingMap_Par As String = "http://www.bing.com/maps/?where1="
    '
    ' =============================================================================
    ' 機能      : Map呼出し用パラメータ作成処理(外部フォルダでのMAP呼出し)
    '
    ' 引き数    : strWAdd-アドレス、intMapType-MPAタイプ
    ' 返り値    : Map呼出し用パラメータ
    ' 機能説明  :
    ' 備考      :
    '
    '
    Public Function Create_MAP_Par(ByVal strWAdd As String, ByVal intMapType As Integer) As String
        ' Types 1, 2 and 3 select Google, Yahoo and Bing; any other value returns an empty string.
        Dim strRtn As String = ""
        Dim strAdd As String
        '
        If intMapType = 1 Then
            ' UrlEncode uses UTF-8 and turns spaces into "+", e.g. "Tokyo Station" appended to the
            ' Google base gives "...&q=Tokyo+Station".
            strAdd = System.Web.HttpUtility.UrlEncode(strWAdd)
            strRtn = strGoogleMap_Par & strAdd             ' Google Map
        ElseIf intMapType = 2 Then    ' Yahoo Map
            strAdd = System.Web.HttpUtility.UrlEncode(strWAdd)
            ' The Yahoo URL also gets empty ac and gc parameters after the address.
            strRtn = strYahooMap_Par & strAdd & "&ac=&gc="
        ElseIf intMapType = 3 Then    ' Bing Map
            strAdd = System.Web.HttpUtility.UrlEncode(strWAdd)
            strRtn = strBingMap_Par & strAdd
        End If

        Return strRtn
    End Function

    '
    ' =============================================================================
    ' 機能      : マップ設定の取得処理
    '
    ' 返り値    : 0
    ' 機能説明  : 
    '
    ' 対象      :
    '
    '
    ' 備考      : 
    '
    ' UPDATE    : 
    '
    Public Function Get_Sys_MAP() As Integer
        ' Returns 0 and reads nothing; the INI variant does the actual loading.
        Get_Sys_MAP = 0

    End Function

    '
    ' =============================================================================
    ' 機能      : マップ設定の取得処理(INIファイル)
    '
    ' 返り値    : 0
    ' 機能説明  : INIファイルより、マップの種類と起動するアプリケーションを取得する
    '
    ' 対象      :
    '
    '
    ' 備考      : 
    '
    ' UPDATE    : 
    '
    Public Function Get_Sys_MAP_INI() As Integer
        Dim ret As Integer
        Dim sb As New StringBuilder()
        Dim strFName As String

        Get_Sys_MAP_INI = 0

        sb.Capacity = 256
        strFName = Application.StartupPath
        If Not strFName.EndsWith("\") Then
            strFName = strFName + "\"
        End If
        ' The INI file sits in the startup folder and is named after the executable, e.g. prog.exe
        ' uses prog.ini; Put_Sys_MAP_INI builds the same path.
        strFName = strFName + Get_AppExeName2() + ".ini"
        ' マップの種類
        ret = GetPrivateProfileString("MAP", "Type", "0", sb, _
                                        sb.Capacity, strFName)
        ' A missing key yields the default "0", which matches no map type in Show_MAP; non-numeric
        ' text makes Integer.Parse throw, and nothing here catches it.
        intMapType = Integer.Parse(sb.ToString())

        ' 起動するマップアプリケーション 
        ret = GetPrivateProfileString("MAP", "EXEName", "", sb, _
                                        sb.Capacity, strFName)
        ' An absent EXEName gives an empty string, which makes Process.Start in Show_MAP fail, so
        ' that method returns -1.
        strMAPExeName = sb.ToString()

    End Function

    '
    ' =============================================================================
    ' 機能      : マップ設定の保存処理
    '
    ' 返り値    : 0
    ' 機能説明  : 
    '
    ' 対象      :
    '
    '
    ' 備考      : 
    '
    ' UPDATE    : 
    '
    Public Function Put_Sys_MAP() As Integer
        ' Returns 0 and writes nothing; Put_Sys_MAP_INI does the actual saving.
        Put_Sys_MAP = 0

    End Function

    '
    ' =============================================================================
    ' 機能      : マップ設定の保存処理(INIファイル)
    '
    ' 返り値    : 0
    ' 機能説明  : INIファイルへ、マップの種類と起動するアプリケーションを書き込む
    '
    ' 対象      :
    '
    '
    ' 備考      : 
    '
    ' UPDATE    : 
    '
    Public Function Put_Sys_MAP_INI() As Integer
        Dim ret As Integer
        Dim sb As New StringBuilder()
        Dim strFName As String

        Put_Sys_MAP_INI = 0

        sb.Capacity = 256
        strFName = Application.StartupPath
        If Not strFName.EndsWith("\") Then
            strFName = strFName + "\"
        End If
        strFName = strFName + Get_AppExeName2() + ".ini"
        ' マップの種類
        ret = WritePrivateProfileString("MAP", "Type", intMapType.ToString, strFName)
        ' 起動するマップアプリケーション 
        ret = WritePrivateProfileString("MAP", "EXEName", strMAPExeName, strFName)

    End Function

    '
    ' =============================================================================
    ' 機能      : MAPを表示する
    '
    ' 返り値    : 0-表示、-1-非表示
    ' 機能説明  :
    '             
    ' 対象      :
    '
    '
    ' 備考      :
    '
    ' UPDATE    :
    '
    Public Function Show_MAP(ByVal strWAdd As String) As Integer
        Dim p As New System.Diagnostics.Process
        Dim strAdd As String

        Show_MAP = 0

        Try
            ' With UseShellExecute off, FileName must name an executable, so the map is opened by
            ' running strMAPExeName with the URL as its argument rather than by opening the URL
            ' directly.
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardOutput = False

            p.StartInfo.FileName = strMAPExeName

            'パラメータ作成
            If intMapType = 1 Then
                strAdd = System.Web.HttpUtility.UrlEncode(strWAdd)
                p.StartInfo.Arguments = strGoogleMap_Par & strAdd             ' Google Map
            ElseIf intMapType = 2 Then    ' Yahoo Map
                strAdd = System.Web.HttpUtility.UrlEncode(strWAdd)
                p.StartInfo.Arguments = strYahooMap_Par & strAdd & "&ac=&gc="
            ElseIf intMapType = 3 Then    ' Bing Map
                strAdd = System.Web.HttpUtility.UrlEncode(strWAdd)
                p.StartInfo.Arguments = strBingMap_Par & strAdd
            End If

            p.StartInfo.CreateNoWindow = True
            p.StartInfo.WindowStyle = ProcessWindowStyle.Normal

            p.Start()

        Catch ex As Exception
            ' Any start failure, such as an empty or wrong executable path, returns -1 instead of
            ' raising.
            Show_MAP = -1
        End Try

    End Function

End Module
