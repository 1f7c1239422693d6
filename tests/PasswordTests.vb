''' <summary>
''' Tests the password set and check flows started from F_main's buttons, with Drive answering each
''' F_password entry and message box in order. Setting needs two equal entries unless the one-time
''' box is ticked, and it rejects a mismatch or more than 20 characters. The result is stored in
''' passw_sSecretKey. Checking compares a single entry with the passw_chk INI value.
''' </summary>
Public Class PasswordTests

    ''' <summary>
    ''' Resets the INI dialog settings and the shared password state, so one test's leftovers cannot
    ''' change another's dialogs.
    ''' </summary>
    Sub New()
        ResetSettings()
        passw_sSecretKey = ""
        password_save = ""
        reinput = False
    End Sub

    Private Shared Sub Click(button As Func(Of F_main, Button))
        Using main As New F_main
            main.Show()
            button(main).PerformClick()
        End Using
    End Sub

    <Fact>
    Sub Set_with_two_equal_entries()
        ' The two Enter steps fill both entries, then the two Press(1) steps close the "set"
        ' confirmation and the "ok received" box.
        Drive(Sub() Click(Function(m) m.B_passw_set), Enter("abc"), Enter("abc"), Press(1), Press(1))
        Assert.Equal("abc", passw_sSecretKey)
        Assert.Equal({"パスワードを" & vbCrLf & "abc" & vbCrLf & "に設定しました。", "パスワード 設定　okを受取"}, Shown)
    End Sub

    <Fact>
    Sub Check_against_the_setting()
        puti("passw_chk", "456")
        Drive(Sub() Click(Function(m) m.B_passw_chk), Enter("456"), Press(1), Press(1))
        Assert.Equal({"パスワード ok", "パスワード 問合せ　okを受取"}, Shown)
        Drive(Sub() Click(Function(m) m.B_passw_chk), Enter("123"), Press(1), Press(1))
        Assert.Equal({"パスワード NG", "パスワード 問合せ　NGを受取"}, Shown)
    End Sub

    <Fact>
    Sub Set_mode_rules_for_a_second_entry_and_the_length()
        Dim twenty = New String("x"c, 20)
        ' Trace: "abc" then "abd" mismatch and give the first message. Twenty-one characters
        ' entered twice give the length message, and twenty entered twice succeed.
        Drive(Sub() Click(Function(m) m.B_passw_set),
              Enter("abc"), Enter("abd"), Press(1),
              Sub(f)
                  ' After a mismatch the next entry is a first one again.
                  Assert.Equal("", DirectCast(f, F_password).L_msg.Text)
                  Enter(twenty & "y")(f)
              End Sub,
              Enter(twenty & "y"), Press(1),
              Enter(twenty), Enter(twenty), Press(1), Press(1))
        Assert.Equal(twenty, passw_sSecretKey)
        Assert.Equal({"前回入力のパスワードと異なります。", "パスワードは20文字以内です。"}, Shown.Take(2))
    End Sub

    <Fact>
    Sub One_time_mode_sets_with_one_entry()
        Drive(Sub() Click(Function(m) m.B_passw_set),
              Sub(f)
                  ' Ticking CB_pone before the first entry makes one entry enough.
                  DirectCast(f, F_password).CB_pone.Checked = True
                  Enter("one")(f)
              End Sub,
              Press(1), Press(1))
        Assert.Equal("one", passw_sSecretKey)
        Assert.Equal("パスワード 設定　okを受取", Shown.Last())
    End Sub

End Class
