''' <summary>
''' These tests check reading aloud, the speech limit, speed, media playback and the spoken exit
''' prompt. The program's voice object hands speech to the fake espeak-ng, which logs its arguments
''' and text, so Calls shows which voice, speed and words were used. The fake's voice list ends with
''' three extra voices, and VOICES trims that list.
''' </summary>
Public Class SpeechTests

    <Fact>
    Public Sub ReadSpeaksEachBookInTheChosenVoice()
        Run(Sub(window)
                window.bookTextBox.Text = "The first book."
                window.Button1.PerformClick()
                ' The window picks a voice on its own on the first read; index 3 is the one it
                ' chose here.
                Assert.Equal(3, window.VoicesComboBox.SelectedIndex)
                ' The slider starts at Rate 0, and 175 times 3 to the power 0 is 175.
                Assert.Contains("-s 175 -v ", Calls())
                Assert.Contains(" The first book.", Calls())
                ' Only the chosen voice speaks, though "Persian" is a part of its name.
                window.VoicesComboBox.SelectedItem = "Persian (Pinglish) - fa-latn"
                window.bookTextBox.Text = "The second book."
                window.Button1.PerformClick()
                ' Exactly one logged line holds the second book, so no voice whose name merely
                ' contains the chosen one spoke as well.
                Assert.Equal("ran espeak-ng -s 175 -v ira/fa-Latn The second book.", Assert.Single(Calls().Split(vbLf).Where(Function(l) l.Contains("second"))))
                ' With only two voices listed, the last one speaks.
                Environment.SetEnvironmentVariable("VOICES", "3")
                ' Emptying the list makes the next read list the voices again, now trimmed by
                ' VOICES.
                window.VoicesComboBox.Items.Clear()
                window.Button1.PerformClick()
                Assert.Contains("-v sem/am The second book.", Calls())
            End Sub)
    End Sub

    <Fact>
    Public Sub ReadStopsPast500CharactersAndOnAnEmptyBook()
        Run(Sub(window)
                window.bookTextBox.Text = New String("a"c, 500)
                window.Button1.PerformClick()
                ' Exactly 500 characters are still within the limit and are spoken.
                Assert.Contains(New String("a"c, 500), Calls())
                window.bookTextBox.Text = New String("b"c, 501)
                window.Button1.PerformClick()
                Assert.StartsWith("Playback is limited to 500 charachters", Shown.Last)
                window.bookTextBox.Text = ""
                window.Button1.PerformClick()
                ' Neither the 501 b's nor the empty book reached the speech engine.
                Assert.DoesNotContain("b", Calls())
                ' Three message boxes in all came from these three clicks.
                Assert.Equal(3, Shown.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub SpeakSelectedSpeaksAtEachClickUnderTheSameLimit()
        Run(Sub(window)
                window.bookTextBox.Text = "alpha beta gamma " & New String("d"c, 501)
                ' Characters 6 to 9 of the text are "beta".
                window.bookTextBox.Select(6, 4)
                window.SpeakSelectedToolStripMenuItem.PerformClick()
                window.SpeakSelectedToolStripMenuItem.PerformClick()
                Assert.True(Called(" beta" & vbLf, 2))
                ' The 501 d's start at 17, right after "alpha beta gamma ".
                window.bookTextBox.Select(17, 501)
                window.SpeakSelectedToolStripMenuItem.PerformClick()
                Assert.StartsWith("Playback is limited to 500 charachters", Shown.Last)
                Assert.DoesNotContain("ddd", Calls())
            End Sub)
    End Sub

    <Fact>
    Public Sub SpeedFollowsTheSlider()
        Run(Sub(window)
                window.bookTextBox.Text = "Faster"
                window.Button1.PerformClick()
                CType(window.Controls("TrackBar1"), TrackBar).Value = 8
                window.Button1.PerformClick()
                Assert.Contains("ran espeak-ng -s 175 ", Calls())
                ' 243 is 175 times 3 to the power 0.3, rounded, which is Rate 3; slider value 8
                ' gives that rate.
                Assert.Contains("ran espeak-ng -s 243 ", Calls())
            End Sub)
    End Sub

    <Fact>
    Public Sub PlayWavStartsTheMediaPlayerWhichIsMissingHere()
        Dim wav = Path.Combine(Work, "sound.wav")
        File.WriteAllText(wav, "")
        Run(Sub(window)
                Answers.Enqueue(wav)
                ' Opening the wav file starts a player that is not installed, and the start fails
                ' with a Win32Exception.
                Assert.Throws(Of ComponentModel.Win32Exception)(Sub() window.wavVwMenuItem.PerformClick())
            End Sub)
    End Sub

    <Fact>
    Public Sub PlayMp3OpensTheFile()
        Dim mp3 = Path.Combine(Work, "sound.mp3")
        File.WriteAllText(mp3, "")
        Run(Sub(window)
                Answers.Enqueue(mp3)
                window.mp3sowndsMenuItem.PerformClick()
                ' The mp3 is handed to the system opener with its full path, and the window stays
                ' open.
                Assert.True(Called("ran xdg-open " & mp3 & vbLf))
                Assert.True(window.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitAnsweredNoSpeaksTheQuestionAndTheCancel()
        Run(Sub(window)
                ' With nothing queued the exit question is answered No.
                window.ExtMenuItem.PerformClick()
                Assert.Equal("Are you sure you want to exit?", Shown.Last)
                Assert.Contains(" Are you sure you want to exit?" & vbLf, Calls())
                ' The question and the cancel notice are both spoken, besides being shown.
                Assert.Contains(" Program exit has been cancelled", Calls())
            End Sub)
    End Sub

End Class
