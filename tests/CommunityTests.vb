Public Class CommunityTests
    Inherits Ui

    <Fact>
    Public Sub Vip_button_runs_the_browser_with_the_forum_address_and_home_stays_open()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim log As String = IO.Path.Combine(folder, "xdg-open.log")
        IO.File.Delete(log)
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & IO.Path.PathSeparator & path)
        Try
            Dim home As frmHome = Show_home()
            Click(home.pic_Vip)
            Dim waited As Integer = 0
            While (Not IO.File.Exists(log) OrElse IO.File.ReadAllText(log) = "") And waited < 10000
                Threading.Thread.Sleep(100)
                waited += 100
            End While
            Assert.Equal(New Global_parameters().Url_community, IO.File.ReadAllText(log).Trim)
            Assert.True(home.Visible)
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

End Class
