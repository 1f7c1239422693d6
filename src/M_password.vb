''' <summary>
''' Sets and checks the password held in passw_sSecretKey, using form F_password and reporting
''' through Exact_msgbox. pw_in_mode is set just before the form opens: True when setting a
''' password, False when checking one. The dialog result itself is ignored; only the values present
''' after the form closes decide the outcome.
''' </summary>
Module M_password
    Public reinput, f_pass_ini As Boolean
    Public pass_tmp, password_save As String
    Public pw_in_mode As Boolean
    Public passw_sSecretKey As String
    Public Sub passw_set()

        On Error GoTo L0


        If passw_set_function() Then
            Emsg_t = "パスワード 設定　okを受取"
            Call Exact_msgbox()

        Else
            Emsg_t = "パスワード　設定　NGを受取"
            Call Exact_msgbox()
        End If

        Call para_clear()
        On Error Resume Next
        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! passw_set") ' **************
    End Sub
    Public Function passw_set_function()
        ' ******** パスワードの設定 *********
        On Error GoTo L0
        pw_in_mode = True
        Dim f_password2 As New F_password
        ' Whichever way the form is closed, success depends only on passw_sSecretKey afterwards.
        If f_password2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        Else
            'その他（ボタンが閉じられた場合等）

        End If

        ' An empty key counts as a failed setting.
        If passw_sSecretKey = "" Then
            Emsg_t = "パスワードが設定出来ませんでした。"
            Call Exact_msgbox()
            Return False
        Else
            Emsg_t = "パスワードを" & vbCrLf & passw_sSecretKey & vbCrLf & "に設定しました。"
            Call Exact_msgbox()
            Return True
        End If
        ' ******** パスワードの設定 *********
L0:
        On Error Resume Next
        Debug.Print("Error! passw_set") ' **************
        Return False
    End Function
    ''' <summary>
    ''' The value to check comes from key "passw_chk" in INI section "Main". A missing key gives "".
    ''' </summary>
    Public Sub passw_chk()
        On Error GoTo L0
        ' *** パスワードのチェック ****
        If passw_chk_function(geti("passw_chk")) Then
            Emsg_t = "パスワード 問合せ　okを受取"
            Call Exact_msgbox()

        Else
            Emsg_t = "パスワード 問合せ　NGを受取"
            Call Exact_msgbox()
        End If

        Call para_clear()
        On Error Resume Next
        Exit Sub
        ' *** パスワードのチェック ****
L0:
        On Error Resume Next
        Debug.Print("Error! passw_chk") ' **************
    End Sub
    Public Function passw_chk_function(pw_d As String)
        On Error GoTo L0
        pw_in_mode = False
        Dim F_pw2 As New F_password

        If F_pw2.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
        End If

        ' Both sides are compared after the dialog closes. If the INI value and passw_sSecretKey
        ' are both empty, they match.
        If pw_d = passw_sSecretKey Then
            Emsg_t = "パスワード ok"
            Call Exact_msgbox()
            Return True
        Else
            Emsg_t = "パスワード NG"
            Call Exact_msgbox()
            Return False
        End If
L0:
        On Error Resume Next
        Debug.Print("Error! passw_chk_function") ' **************
        Return False
    End Function

End Module
