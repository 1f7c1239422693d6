''' <summary>
''' Saves and loads the INI text held in ini_data as a DES-encrypted file,
''' "&lt;AssemblyName&gt;_dec.ini" beside the executable. putia encrypts ini_data behind a first
''' line carrying passw_sSecretKey and two filler fields. getia decrypts the file, compares that
''' first line with the current passw_sSecretKey and puts the remaining lines back into ini_data.
''' Results come back through the shared flags, not return values, so callers read them after each
''' call.
''' </summary>
Module M_ini_file暗号化
    ''' <summary>
    ''' enc_ok is True after a completed write. enc_fok is True when the input file exists. dec_ok
    ''' is True once decryption has been read. p_match is True when the header key matched.
    ''' </summary>
    Public enc_ok, dec_ok, enc_fok, p_match As Boolean
    ''' <summary>
    ''' ini_data is the plain text to save or the text just loaded. EC_da is the whole decrypted
    ''' text including the header. EC_da_out holds only the lines after the header.
    ''' </summary>
    Public ini_data, EC_da, EC_da_out As String
    ''' <summary>
    ''' Its 8 ASCII characters give the 8 bytes DES needs, and they serve as both key and IV.
    ''' </summary>
    Public Const sKey_or As String = "ExactKey"

    'INIデータを暗号化してファイルに書き込む
    Public Sub EncryptFile_b(ByVal sOutputFilename As String, ByVal sKey As String)
        On Error GoTo L0
        Dim bytearrayinput As Byte()
        Dim cryptostream As System.Security.Cryptography.CryptoStream
        Dim des_p As System.Security.Cryptography.DESCryptoServiceProvider
        Dim desencrypt As System.Security.Cryptography.ICryptoTransform
        ' FileMode.Create empties an existing file before any encryption is done.
        Dim fsEncrypted As New System.IO.FileStream(sOutputFilename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        des_p = New System.Security.Cryptography.DESCryptoServiceProvider()
        enc_ok = False
        ' The cipher key always comes from sKey_or; the sKey argument only ends up inside the
        ' header line.
        des_p.Key = System.Text.Encoding.ASCII.GetBytes(sKey_or)
        des_p.IV = System.Text.Encoding.ASCII.GetBytes(sKey_or)
        desencrypt = des_p.CreateEncryptor()
        cryptostream = New System.Security.Cryptography.CryptoStream(fsEncrypted, desencrypt, System.Security.Cryptography.CryptoStreamMode.Write)
        '先頭行にキーを付加
        bytearrayinput = System.Text.Encoding.UTF8.GetBytes(sKey & ",reserved1,reserved2" & System.Environment.NewLine & ini_data)
        ' The header is sKey followed by ",reserved1,reserved2". DecryptFile drops the last two
        ' comma fields, so a key that contains commas still round-trips: "ab,c" becomes four
        ' fields, and joining the first two gives back "ab,c".
        cryptostream.Write(bytearrayinput, 0, bytearrayinput.Length)
        ' Closing the CryptoStream writes the final padded block, so it must come before the file
        ' stream is closed.
        cryptostream.Close()
        fsEncrypted.Close()
        enc_ok = True
        Exit Sub
' On any error enc_ok stays False and both streams are closed.
L0:
        On Error Resume Next
        cryptostream.Close()
        fsEncrypted.Close()
        Debug.Print("Error! EncryptFile_b") ' **************
    End Sub

    '暗号化ファイルを復号して読み込む
    Public Sub DecryptFile(ByVal sInputFilename As String)
        Dim head_done As Boolean
        On Error GoTo L0
        Dim cryptostreamDecr As System.Security.Cryptography.CryptoStream
        Dim des_p As New System.Security.Cryptography.DESCryptoServiceProvider()
        EC_da = ""
        EC_da_out = ""
        p_match = False
        dec_ok = False
        ' With no file, enc_fok, dec_ok and p_match are all False and EC_da_out stays "".
        If System.IO.File.Exists(sInputFilename) Then
            enc_fok = True
        Else
            enc_fok = False
            Exit Sub
        End If
        des_p.Key = System.Text.Encoding.ASCII.GetBytes(sKey_or)
        des_p.IV = System.Text.Encoding.ASCII.GetBytes(sKey_or)
        Dim desdecrypt As System.Security.Cryptography.ICryptoTransform
        Dim fsread As New System.IO.FileStream(sInputFilename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        desdecrypt = des_p.CreateDecryptor()
        cryptostreamDecr = New System.Security.Cryptography.CryptoStream(fsread, desdecrypt, System.Security.Cryptography.CryptoStreamMode.Read)
        ' The StreamReader reads UTF-8 by default, which matches the bytes EncryptFile_b wrote.
        EC_da = New System.IO.StreamReader(cryptostreamDecr).ReadToEnd()
        Dim sr As New System.IO.StringReader(EC_da)
        dec_ok = True
        ' The first line read is the header. Every later line is appended with a NewLine, so
        ' EC_da_out ends in a line break.
        While sr.Peek() > -1
            If head_done Then
                EC_da_out = EC_da_out & sr.ReadLine() & System.Environment.NewLine
            Else
                '先頭行のキーを照合
                head_done = True
                Dim head_da As String()
                Dim head_line As String = sr.ReadLine()
                head_da = head_line.Split(","c)
                ' With a two-field header the count is 0 and the key compares as "". With one
                ' field the count is -1, String.Join raises an error, and control goes to L0. On a
                ' mismatch the loop stops with EC_da_out empty, while dec_ok stays True.
                If String.Join(",", head_da, 0, head_da.Length - 2) = passw_sSecretKey Then
                    p_match = True
                Else
                    p_match = False
                    Exit While
                End If
            End If
        End While
        sr.Close()
        fsread.Close()
        Exit Sub
L0:
        On Error Resume Next
        fsread.Close()
        Debug.Print("Error! DecryptFile") ' **************
        EC_da = ""
    End Sub

    Public Sub putia()
        On Error Resume Next
        ' The header carries the password set at this moment, and getia later expects the same
        ' password.
        EncryptFile_b(System.Windows.Forms.Application.StartupPath & "\" & My.Application.Info.AssemblyName & "_dec.ini", passw_sSecretKey)
    End Sub

    Public Sub getia()
        On Error Resume Next
        DecryptFile(System.Windows.Forms.Application.StartupPath & "\" & My.Application.Info.AssemblyName & "_dec.ini")
        ' ini_data is overwritten even when the file is missing or the header doesn't match, and
        ' in those cases it becomes "".
        ini_data = EC_da_out
    End Sub

End Module
