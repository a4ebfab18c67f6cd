Public Class BannerTests
    Inherits Ui

    <Fact>
    Public Sub Banner_shows_dictionary_rows_and_setting_ok_keeps_the_category_code_while_cancel_leaves_it()
        Click(Show_home().pic_Word)
        Dim banner As frmBanner = Open(Of frmBanner)()
        For Each label As Label In {banner.Label2, banner.Label3}
            Dim word As Data.DataRow = Row(Split(label.Text, "    ")(0))
            Assert.Equal(word("Chinese") & "    " & New Pinyin().Convert(word("PinYin").ToString) & "    " & word("English"), label.Text)
        Next

        Dim setting As Setting = CType(Field(banner, "frmsetting"), Setting)
        Answer_setting(banner, Sub() setting.chkD.Checked = False, setting.btnOk)
        Assert.Equal("1230", setting.str_Enable)
        Answer_setting(banner, Sub() setting.chkA.Checked = False, setting.btnCancel)
        Assert.Equal("1230", setting.str_Enable)
    End Sub

    Private Shared Sub Answer_setting(ByVal banner As frmBanner, ByVal change As Action, ByVal button As Button)
        Answer(Sub() Click(banner.btnSetting),
               Sub()
                   change()
                   Click(button)
               End Sub)
    End Sub

End Class
