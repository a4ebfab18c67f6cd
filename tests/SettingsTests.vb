''' <summary>
''' Checks that the speech check finds a voice with espeak-ng on PATH and finds none when PATH
''' points nowhere. PATH is restored even on failure.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub Check_sapi_is_true_with_espeak_ng_and_false_without_it()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Assert.True(New Global_parameters().Check_sapi())
        Environment.SetEnvironmentVariable("PATH", "/nonexistent")
        Try
            Assert.False(New Global_parameters().Check_sapi())
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

End Class
