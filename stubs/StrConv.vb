' Stand-in for Microsoft.VisualBasic's StrConv, whose conversion to traditional Chinese throws
' PlatformNotSupportedException under Mono. That conversion goes to Debian's opencc; any other
' goes on to Microsoft.VisualBasic.
Module StrConvStandIn

    Public Function StrConv(ByVal str As String, ByVal Conversion As VbStrConv, Optional ByVal LocaleID As Integer = 0) As String
        If Conversion <> VbStrConv.TraditionalChinese Then Return Strings.StrConv(str, Conversion, LocaleID)
        Dim start As New ProcessStartInfo("opencc", "-c s2t.json")
        start.UseShellExecute = False
        start.RedirectStandardInput = True
        start.RedirectStandardOutput = True
        start.StandardOutputEncoding = System.Text.Encoding.UTF8
        Using opencc As Process = Process.Start(start)
            Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(str)
            opencc.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
            opencc.StandardInput.Close()
            Return opencc.StandardOutput.ReadToEnd
        End Using
    End Function

End Module
