''' <summary>
''' Turns numbered pinyin as the dictionary stores it (zhong1 guo2, nu:3) into tone-marked pinyin
''' (zhōng guó, nǚ).
''' </summary>
Public Class Pinyin

    Private Const Vowels As String = "aeiouü"
    ' The four tone marks of each vowel in Vowels, in the same order.
    Private ReadOnly Marks() As String = {"āáǎà", "ēéěè", "īíǐì", "ōóǒò", "ūúǔù", "ǖǘǚǜ"}

    Public Function Convert(ByVal text As String) As String
        Dim syllables() As String = Split(text, " ")
        For i As Integer = 0 To syllables.Length - 1
            ' Only letters (u: for ü) ending in a tone digit are converted; anything else stays.
            If System.Text.RegularExpressions.Regex.IsMatch(syllables(i), "^([A-Za-z]|[Uu]:)+[1-5]$") Then
                syllables(i) = Mark(syllables(i).Replace("u:", "ü").Replace("U:", "Ü"))
            End If
        Next i
        Return Join(syllables, " ")
    End Function

    Private Function Mark(ByVal syllable As String) As String
        Dim tone As Integer = CInt(syllable.Substring(syllable.Length - 1))
        Dim letters As String = syllable.Substring(0, syllable.Length - 1)
        Dim lower As String = letters.ToLower
        ' The mark goes on a or e, else on the o of ou, else on the last vowel.
        Dim pos As Integer = lower.IndexOfAny("ae".ToCharArray)
        If pos < 0 Then pos = lower.IndexOf("ou")
        If pos < 0 Then pos = lower.LastIndexOfAny(Vowels.ToCharArray)
        ' The fifth (neutral) tone has no mark.
        If tone = 5 Or pos < 0 Then Return letters
        Dim marked As String = Marks(Vowels.IndexOf(lower(pos))).Substring(tone - 1, 1)
        If Char.IsUpper(letters(pos)) Then marked = marked.ToUpper
        Return letters.Substring(0, pos) & marked & letters.Substring(pos + 1)
    End Function

End Class
