''' <summary>
''' Checks that the tone mark goes on a or e, else on the o of ou, else on the last vowel. Tone 5
''' and bare or non-syllable text stay unmarked.
''' </summary>
Public Class PinyinTests

    <Theory>
    <InlineData("zhong1 guo2", "zhōng guó")>
    <InlineData("nu:3 er2", "nǚ ér")>
    <InlineData("lu:e4", "lüè")>
    <InlineData("ma5 ma", "ma ma")>
    <InlineData("Bei3 jing1", "Běi jīng")>
    <InlineData("gou3 gui4 liu2", "gǒu guì liú")>
    <InlineData("yi1 , A", "yī , A")>
    Public Sub Convert_marks_the_tone_on_the_right_vowel(ByVal numbered As String, ByVal marked As String)
        Assert.Equal(marked, New Pinyin().Convert(numbered))
    End Sub

End Class
