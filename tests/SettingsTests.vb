''' <summary>
''' Tests the INI settings. The main and edit sections keep separate values for the same key, and
''' F_password remembers CB_pvisible between openings. The putia/getia encrypted file restores
''' ini_data only under the key it was written with.
''' </summary>
Public Class SettingsTests

    <Fact>
    Sub Ini_sections_keep_their_own_values()
        puti("key", "main value")
        puti_e("key", "edit value")
        puti("key", "main again")
        Assert.Equal("main again", geti("key"))
        Assert.Equal("edit value", geti_e("key"))
    End Sub

    <Fact>
    Sub Password_dialog_keeps_CB_pvisible()
        ResetSettings()
        ' The first opening starts from defaults, masked with ＊, then ticks CB_pvisible and
        ' closes. The second opening must find it ticked and no mask character.
        Drive(Sub() Call New F_password().ShowDialog(),
              Sub(f)
                  Dim p = DirectCast(f, F_password)
                  Assert.Equal("＊"c, p.TB_pw.PasswordChar)
                  p.CB_pvisible.Checked = True
                  p.Button1.PerformClick()
              End Sub)
        Drive(Sub() Call New F_password().ShowDialog(),
              Sub(f)
                  Dim p = DirectCast(f, F_password)
                  Assert.True(p.CB_pvisible.Checked)
                  Assert.Equal(ChrW(0), p.TB_pw.PasswordChar)
                  p.Button1.PerformClick()
              End Sub)
        ResetSettings()
    End Sub

    <Fact>
    Sub Encrypted_settings_come_back_only_with_their_key()
        ' With the file deleted first, getia must report enc_fok as False.
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "ExactAComp_dec.ini"))
        getia()
        Assert.False(enc_fok)

        Dim text = "a=1" & Environment.NewLine & "b=二" & Environment.NewLine
        passw_sSecretKey = "key,1"
        ini_data = text
        putia()
        ' The second putia writes over the file the first one created.
        putia()
        Assert.True(enc_ok)
        ini_data = ""
        getia()
        Assert.True(p_match)
        Assert.Equal(text, ini_data)

        passw_sSecretKey = "key2"
        ' Under a different key, p_match is False and ini_data stays empty.
        getia()
        Assert.False(p_match)
        Assert.Equal("", ini_data)
        passw_sSecretKey = ""
    End Sub

End Class
