''' <summary>
''' Turns an empty TextBox1 into one space, then calls Auto_Complete_wait and closes the form.
''' </summary>
Public Class F_呼び出されフォーム

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Me.TextBox1.Text = "" Then
            Me.TextBox1.Text = " "
        End If

        Auto_Complete_wait()
        Me.Close()

    End Sub

End Class
