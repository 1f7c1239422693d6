''' <summary>
''' Message-box form that fills itself on load from shared fields. Etitle_n sets the title, with a
''' fixed caption when it is empty, and Emsg_t sets the message text. Eb_num sets how many buttons
''' show, and Eb_n1 to Eb_n3 can rename them.
''' </summary>
Public Class F_msgb

    Private Sub F_msgb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        If Etitle_n = "" Then
            Me.Text = "Exact Msgbox"
        Else
            Me.Text = Etitle_n
        End If
        ' Each comma becomes a line break, so "一行目,二行目" shows as two lines.
        Me.L_msg.Text = Replace(Emsg_t, ",", vbCrLf)

        ' Eb_num 2 gives はい / いいえ, 3 adds キャンセル; anything else one OK button.
        If Eb_num = 2 Or Eb_num = 3 Then
            Me.B_1.Text = "はい"
        End If
        Me.B_2.Visible = (Eb_num = 2 Or Eb_num = 3)
        Me.B_3.Visible = (Eb_num = 3)
        ' Custom captions are applied after the defaults, so they override はい.
        If Eb_n1 <> "" Then Me.B_1.Text = Eb_n1
        If Eb_n2 <> "" Then Me.B_2.Text = Eb_n2
        If Eb_n3 <> "" Then Me.B_3.Text = Eb_n3

        ' The width fits the label plus a 12-pixel margin but never falls below 284, so a label
        ' ending at x=100 still gives 284.
        Me.ClientSize = New Size(Math.Max(Me.L_msg.Right + 12, 284), Me.L_msg.Bottom + 12 + Me.FlowLayoutPanel1.Height)

        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! F_msgb_Load")

    End Sub

End Class
