''' <summary>
''' Unit tests that check dara_chk's trailing-backslash handling and check VBStrings against the
''' Visual Basic runtime string functions.
''' </summary>
Public Class HelperTests

    <Fact>
    Sub Dara_chk_adds_or_drops_the_trailing_backslash()
        Dim exists, slash As Boolean
        ' Mode 1 strips a trailing backslash and sets slash if one was there. Mode 2 appends one,
        ' and mode 0 returns the path unchanged and only sets exists.
        Assert.Equal("a\b", dara_chk("a\b\", 1, exists, slash))
        Assert.True(slash)
        Assert.Equal("a\b\", dara_chk("a\b", 2, exists, slash))
        Assert.False(slash)
        Assert.Equal("a\b", dara_chk("a\b", 1, exists, slash))
        Assert.Equal("a\b\", dara_chk("a\b\", 0, exists, slash))
        Assert.False(exists)
        dara_chk(IO.Path.GetTempPath(), 0, exists, slash)
        Assert.True(exists)
    End Sub

    <Fact>
    Sub VBStrings_match_Visual_Basic()
        For Each s In {"", "ab", "abcde"}
            ' n runs up to 6 against strings of at most 5 characters, so out-of-range lengths are
            ' compared too.
            For n = 0 To 6
                Assert.Equal(Strings.Left(s, n), VBStrings.Left(s, n))
                Assert.Equal(Strings.Right(s, n), VBStrings.Right(s, n))
                If n > 0 Then
                    Assert.Equal(Strings.Mid(s, n), VBStrings.Mid(s, n))
                    Assert.Equal(Strings.Mid(s, n, 2), VBStrings.Mid(s, n, 2))
                End If
            Next
        Next
        ' "あ" counts as 2 and "a" as 1, giving 3.
        Assert.Equal(3, VBStrings1.LenB("あa"))
    End Sub

End Class
