''' <summary>
''' Writes a small VBScript, reg.vbs, beside the executable, starts it through the shell, then
''' deletes it. The script sets the DWORD "Flags" under the current user's Internet Settings zone 1
''' key to 219. Fixed sleeps give the file time to settle and the script time to run; nothing waits
''' on the process itself. Errors go to L0 and are only printed.
''' </summary>
Module M_reg_editレジストリ変更

    'レジストリの変更 前の異常終了対策

    Public Sub reg_edit1()
        On Error GoTo L0
        Dim woFile As String = System.Windows.Forms.Application.StartupPath & "\reg.vbs"

        ' The StreamWriter opens in append mode, so an old script must be removed first or the new
        ' lines would be added after it.
        If System.IO.File.Exists(woFile) Then
            System.IO.File.Delete(woFile)
        End If

        Dim sw As New System.IO.StreamWriter(woFile, True, System.Text.Encoding.Default)

        sw.WriteLine("Dim objWshShell")
        sw.WriteLine("Set objWshShell = WScript.CreateObject(""WScript.Shell"")")
        sw.WriteLine("If Err.Number = 0 Then")
        sw.WriteLine("objWshShell.RegWrite ""HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Internet Settings\Zones\1\Flags"", 219, ""REG_DWORD""")
        sw.WriteLine("Else")
        sw.WriteLine("WScript.Echo ""エラー: "" & Err.Description")
        sw.WriteLine("End If")
        sw.WriteLine("Set objWshShell = Nothing")
        '閉じる
        sw.Close()
        System.Threading.Thread.Sleep(1000) '1秒待機する

        System.Diagnostics.Process.Start(woFile)

        ' Deletion follows a fixed 3-second wait, not the script's exit.
        System.Threading.Thread.Sleep(3000) '3秒待機する

        If System.IO.File.Exists(woFile) Then
            System.IO.File.Delete(woFile)
        End If

        On Error Resume Next
        Exit Sub
L0:
        On Error Resume Next
        Debug.Print("Error! ") ' **************
    End Sub

End Module
