' Stand-in for SpeechLib, the COM interop library of Windows' Speech API (SAPI), with only the
' members the forms call. The voices are those of Debian's espeak-ng, which does the speaking.

Public Enum SpeechVoiceSpeakFlags
    ' Speak returns when the text has been spoken.
    SVSFDefault = 0
    ' Speak returns at once.
    SVSFlagsAsync = 1
End Enum

Public Class SpObjectToken

    ' The voice's name and its espeak-ng file, such as "Chinese_(Mandarin,_latin_as_English) sit/cmn".
    Public ReadOnly Id As String

    Friend Sub New(ByVal id As String)
        Me.Id = id
    End Sub

End Class

Public Class SpVoice

    Private ReadOnly Espeak As String

    ' Nothing speaks with espeak-ng's default voice.
    Public Property Voice As SpObjectToken
    ' 0 to 100, passed on as espeak-ng's amplitude, whose default is 100.
    Public Property Volume As Integer = 100

    ' The first espeak-ng on PATH speaks, as a shell would run it. Without one, as SAPI without an
    ' engine, there are no voices and nothing is spoken.
    Public Sub New()
        For Each folder As String In Environment.GetEnvironmentVariable("PATH").Split(IO.Path.PathSeparator)
            If IO.File.Exists(IO.Path.Combine(folder, "espeak-ng")) Then
                Espeak = IO.Path.Combine(folder, "espeak-ng")
                Exit For
            End If
        Next
    End Sub

    Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As List(Of SpObjectToken)
        Dim voices As New List(Of SpObjectToken)
        If Espeak Is Nothing Then Return voices
        Dim lines() As String = Run("--voices", Nothing, False).StandardOutput.ReadToEnd.Split(ControlChars.Lf)
        ' Each line after the heading reads: priority, language, age/gender, name, file, others.
        For i As Integer = 1 To lines.Length - 1
            Dim fields() As String = lines(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length >= 5 Then voices.Add(New SpObjectToken(fields(3) & " " & fields(4)))
        Next i
        Return voices
    End Function

    Public Sub Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault)
        If Espeak Is Nothing Then Return
        Dim arguments As String = "-a " & Volume
        If Voice IsNot Nothing Then arguments &= " -v " & Voice.Id.Substring(Voice.Id.LastIndexOf(" ") + 1)
        Run(arguments, Text, Flags = SpeechVoiceSpeakFlags.SVSFDefault)
    End Sub

    ' Runs espeak-ng with the text on its standard input, waiting for it to end when asked to.
    Private Function Run(ByVal arguments As String, ByVal text As String, ByVal wait As Boolean) As Process
        Dim start As New ProcessStartInfo(Espeak, arguments)
        start.UseShellExecute = False
        start.RedirectStandardInput = True
        start.RedirectStandardOutput = True
        start.RedirectStandardError = True
        Dim speaker As Process = Process.Start(start)
        If text IsNot Nothing Then
            Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(text)
            speaker.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
        End If
        speaker.StandardInput.Close()
        If wait Then speaker.WaitForExit()
        Return speaker
    End Function

End Class

' The class behind SpVoice, as the interop library names it.
Public Class SpVoiceClass
    Inherits SpVoice
End Class
