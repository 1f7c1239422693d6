''' <summary>
''' Tests the round trip that starts from F_main. While the called form is open, the caller is
''' hidden and disabled. Once CloseCalled closes that form, the caller is visible, enabled and holds
''' the typed text, including empty text.
''' </summary>
Public Class CallerTests

    Private Shared Sub CloseCalled(text As String)
        ' Single fails the test if no called form is open, or if more than one is.
        Dim called = Application.OpenForms.OfType(Of F_呼び出されフォーム)().Single()
        called.TextBox1.Text = text
        called.Button1.PerformClick()
    End Sub

    <Fact>
    Sub Called_form_hands_its_text_back_to_the_caller()
        Using main As New F_main
            main.Show()
            main.B_呼び出し元フォーム.PerformClick()
            Dim caller = Application.OpenForms.OfType(Of F_呼び出し元フォーム)().Single()
            caller.Button1.PerformClick()
            Assert.False(caller.Visible Or caller.Enabled)
            CloseCalled("two words")
            Assert.True(caller.Visible And caller.Enabled)
            Assert.Equal("two words", caller.TextBox1.Text)

            ' A second round with empty text shows that the returned value replaces the earlier
            ' one.
            caller.Button1.PerformClick()
            CloseCalled("")
            Assert.True(caller.Visible And caller.Enabled)
            Assert.Equal("", caller.TextBox1.Text)
            caller.Close()
        End Using
    End Sub

End Class
