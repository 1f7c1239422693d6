''' <summary>
''' Main form whose three buttons start the password-setting flow, the password-check flow and the
''' caller form. Each handler sends any error to its L0 label, which only writes a line to the debug
''' output.
''' </summary>
Public Class F_main

    Private Sub B_passw_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_passw_set.Click
        ' An error raised anywhere inside passw_set jumps to L0, so the user sees no message and
        ' the click simply ends.
        On Error GoTo L0
        passw_set()
        Exit Sub
L0:
        ' Resume Next stops the logging line itself from raising a second error.
        On Error Resume Next
        Debug.Print("Error! B_passw_set_Click")
    End Sub

    Private Sub B_passw_chk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_passw_chk.Click
        On Error GoTo L0
        passw_chk()
        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! B_passw_chk_Click")
    End Sub

    Private Sub B_呼び出し元フォーム_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_呼び出し元フォーム.Click
        On Error GoTo L0
        ' Auto_Complete_wait works on the default instance, so that one is shown.
        F_呼び出し元フォーム.Show()
        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! B_呼び出し元フォーム_Click")
    End Sub

End Class
