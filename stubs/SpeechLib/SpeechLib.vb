' Stand-in for Windows' speech engine (SAPI's SpeechLib), which can't be had here. It holds only
' the members the program calls and hands the speaking on to espeak-ng.

<ProgId("SAPI.SpVoice")>
Public Class SpVoice

    Public Property Voice As SpObjectToken
    Public Property Rate As Integer

    ' Lists espeak-ng's installed voices, one token a line of "espeak-ng --voices":
    ' Pty Language Age/Gender VoiceName File [Other Languages]. As in SAPI, a description names the
    ' voice and its language ("VoiceName - Language"), so none stands inside another.
    Public Function GetVoices(RequiredAttributes As String, OptionalAttributes As String) As List(Of SpObjectToken)
        Dim voices As New List(Of SpObjectToken)
        Dim lines() As String = Espeak("--voices", "").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        For Each line As String In lines.Skip(1)
            Dim fields() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length >= 5 Then
                voices.Add(New SpObjectToken(fields(3).Replace("_", " ") & " - " & fields(1), fields(4)))
            End If
        Next
        Return voices
    End Function

    ' Speaks the text in the chosen voice and returns when speaking ends. Rate 0 is espeak-ng's
    ' normal 175 words a minute; 10 is three times as fast and -10 a third as fast.
    Public Function Speak(Text As String, Flags As SpeechVoiceSpeakFlags) As Integer
        Dim args As String = "-s " & CInt(175 * 3 ^ (Rate / 10))
        If Voice IsNot Nothing Then
            args &= " -v """ & Voice.Id & """"
        End If
        Espeak(args, Text)
        Return 1
    End Function

    Private Shared Function Espeak(args As String, input As String) As String
        Dim info As New ProcessStartInfo("espeak-ng", args)
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Using proc As Process = Process.Start(info)
            proc.StandardInput.Write(input)
            proc.StandardInput.Close()
            Dim output As String = proc.StandardOutput.ReadToEnd()
            proc.WaitForExit()
            Return output
        End Using
    End Function

End Class

Public Class SpObjectToken

    Private ReadOnly description As String
    Friend ReadOnly Id As String

    Friend Sub New(description As String, id As String)
        Me.description = description
        Me.Id = id
    End Sub

    Public Function GetDescription(Locale As Integer) As String
        Return description
    End Function

End Class

Public Enum SpeechVoiceSpeakFlags
    SVSFPurgeBeforeSpeak = 2
End Enum
