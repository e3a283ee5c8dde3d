' Stand-in for SAPI's SpeechLib (SpVoice and ISpeechObjectToken), which is Windows COM. It hands on to
' espeak-ng: the voices are espeak-ng's, and Speak runs espeak-ng and returns when it has finished.
' Where SPEECHLIB_WAV_DIR names a folder, each Speak writes the next numbered .wav file there
' instead of playing it.
Imports System.Diagnostics
Imports System.IO
Imports System.Linq

Public Interface ISpeechObjectToken
    Function GetAttribute(AttributeName As String) As String
End Interface

Public Class SpVoice
    Public Property Voice As ISpeechObjectToken

    Private Class EspeakVoice
        Implements ISpeechObjectToken
        Friend Name As String
        Public Function GetAttribute(AttributeName As String) As String Implements ISpeechObjectToken.GetAttribute
            Return If(AttributeName = "Name", Name, "")
        End Function
    End Class

    Private Shared Function Espeak(args As String, input As String) As String
        Dim info As New ProcessStartInfo("espeak-ng", args) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(input)
            p.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
            p.StandardInput.Close()
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    ' espeak-ng --voices prints a header, then one voice a line: priority, language, age/gender,
    ' name, file.
    Public Function GetVoices() As List(Of ISpeechObjectToken)
        Return Espeak("--voices", "").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Skip(1).
            Select(Function(line) line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).
            Where(Function(cols) cols.Length >= 5).
            Select(Function(cols) CType(New EspeakVoice With {.Name = cols(3)}, ISpeechObjectToken)).ToList()
    End Function

    Public Function Speak(Text As String) As Integer
        Dim voiceName As String = If(Voice Is Nothing, "ja", Voice.GetAttribute("Name"))
        Dim args As String = "--stdin -v """ & voiceName & """"
        Dim wavDir As String = Environment.GetEnvironmentVariable("SPEECHLIB_WAV_DIR")
        If Not String.IsNullOrEmpty(wavDir) Then
            Dim number As Integer = Directory.GetFiles(wavDir, "*.wav").Length + 1
            args &= " -w """ & Path.Combine(wavDir, number.ToString("0000") & ".wav") & """"
        End If
        Espeak(args, Text)
        Return 1
    End Function
End Class
