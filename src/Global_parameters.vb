''' <summary>
''' The program's settings, read by every window, and the check for a speech engine.
''' </summary>
Public Class Global_parameters

    ' The site's host is not known, so a reserved name stands in. Requests to it fail, and the
    ' windows show their local pages.
    Public ReadOnly Domain_name As String = "http://dortavia.example/"
    Public ReadOnly Url_community As String = Domain_name & "bbs/"
    Public ReadOnly Ad_url_horizontal As String = Domain_name & "ad/horizontal.htm"
    Public ReadOnly Ad_url_vertical As String = Domain_name & "ad/vertical.htm"

    ' The local pages and the dictionary ship beside the program.
    Public ReadOnly Ad_local_horizontal As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ad_horizontal.htm")
    Public ReadOnly Ad_local_vertical As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ad_vertical.htm")
    Public ReadOnly Conn_str As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dictionary.db")

    ''' <summary>
    ''' True when a speech voice can be created and has at least one voice to speak with.
    ''' </summary>
    Public Function Check_sapi() As Boolean
        Try
            Dim voice As New SpeechLib.SpVoice
            Return voice.GetVoices.Count > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
