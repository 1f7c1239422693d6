''' <summary>
''' Tests Exact_msgbox through Dialogs.Drive, which answers the modal box it opens. The pressed
''' button's number comes back in Exact_msg, and the title and comma-split message reach the box.
''' With Exact_mbs set, a standard box is shown and the flag and text fields are cleared afterwards.
''' </summary>
Public Class MsgbTests

    Sub New()
        ' Eb_num is shared between tests, so it is reset here. The default-box test relies on 0
        ' giving a single OK button.
        Eb_num = 0
    End Sub

    <Fact>
    Sub Each_button_of_three_gives_its_answer()
        For i = 1 To 3
            ' Copied so that each lambda captures this pass's value rather than the loop variable.
            Dim n = i
            Eb_num = 3
            Emsg_t = "一行目,二行目"
            Etitle_n = "題名"
            Dim title As String = Nothing
            Drive(AddressOf Exact_msgbox, Sub(f)
                                               title = f.Text
                                               Press(n)(f)
                                           End Sub)
            ' Exact_msg equals the pressed button's number, 1 to 3.
            Assert.Equal(n, Exact_msg)
            Assert.Equal("題名", title)
            Assert.Equal({"一行目" & vbCrLf & "二行目"}, Shown)
        Next
    End Sub

    <Fact>
    Sub Default_box_has_one_OK_button_and_the_default_title()
        Emsg_t = "ok"
        Drive(AddressOf Exact_msgbox, Sub(f)
                                           Dim m = DirectCast(f, F_msgb)
                                           Assert.Equal("Exact Msgbox", m.Text)
                                           Assert.False(m.B_2.Visible Or m.B_3.Visible)
                                           Press(1)(f)
                                       End Sub)
        Assert.Equal(1, Exact_msg)
    End Sub

    <Fact>
    Sub Standard_box_answers_when_Exact_mbs_is_set_and_fields_are_cleared()
        Exact_mbs = True
        Eb_num = 2
        Emsg_t = "a,b"
        Etitle_n = "t"
        ' Mono's own box: its buttons carry their captions, no DialogResult.
        Drive(AddressOf Exact_msgbox, Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "No").PerformClick())
        ' Pressing No on a two-button box gives answer 2.
        Assert.Equal(2, Exact_msg)
        Assert.False(Exact_mbs)
        Assert.Equal("", Etitle_n)
        Assert.Equal("", Emsg_t)
    End Sub

End Class
