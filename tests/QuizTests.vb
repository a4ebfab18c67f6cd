''' <summary>
''' Opens the quiz from home and checks option letters, scoring, the right and wrong flags, and the
''' warning shown when no espeak-ng is found. It also checks the category test that the quiz and the
''' banner each hold. The private Key field gives the correct option, counted from 1.
''' </summary>
Public Class QuizTests
    Inherits Ui

    <Fact>
    Public Sub Key_option_counts_right_another_counts_wrong_and_next_raises_the_number()
        Dim connections As Integer = Settled_connections()
        Click(Show_home().pic_Quiz)
        Dim quiz As frmQuiz = Open(Of frmQuiz)()
        Dim options() As Label = {quiz.lbl_A, quiz.lbl_B, quiz.lbl_C, quiz.lbl_D}
        Dim key As Integer = CInt(Field(quiz, "Key"))
        Assert.StartsWith("1. ", quiz.lbl_Title.Text)
        ' The first three characters of each option, trimmed of dots and spaces, must spell A, B,
        ' C, D in order.
        Assert.Equal("ABCD", String.Concat(options.Select(Function(o) o.Text.Substring(0, 3).Trim("."c, " "c))))
        ' The title's word is the key's option.
        Assert.Equal(Row(quiz.lbl_Title.Text.Substring(3))("English").ToString, options(key - 1).Text.Substring(3))

        Click(options(key - 1))
        ' The ratio reads right answers over questions asked, so one right answer shows 1/1.
        Assert.Equal("1/1", quiz.lbl_Ratio.Text)
        Assert.True(quiz.R_flag.Visible)
        Assert.False(quiz.W_flag.Visible)

        Click(quiz.btn_Next)
        Assert.StartsWith("2. ", quiz.lbl_Title.Text)
        key = CInt(Field(quiz, "Key"))
        ' Key Mod 4 picks the option after the key, wrapping from D to A, so the pick is always
        ' wrong. For example, key 4 gives index 0, which is A.
        Click(options(key Mod 4))
        Assert.Equal("1/2", quiz.lbl_Ratio.Text)
        Assert.True(quiz.W_flag.Visible)
        ' The wrong flag sits beside the picked option, 151 plus 93 per row. For index 2 that is
        ' 337.
        Assert.Equal(151 + (key Mod 4) * 93, quiz.W_flag.Top)
        ' Only the last option's connection stays open.
        Assert.InRange(Open_connections(), 0, connections + 1)
    End Sub

    <Fact>
    Public Sub Without_espeak_ng_the_quiz_warns_then_shows_its_word_and_four_options()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Dim warned As Boolean
        ' Nothing can be found on this PATH, so the warning is expected while the quiz opens. PATH
        ' is restored in Finally.
        Environment.SetEnvironmentVariable("PATH", "/nonexistent")
        Try
            Dim home As frmHome = Show_home()
            Answer(Sub() Click(home.pic_Quiz),
                   Sub()
                       warned = True
                       Click(Open(Of frmWarning)().btnOk)
                   End Sub)
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Dim quiz As frmQuiz = Open(Of frmQuiz)()
        Assert.True(warned)
        Assert.Matches("^1\. .", quiz.lbl_Title.Text)
        Assert.All({quiz.lbl_A, quiz.lbl_B, quiz.lbl_C, quiz.lbl_D}, Sub(o) Assert.Matches("^[ABCD]\. .", o.Text))
    End Sub

    ' The quiz and the banner each keep a copy of the category check.
    <Theory>
    <InlineData(GetType(frmQuiz), "3", "0030", True)>
    <InlineData(GetType(frmBanner), "3", "0030", True)>
    <InlineData(GetType(frmQuiz), "3", "1204", False)>
    <InlineData(GetType(frmBanner), "3", "1204", False)>
    <InlineData(GetType(frmQuiz), "4", "12", False)>
    <InlineData(GetType(frmBanner), "4", "12", False)>
    <InlineData(GetType(frmQuiz), "1", Nothing, False)>
    Public Sub Category_check_matches_any_of_the_first_four_codes(ByVal form As Type, ByVal category As String, ByVal codes As String, ByVal expected As Boolean)
        ' A window is built with a Nothing caller only so that its private Category_check can be
        ' called.
        Dim window As Object = Activator.CreateInstance(form, New Object() {Nothing})
        Dim check As Reflection.MethodInfo = form.GetMethod("Category_check", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' True only when the category is one of the first four characters of codes. For example, 3
        ' is in 0030 but not in 1204, and Nothing codes give False.
        Assert.Equal(expected, check.Invoke(window, {category, codes}))
    End Sub

End Class
