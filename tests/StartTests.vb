''' <summary>
''' Runs the real start and walks from home to lookup and back, then closes home. It then checks
''' that the unseen caller form was disposed with home.
''' </summary>
Public Class StartTests
    Inherits Ui

    <Fact>
    Public Sub Home_opens_lookup_returns_to_it_and_closing_home_closes_its_caller()
        Dim failure As Exception = Nothing
        Dim caller As Form = Nothing
        Dim lookupShown, homeShownAgain As Boolean
        ' The start runs the home window until it closes, so the user's steps run from a timer.
        Dim steps As New Timer With {.Interval = 200}
        AddHandler steps.Tick,
            Sub()
                ' Stopping the timer first makes the steps run once, inside the loop that Main
                ' runs.
                steps.Stop()
                Try
                    Dim home As frmHome = Open(Of frmHome)()
                    caller = CType(Field(home, "CallingForm"), Form)
                    Click(home.pic_Dict)
                    Dim lookup As Form1 = Open(Of Form1)()
                    lookupShown = lookup.Visible And Not home.Visible
                    Click(lookup.pic_Return)
                    homeShownAgain = home.Visible And lookup.IsDisposed
                    ' This click must close home, so that Main returns and the assertions below
                    ' run.
                    Click(home.pic_Max)
                Catch ex As Exception
                    failure = ex
                    ' On failure the loop is ended so Main returns, and the exception is reported
                    ' through failure.
                    Application.ExitThread()
                End Try
            End Sub
        steps.Start()
        Program.Main()
        Assert.Null(failure)
        Assert.True(lookupShown)
        Assert.True(homeShownAgain)
        Assert.True(caller.IsDisposed)
    End Sub

End Class
