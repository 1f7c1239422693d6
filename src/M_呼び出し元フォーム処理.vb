''' <summary>
''' Copies TextBox1 of F_呼び出されフォーム back into F_呼び出し元フォーム and shows and enables the caller again,
''' through the forms' default instances. An empty box changes nothing, and a single space clears
''' the caller's box. On error the caller is restored with empty text.
''' </summary>
Module M_呼び出し元フォーム処理
    Sub Auto_Complete_wait()
        On Error GoTo L0
        If F_呼び出されフォーム.TextBox1.Text <> "" Then
            F_呼び出し元フォーム.Visible = True
            F_呼び出し元フォーム.Enabled = True
            ' " " is the only way to send back an empty value, because "" leaves the caller
            ' untouched.
            If F_呼び出されフォーム.TextBox1.Text = " " Then
                F_呼び出し元フォーム.TextBox1.Text = ""
            Else
                F_呼び出し元フォーム.TextBox1.Text = F_呼び出されフォーム.TextBox1.Text
            End If

        End If
        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! form1_wait") ' **************
        F_呼び出し元フォーム.Visible = True
        F_呼び出し元フォーム.Enabled = True
        F_呼び出し元フォーム.TextBox1.Text = ""
    End Sub
End Module
