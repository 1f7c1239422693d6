<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Answers the modal dialogs that a job opens, one step for each, from a timer that ticks
' inside their message loops; a dialog that no step is left for is closed and fails the test.
Friend Module Dialogs
    Public Shown As New List(Of String)

    Public Sub Drive(job As Action, ParamArray steps() As Action(Of Form))
        Dim todo As New Queue(Of Action(Of Form))(steps)
        Dim failure As Exception = Nothing
        Dim posted As Boolean
        Shown.Clear()
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick,
                Sub()
                    Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                    If posted OrElse f Is Nothing Then Return
                    posted = True
                    f.BeginInvoke(New MethodInvoker(
                        Sub()
                            posted = False
                            Try
                                If failure IsNot Nothing OrElse todo.Count = 0 Then Throw New Exception("unexpected dialog: " & f.Text)
                                todo.Dequeue()(f)
                            Catch ex As Exception
                                If failure Is Nothing Then failure = ex
                                f.Close()
                            End Try
                        End Sub))
                End Sub
            t.Start()
            job()
        End Using
        If failure IsNot Nothing Then Throw failure
        Assert.Empty(todo)
    End Sub

    ' Reads the message box's text into Shown and presses its button 1, 2 or 3.
    Public Function Press(n As Integer) As Action(Of Form)
        Return Sub(f)
                   Dim m = DirectCast(f, F_msgb)
                   Shown.Add(m.L_msg.Text)
                   Dim b = {m.B_1, m.B_2, m.B_3}(n - 1)
                   Assert.True(b.Visible)
                   b.PerformClick()
               End Sub
    End Function

    ' Types a password into F_password and presses SET.
    Public Function Enter(pw As String) As Action(Of Form)
        Return Sub(f)
                   Dim p = DirectCast(f, F_password)
                   p.TB_pw.Text = pw
                   p.B_set.PerformClick()
               End Sub
    End Function

    ' The dialog's settings in the INI file back at their defaults.
    Public Sub ResetSettings()
        puti("CB_pvisible", "False")
        puti("CB_pone", "False")
        puti("CB_pwsave", "False")
    End Sub
End Module
