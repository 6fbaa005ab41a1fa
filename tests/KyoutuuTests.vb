' 共通モジュール(INIファイル、和暦)と入力コントロール
Public Class KyoutuuTests

    <Fact>
    Public Sub Ini_DefaultsWhenMissing_AndWritingKeepsTheRest()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "orca_test.ini")
        Dim sb As New Text.StringBuilder(256)

        ' The file is deleted first, so the first read meets a missing file and must return the
        ' default "0".
        File.Delete(strFile)
        Try
            GetPrivateProfileString("MAP", "Type", "0", sb, sb.Capacity, strFile)
            Assert.Equal("0", sb.ToString())

            WritePrivateProfileString("MAP", "Type", "1", strFile)
            WritePrivateProfileString("ORCA", "Port", "5432", strFile)
            WritePrivateProfileString("MAP", "EXEName", "C:\地図\browser.exe", strFile)
            ' Writing Type again replaces the value in place. Key order and the other section stay
            ' as they are, as the next assertion checks line by line.
            WritePrivateProfileString("MAP", "Type", "3", strFile)

            ' The file is read back as code page 932 (Shift_JIS), so the Japanese path must
            ' survive in that encoding.
            Assert.Equal({"[MAP]", "Type=3", "EXEName=C:\地図\browser.exe", "[ORCA]", "Port=5432"}, File.ReadAllLines(strFile, Text.Encoding.GetEncoding(932)))
            ' A key that a section lacks gives the default, and so does a section that does not
            ' exist.
            GetPrivateProfileString("ORCA", "Type", "なし", sb, sb.Capacity, strFile)
            Assert.Equal("なし", sb.ToString())
            GetPrivateProfileString("NONE", "Port", "", sb, sb.Capacity, strFile)
            Assert.Equal("", sb.ToString())
        Finally
            File.Delete(strFile)
        End Try
    End Sub

    <Fact>
    Public Sub Wareki_ChangesEraOnItsFirstDay()
        ' Each era starts on its first day with year 01. The day before keeps the old era, so
        ' 19890107 is still 昭和64. An empty input gives an empty result.
        Assert.Equal("昭和64.01.07", Convert_ORCADate_Wareki2("19890107"))
        Assert.Equal("平成01.01.08", Convert_ORCADate_Wareki2("19890108"))
        Assert.Equal("平成31.04.30", Convert_ORCADate_Wareki2("20190430"))
        Assert.Equal("令和01.05.01", Convert_ORCADate_Wareki2("20190501"))
        Assert.Equal("大正15.12.24", Convert_ORCADate_Wareki2("19261224"))
        Assert.Equal("明治45.07.29", Convert_ORCADate_Wareki2("19120729"))
        Assert.Equal("", Convert_ORCADate_Wareki2(""))
    End Sub

    <Fact>
    Public Sub InputControls_ColourOnlyWhileFocused()
        Dim frm As New Form
        Dim txt As New WakoTextBoxEx.WakoTextBoxEx With {.OnBackColor = Color.LemonChiffon, .OutBackColor = Color.White}
        Dim cmb As New WakoCombBoxEx.WakoComboBoxEx With {.OnBackColor = Color.LightBlue, .OutBackColor = Color.White, .Top = 40}

        frm.Controls.Add(txt)
        frm.Controls.Add(cmb)
        frm.Show()
        Try
            txt.Focus()
            ' DoEvents lets the focus events run before BackColor is read.
            Application.DoEvents()
            Assert.Equal(Color.LemonChiffon, txt.BackColor)
            cmb.Focus()
            Application.DoEvents()
            ' Once focus moves to cmb, txt must fall back to OutBackColor.
            Assert.Equal(Color.White, txt.BackColor)
            Assert.Equal(Color.LightBlue, cmb.BackColor)
        Finally
            frm.Close()
        End Try
    End Sub
End Class
