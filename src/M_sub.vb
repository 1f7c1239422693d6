''' <summary>
''' dara_chk adjusts a folder path's trailing backslash and reports through ByRef flags. chk_y tells
''' whether the input ended in "\". ex_n 1 strips that backslash, ex_n 2 adds one, and any other
''' value returns the path unchanged. chk_f is True when the folder exists.
''' </summary>
Module M_sub
    Public Function dara_chk(path As String, ex_n As Integer, ByRef chk_f As Boolean, ByRef chk_y As Boolean)

        Dim path2 As Object = path
        Dim path_chk As String
        ' An empty path gives "" from Right, so chk_y is False.
        If VBStrings.Right(path, 1) = "\" Then
            chk_y = True
            If ex_n = 1 Then
                path2 = VBStrings.Left(path, Len(path) - 1)
            End If
        Else
            chk_y = False
            If ex_n = 2 Then
                path2 = path & "\"
            End If
        End If

        If VBStrings.Right(path, 1) = "\" Then
            path_chk = VBStrings.Left(path, Len(path) - 1)
        Else
            path_chk = path
        End If

        ' One trailing backslash is trimmed and then added back, so "C:\tmp" and "C:\tmp\" both
        ' test "C:\tmp\".
        If System.IO.Directory.Exists(path_chk & "\") Then
            chk_f = True
        Else
            chk_f = False
        End If
        Return path2
    End Function
End Module
