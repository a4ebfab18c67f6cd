''' <summary>
''' Drives the scrolling word window as a user would. It opens the window from home, compares its
''' labels with dictionary rows read straight from the file, and answers its modal setting dialog
''' through Answer_setting. The setting form and the private Next_word method are reached by
''' reflection. The count of open handles on the dictionary file is compared before and after
''' drawing words.
''' </summary>
Public Class BannerTests
    Inherits Ui

    <Fact>
    Public Sub Banner_shows_dictionary_rows_and_setting_ok_keeps_the_category_code_while_cancel_leaves_it()
        Click(Show_home().pic_Word)
        Dim banner As frmBanner = Open(Of frmBanner)()
        For Each label As Label In {banner.Label2, banner.Label3}
            ' The Chinese word is the text before the first four-space gap. Row throws if that
            ' word has no dictionary row.
            Dim word As Data.DataRow = Row(Split(label.Text, "    ")(0))
            ' A label must read Chinese, tone-marked pinyin and English joined by four spaces. For
            ' example, PinYin zhong1 guo2 is expected to show as zhōng guó.
            Assert.Equal(word("Chinese") & "    " & New Pinyin().Convert(word("PinYin").ToString) & "    " & word("English"), label.Text)
        Next

        ' The setting dialog lives in a private field, so its boxes and its str_Enable code are
        ' read by reflection.
        Dim setting As Setting = CType(Field(banner, "frmsetting"), Setting)
        Answer_setting(banner, Sub() setting.chkD.Checked = False, setting.btnOk)
        ' After D is unticked and OK is pressed, the code is expected to read 1230, with 0 in the
        ' fourth place.
        Assert.Equal("1230", setting.str_Enable)
        Answer_setting(banner, Sub() setting.chkA.Checked = False, setting.btnCancel)
        ' Cancelling after unticking A must leave the code as OK left it.
        Assert.Equal("1230", setting.str_Enable)
    End Sub

    <Fact>
    Public Sub A_word_on_the_label_that_starts_empty_passes_under_the_right_hand_panel()
        Click(Show_home().pic_Word)
        Dim banner As frmBanner = Open(Of frmBanner)()
        ' At the left end, the empty Label1 takes the next word on the next tick.
        banner.Label1.Left = 0
        ' Pumps messages so the move timer ticks until Label1 gets a word. This loop has no time
        ' limit.
        While banner.Label1.Text = ""
            Application.DoEvents()
        End While
        ' Freezes the labels so that Label1 stays where it is put next.
        banner.moveTmr.Stop()
        banner.Label1.Left = banner.Label4.Left
        For i As Integer = 1 To 5
            ' Gives the repaints time to reach the screen before the pixel is sampled.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Using shot As New Bitmap(1, 1), screen As Graphics = Graphics.FromImage(shot)
            ' One screen pixel, 5 pixels inside Label4 at Label1's mid-height, must have Label4's
            ' colour, so the panel is drawn over the word.
            screen.CopyFromScreen(banner.PointToScreen(New Point(banner.Label4.Left + 5, banner.Label1.Top + banner.Label1.Height \ 2)), Point.Empty, shot.Size)
            Assert.Equal(banner.Label4.BackColor.ToArgb, shot.GetPixel(0, 0).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub Words_come_from_the_ticked_categories_alone_and_only_the_last_connection_stays_open()
        Click(Show_home().pic_Word)
        Dim banner As frmBanner = Open(Of frmBanner)()
        banner.moveTmr.Stop()
        Dim setting As Setting = CType(Field(banner, "frmsetting"), Setting)
        Answer_setting(banner,
                       Sub()
                           setting.chkA.Checked = False
                           setting.chkB.Checked = False
                           setting.chkD.Checked = False
                       End Sub, setting.btnOk)
        ' The baseline is taken after collection, so connections left by earlier windows are not
        ' counted.
        Dim connections As Integer = Settled_connections()
        Dim next_word As Reflection.MethodInfo = GetType(frmBanner).GetMethod("Next_word", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim words As List(Of String) = Enumerable.Range(1, 20).Select(Function(i) Split(next_word.Invoke(banner, Nothing), "    ")(0)).ToList
        ' After twenty words, no more dictionary handles may be open than before.
        Assert.InRange(Open_connections(), 0, connections)
        ' Only C is left ticked, so every drawn word must have Category 3.
        Assert.All(words, Sub(word) Assert.Equal("3", Row(word)("Category")))
    End Sub

    ''' <summary>
    ''' The setting button opens a modal dialog. Answer's timer makes the change and presses the
    ''' button from within that dialog's loop.
    ''' </summary>
    Private Shared Sub Answer_setting(ByVal banner As frmBanner, ByVal change As Action, ByVal button As Button)
        Answer(Sub() Click(banner.btnSetting),
               Sub()
                   change()
                   Click(button)
               End Sub)
    End Sub

End Class
