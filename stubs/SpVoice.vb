' Stand-in for the Windows speech service's voice (ProgId "SAPI.spvoice"), which these machines lack.
' CreateObject finds it among the program's classes. Speak writes the text as one line to standard
' output and says it with espeak-ng, returning when the speech ends, as SAPI's Speak without flags does.
<System.Runtime.InteropServices.ProgId("SAPI.spvoice")>
Public Class SpVoice
    Public Sub Speak(text As String)
        Console.WriteLine(text)
        Dim info As New ProcessStartInfo("espeak-ng") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Using espeak As Process = Process.Start(info)
            espeak.StandardInput.WriteLine(text)
            espeak.StandardInput.Close()
            espeak.WaitForExit()
        End Using
    End Sub
End Class
