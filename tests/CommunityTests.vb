''' <summary>
''' Checks that the forum picture hands the community address to xdg-open and leaves the home window
''' shown.
''' </summary>
Public Class CommunityTests
    Inherits Ui

    <Fact>
    Public Sub Vip_button_runs_the_browser_with_the_forum_address_and_home_stays_open()
        Dim home As frmHome = Show_home()
        Assert.Equal(New Global_parameters().Url_community, Noted("xdg-open", Sub() Click(home.pic_Vip)).Trim)
        Assert.True(home.Visible)
    End Sub

End Class
