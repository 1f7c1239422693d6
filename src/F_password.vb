''' <summary>
''' Collects a password in a topmost dialog and hands it to shared variables: passw_sSecretKey
''' receives the accepted text, and password_save remembers it when CB_pwsave is checked. Load
''' restores the checkbox states through geti, and their change handlers write them back through
''' puti. Shown sets the prompt, prefills the box from password_save when remembering is on, and
''' sets f_pass_ini. Enter or B_set runs set_p, which in pw_in_mode asks for the password twice
''' unless CB_pone is checked or a password is remembered. A timer keeps the CapsLock label current.
''' </summary>
Public Class F_password

    Private Sub F_password_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        Me.TopMost = True
        Me.Activate()
        ' The mask is applied first; if restoring CB_pvisible below changes its value, its
        ' CheckedChanged handler reapplies the mask and stores the value again.
        pass_visible()

        ' Settings come back as strings, so only the exact text "True" checks the box, and any
        ' other value leaves it unchecked.
        If geti("CB_pvisible") = "True" Then
            Me.CB_pvisible.Checked = True
        Else
            Me.CB_pvisible.Checked = False
        End If

        If geti("CB_pone") = "True" Then
            Me.CB_pone.Checked = True
        Else
            Me.CB_pone.Checked = False
        End If


        If geti("CB_pwsave") = "True" Then
            Me.CB_pwsave.Checked = True
        Else
            Me.CB_pwsave.Checked = False
        End If

        ' CB_pwsave is shown with its restored state but cannot be toggled.
        Me.CB_pwsave.Enabled = False

        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! F_password_Load")

    End Sub

    Private Sub F_password_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        On Error Resume Next
        Me.L_msg.Text = "パスワードを入力して下さい"

        ' With False, nothing is published; the box is only prefilled from password_save when
        ' CB_pwsave is checked.
        Call passw_set(False)

        ' CB_pwsave_CheckedChanged shows its notice and saves the setting only after this flag is
        ' set.
        f_pass_ini = True

    End Sub

    Sub pass_visible()

        On Error GoTo L0

        If Me.CB_pvisible.Checked Then
            Me.TB_pw.PasswordChar = Nothing

        Else
            ' Nothing clears the mask so the text shows plainly; otherwise a full-width asterisk
            ' hides each character.
            Me.TB_pw.PasswordChar = "＊"c

        End If

        Exit Sub

L0:
        On Error Resume Next
        Debug.Print("Error! pass_visible")

    End Sub

    Private Sub B_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_set.Click

        On Error Resume Next
        set_p()

    End Sub

    Sub set_p()
        On Error GoTo L0

        ' Cleared first, so a rejected confirmation leaves the key empty instead of holding an
        ' earlier value.
        passw_sSecretKey = ""

        If pw_in_mode Then

            If reinput = False Then

                ' For example, with CB_pone unchecked and password_save "", a first entry "abc"
                ' goes to pass_tmp and the box is cleared for the second entry.
                If Me.CB_pone.Checked = False And password_save = "" Then
                    pass_tmp = Me.TB_pw.Text
                    reinput = True
                    Me.TB_pw.Text = ""
                    Me.L_msg.Text = "再度パスワードを入力して下さい"
                    Me.TB_pw.Focus()

                Else
                    passw_set(True)
                    Me.Close()

                End If

            Else

                ' The 20-character limit is checked only at the confirmation step.
                If pass_len() Then

                    ' On a mismatch both entries must be typed again, because the stage returns to
                    ' the first entry.
                    If pass_tmp <> Me.TB_pw.Text Then
                        Emsg_t = "前回入力のパスワードと異なります。"
                        Exact_msgbox()
                        Me.TB_pw.Text = ""
                        Me.L_msg.Text = ""
                        reinput = False
                        Me.TB_pw.Focus()
                        Exit Sub

                    Else
                        passw_set(True)
                        Me.Close()

                    End If

                Else

                End If

                ' Reached after a match or after a too-long second entry, so the next set_p starts
                ' at the first entry.
                reinput = False

            End If

        Else
            passw_set(True)
            Me.Close()

        End If

        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! set_p")
    End Sub

    Sub passw_set(ByVal set_f As Boolean)
        On Error GoTo L1
        'パスワードを設定したら文字を消さない

        If set_f = True Then
            ' password_save keeps the text beyond this form and is used to prefill the next Shown.
            passw_sSecretKey = Me.TB_pw.Text
            If Me.CB_pwsave.Checked = True Then
                password_save = Me.TB_pw.Text
            End If
        Else
            If Me.CB_pwsave.Checked = True Then
                Me.TB_pw.Text = password_save
            End If
        End If

        Exit Sub
L1:
        On Error Resume Next
        Debug.Print("Error! passw_set")
    End Sub

    '-------------------------------------------------------------------------------
    ' 概　要:  パスワード・チェック
    ' 備　考:　 なし
    ' 戻り値:　20文字以内ならTrue
    '-------------------------------------------------------------------------------
    Function pass_len() As Object
        On Error GoTo L0
        ' The result stays False if the check fails or an error jumps to L0.
        pass_len = False

        ' Len counts characters, so 21 characters fail and 20 pass.
        If Len(Me.TB_pw.Text) > 20 Then
            Emsg_t = "パスワードは20文字以内です。"
            Exact_msgbox()

            reinput = False
        Else
            pass_len = True
        End If

        Exit Function
L0:
        On Error Resume Next
        Debug.Print("Error! pass_len")

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing here skips set_p, so passw_sSecretKey keeps whatever it held.
        Me.Close()

    End Sub

    Private Sub TB_pw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_pw.KeyPress
        On Error GoTo L0
        'Enterキーが押されたか調べる
        If e.KeyChar = Microsoft.VisualBasic.Chr(13) Then
            ' Chr(13) is the Enter key, so Enter acts the same as clicking B_set.
            set_p()
        End If

        Exit Sub

L0:
        On Error Resume Next
        Debug.Print("Error! TB_pw_KeyPress")

    End Sub

    Private Sub TB_pw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_pw.TextChanged

    End Sub

    Private Sub CB_pvisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_pvisible.CheckedChanged

        On Error Resume Next
        pass_visible()

        puti("CB_pvisible", Me.CB_pvisible.Checked)

        Me.TB_pw.Focus()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo L0

        ' The timer polls the key state on each tick, and the label turns red while CapsLock is
        ' on.
        If Control.IsKeyLocked(Keys.CapsLock) = True Then
            Me.L_caps.ForeColor = Color.Red
            Me.L_caps.Text = "CapsLock On (大文字)"
        Else
            Me.L_caps.ForeColor = Color.Black
            Me.L_caps.Text = "CapsLock Off (小文字)"
        End If

        Exit Sub

L0:
        On Error Resume Next
        Debug.Print("Error! Timer1_Tick")

    End Sub

    Private Sub CB_pone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_pone.CheckedChanged
        On Error Resume Next

        puti("CB_pone", Me.CB_pone.Checked)

        Me.TB_pw.Focus()
    End Sub

    Private Sub CB_pwsave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_pwsave.CheckedChanged

        On Error GoTo L0

        ' Changes made during Load, before Shown sets f_pass_ini, are neither announced nor
        ' stored.
        If f_pass_ini Then
            If Me.CB_pwsave.Checked Then
                ' The notice explains that the password is held only in memory, is erased when the
                ' form closes, and must be typed the first time.
                Emsg_t = "パスワードをメモリ上に記憶します。" & vbCrLf & vbCrLf & _
                "ファイル等に記憶するわけではありません。" & vbCrLf & _
                "フォームが閉じると消去されますので、" & vbCrLf & _
                "フォームが表示されて最初の一回目は、入力が必要です。" & vbCrLf & _
                "次回からEnterか、SETのクリックは必要です。"

                Exact_msgbox()
            End If
            puti("CB_pwsave", Me.CB_pwsave.Checked)
        End If
        Me.TB_pw.Focus()
        Exit Sub

L0:
        On Error Resume Next
        Debug.Print("Error! CB_pwsave_CheckedChanged")

    End Sub

End Class
