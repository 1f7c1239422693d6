''' <summary>
''' VBStrings1.LenB counts a string's bytes in Shift_JIS, where full-width characters take two
''' bytes. VBStrings provides Left, Mid and Right that clip to the string's end instead of raising
''' an error. Start positions are 1-based, as in VB's own Mid. A Nothing string or a negative length
''' still raises an error from .Length or Substring.
''' </summary>
Public Class VBStrings1
    Public Shared Function LenB(ByVal stTarget As String) As Integer
        'バイト数取得
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function

End Class

Public Class VBStrings
    '文字列を取得する
    Public Shared Function Left( _
    ByVal stTarget As String, ByVal iLength As Integer) As String
        'Leftの再現
        If iLength <= stTarget.Length Then
            Return stTarget.Substring(0, iLength)
        Else
            Return stTarget
        End If
    End Function

    Public Shared Function Mid( _
    ByVal stTarget As String, ByVal iStart As Integer) As String
        'Midの再現
        If iStart <= stTarget.Length Then
            ' iStart is 1-based: Mid("abcde", 2) calls Substring(1) and gives "bcde". An iStart of
            ' 0 or less raises an error.
            Return stTarget.Substring(iStart - 1)
        Else
            Return String.Empty
        End If
    End Function

    Public Shared Function Mid( _
    ByVal stTarget As String, ByVal iStart As Integer, _
    ByVal iLength As Integer) As String
        'Midの再現
        If iStart <= stTarget.Length Then
            ' Mid("abcde", 4, 5) gives 4+5-1 = 8, which is more than 5, so it returns the tail
            ' "de".
            If (iStart + iLength - 1) <= stTarget.Length Then
                Return stTarget.Substring(iStart - 1, iLength)
            Else
                Return stTarget.Substring(iStart - 1)
            End If
        Else
            Return String.Empty
        End If
    End Function

    Public Shared Function Right( _
    ByVal stTarget As String, ByVal iLength As Integer) As String
        'Rightの再現
        If iLength <= stTarget.Length Then
            ' Right("abcde", 2) calls Substring(3) and gives "de". A length past the end returns
            ' the whole string.
            Return stTarget.Substring(stTarget.Length - iLength)
        Else
            Return stTarget
        End If
    End Function
End Class
