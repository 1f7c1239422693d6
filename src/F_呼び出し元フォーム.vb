Public Class F_呼び出し元フォーム

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0

        ' Auto_Complete_wait shows and enables this form again when the called form closes.
        Me.Visible = False
        Me.Enabled = False
        F_呼び出されフォーム.Show()

        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! F_呼び出し元フォーム Button1_Click")
        Me.Visible = True
        Me.Enabled = True

    End Sub

End Class
