''' <summary>
''' Entry point: reads the command-line arguments, then runs F_main as the main form, disposing it
''' when its message loop ends.
''' </summary>
Module M_引数指定モジュールで起動してフォーム表示
    Sub main()


        Dim cmds As String() = System.Environment.GetCommandLineArgs()

        Dim cmd As String = Nothing
        For Each cmd In cmds

        Next
        Using FRM As New F_main
            System.Windows.Forms.Application.Run(FRM)
        End Using
    End Sub
End Module
