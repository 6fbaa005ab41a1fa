''' <summary>
''' Get_Sys and Put_Sys each build the INI file path from the executable's folder and name, so the
''' file sits beside the program and shares its base name.
''' </summary>
Module basORCA_YoyakuShow
    ''' <summary>
    ''' iniファイル情報を取得
    ''' </summary>
    ''' <returns>0 = 成功 / -1 = 失敗</returns>
    Public Function Get_Sys() As Integer
        Dim rtn As Integer = 0

        Dim sPath As String
        Dim sINIFile As String

        '実行ファイルのPATH取得 
        sPath = basNetKyoutuu.Get_AppPath2()
        ' Adds a trailing separator before the file name is appended, so a folder App with exe
        ' name Foo gives App\Foo.ini instead of AppFoo.ini.
        If Not sPath.EndsWith("\") Then
            sPath = sPath & "\"
        End If

        'INIファイルのPATHとファイル名設定
        '********************************
        sINIFile = sPath & basNetKyoutuu.Get_AppExeName2() & ".ini"

        ' rtn is only set where it is declared, so this returns 0.
        Return rtn
    End Function

    ''' <summary>
    ''' iniファイル情報を更新
    ''' </summary>
    ''' <returns>0 = 成功 / -1 = 失敗</returns>
    Public Function Put_Sys() As Integer
        Dim rtn As Integer = 0

        Dim sPath As String
        Dim sINIFile As String

        '実行ファイルのPATH取得
        sPath = basNetKyoutuu.Get_AppPath2()
        ' Same separator rule as Get_Sys, so both functions resolve the same INI path.
        If Not sPath.EndsWith("\") Then
            sPath = sPath & "\"
        End If

        'INIファイルのPATHとファイル名設定
        '********************************
        sINIFile = sPath & basNetKyoutuu.Get_AppExeName2() & ".ini"

        Return rtn
    End Function
End Module
