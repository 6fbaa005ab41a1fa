' かんたんパスワード: 試用期間の残り日数、期間の終わり、誤ったパスワード
Public Class KaniPassTests

    ' かんたんパスワードを開き、表示された文言を返して閉じる
    Private Function Show_KaniPass(Optional ByVal strPassword As String = Nothing) As String
        ' strMessage first takes the label text of the password dialog; any other modal window
        ' raised meanwhile adds "/" and its title. A refused password therefore gives
        ' "<label>/登録エラー", which the second test checks with EndsWith.
        Dim strMessage As String = ""
        Dim frm As New frmKaniPass

        ' Run_Dialogs calls this handler once for frm and once for each modal form opened while
        ' the handler runs, such as the error box raised by cmdRegist.
        Run_Dialogs(Sub() frm.ShowDialog(),
                    Sub(f)
                        If f Is frm Then
                            strMessage = frm.lblMessage.Text
                            If strPassword IsNot Nothing Then
                                frm.txtPassword.Text = strPassword
                                frm.cmdRegist.PerformClick()
                            End If
                            ' Closing frm ends ShowDialog, so Run_Dialogs returns and the
                            ' collected text is ready.
                            frm.Close()
                        Else
                            strMessage = strMessage & "/" & f.Text
                            f.Close()
                        End If
                    End Sub)
        frm.Dispose()
        Return strMessage
    End Function

    <Fact>
    Public Sub FirstStart_HasSevenDays_AndEndsAfterThePeriod()
        intFreeDay = 7
        Reset_INI()
        Try
            Assert.Equal("試用期間の残りは 7 日です。", Show_KaniPass())
            Assert.Equal(0, intUserComplet)
            ' The first display stores today as the trial start day, in yyyyMMdd form.
            Assert.Equal(Date.Today.ToString("yyyyMMdd"), Get_INI_Value("KaniPass", "StartDay", ""))

            ' With 7 free days from 20261201, one day is left on 12/7 and none on 12/8. A start
            ' day later than the given date also gives 0.
            Assert.Equal(1, Get_FreeDay_Zan("20261201", #12/7/2026#))
            Assert.Equal(0, Get_FreeDay_Zan("20261201", #12/8/2026#))
            Assert.Equal(0, Get_FreeDay_Zan("20261209", #12/8/2026#))

            ' Moving the start 8 days back puts today past the 7-day period. The dialog then
            ' reports the end, and intUserComplet becomes -1.
            WritePrivateProfileString("KaniPass", "StartDay", Date.Today.AddDays(-8).ToString("yyyyMMdd"), Get_INIFile())
            Assert.StartsWith("試用期間は終了しました。", Show_KaniPass())
            Assert.Equal(-1, intUserComplet)
        Finally
            Reset_INI()
        End Try
    End Sub

    <Fact>
    Public Sub WrongPassword_IsRefused_AndNothingStored()
        intFreeDay = 7
        strProductID1 = "TR9"
        strProductID2 = "0P"
        intPassHoushiki = 1
        Reset_INI()
        Try
            Assert.EndsWith("/登録エラー", Show_KaniPass("0123456789ABCDEF"))
            Assert.Equal(0, intUserComplet)
            Assert.Equal("", Get_INI_Value("KaniPass", "Password", ""))
            ' An empty password must not pass the check against the current product code.
            Assert.False(Check_KaniPass("", strKaniCode))

            ' 手で書いたパスワードも照合され、誤りなら登録済みにならない
            WritePrivateProfileString("KaniPass", "Password", "0123456789ABCDEF", Get_INIFile())
            ' Opening the dialog again re-checks the stored password, so a wrong value written by
            ' hand leaves intUserComplet at 0.
            Show_KaniPass()
            Assert.Equal(0, intUserComplet)
        Finally
            Reset_INI()
        End Try
    End Sub
End Class
