''' <summary>
''' These tests drive the ebookreader main window through Run and check what it does at startup,
''' from its menus and on its trial timer. Dialog answers are queued in Answers before the step that
''' asks. Message texts are read back from Shown in the order they appeared, and Called checks which
''' commands were run. Registry values and the VOICES variable carry state from one window to a
''' fresh ebookreader.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub StartAsksToBuyAndFillsTheMenus()
        ' Queued before Run because the first prompt comes at startup; answering Yes is followed
        ' by the vendor page being opened.
        Answers.Enqueue(DialogResult.Yes)
        Run(Sub(window)
                Assert.StartsWith("This is only a demo", Shown(0))
                Assert.True(Called("ran xdg-open http://www.software-vendor.example/ClipReader.html" & vbLf))
                Assert.Equal("Please install Windows Media Player to continue", Shown(1))
                Dim voices = window.VoicesComboBox.Items.Cast(Of String)()
                Assert.Contains("English (America) - en-us", voices)
                Assert.DoesNotContain(voices, Function(v) v.Contains("Sample") Or v.Contains("Mike") Or v.Contains("Mary"))
                ' With no default voice stored, startup leaves the voice list unselected.
                Assert.Equal(-1, window.VoicesComboBox.SelectedIndex)
                ' Page start offers 2000 numbers, while page stop holds the same 2000 plus "End"
                ' at index 2000, 2001 items in all.
                Assert.Equal(2000, window.PgStrtComboBox.Items.Count)
                Assert.Equal("2000", window.PgeStpComboBox.Items(1999))
                Assert.Equal("End", window.PgeStpComboBox.Items(2000))
                ' The tweak list has 500 entries with "100" preselected.
                Assert.Equal(500, window.TwekndxComboBox.Items.Count)
                Assert.Equal("100", window.TwekndxComboBox.SelectedItem)
                Assert.Equal(5, CType(window.Controls("TrackBar1"), TrackBar).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub DefaultVoiceIsStoredAndChosenAtTheNextStart()
        Run(Sub(window)
                window.dfltviocMenuItem.PerformClick()
                ' With nothing selected, a warning is shown instead of a question, so no answer is
                ' queued.
                Assert.Equal("You must select a voice first!", Shown.Last)
                window.VoicesComboBox.SelectedIndex = 7
                ' Queued before the click because, with a voice chosen, the menu asks for
                ' confirmation.
                Answers.Enqueue(DialogResult.Yes)
                window.dfltviocMenuItem.PerformClick()
                Assert.Equal("Make current voice the default voice?", Shown.Last)
                Dim again As New ebookreader()
                again.Show()
                ' A fresh window reads the stored index 7 back and selects it.
                Assert.Equal(7, again.VoicesComboBox.SelectedIndex)
                ' Once the saved voice is gone from a shorter list, the program still starts.
                Environment.SetEnvironmentVariable("VOICES", "3")
                ' VOICES of 3 gives a list with no entry at the stored index 7, so nothing is
                ' selected and the form still shows.
                Dim fewer As New ebookreader()
                fewer.Show()
                Assert.True(fewer.Visible)
                Assert.Equal(-1, fewer.VoicesComboBox.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsProductVersionAndCopyright()
        Run(Sub(window)
                window.AboutToolStripMenuItem.PerformClick()
                ' Single also checks that exactly one About box is open.
                Dim about = Application.OpenForms.OfType(Of AboutBox1).Single()
                Assert.Contains("Master Ebook Editor", about.InfoLabel.Text)
                Assert.Contains("Version 1.0.0", about.InfoLabel.Text)
                Assert.Contains("Copyright", about.InfoLabel.Text)
                about.OKButton.PerformClick()
                Assert.False(about.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsUsage()
        Run(Sub(window)
                window.HelpToolStripMenuItem1.PerformClick()
                Assert.Contains("Make Default Voice", Application.OpenForms.OfType(Of Help1).Single().HelpTextBox.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnlockStoresTheUserNameThatCheckforuserReads()
        Run(Sub(window)
                window.UnlockToolStripMenuItem.PerformClick()
                Dim unlock = Application.OpenForms.OfType(Of secure1).Single()
                unlock.UserTextBox.Text = "reader"
                unlock.UnlockButton.PerformClick()
                ' Called directly to read back the name the unlock form stored, which appears as
                ' "reader.txt"; storing a name alone leaves paidBox unchecked.
                window.checkforuser()
                Assert.Equal("reader.txt", window.localregval.Text)
                Assert.Equal(CheckState.Unchecked, window.paidBox.CheckState)
            End Sub)
    End Sub

    <Fact>
    Public Sub TrialTimerChecksTheKeyAndStopsOnlyWhenPaid()
        Run(Sub(window)
                window.txtTime.Text = "4"
                ' A tick moves the counter from 4 to 5, and reaching 5 adds the two key warnings
                ' after the two startup messages.
                Raise(window.Timer1, "OnTick", EventArgs.Empty)
                Assert.Equal("5", window.txtTime.Text)
                Assert.StartsWith("No program key found!", Shown(2))
                Assert.StartsWith("Master Ebook Editor will terminate in 10 minutes", Shown(3))
                Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Master Ebook Editor\Username", "theuser", "reader")
                window.txtTime.Text = "4"
                ' Setting the text to 5 by hand runs the check again; with a Username value
                ' present, no further message appears and the count stays 4.
                window.txtTime.Text = "5"
                Assert.Equal(4, Shown.Count)
                Assert.Equal(CheckState.Unchecked, window.paidBox.CheckState)
                ' While unpaid, the timer keeps running past 10.
                window.txtTime.Text = "10"
                Assert.True(window.Timer1.Enabled)
                window.paidBox.Checked = True
                window.txtTime.Text = "11"
                Assert.False(window.Timer1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAChapterClearsThePages()
        Run(Sub(window)
                ' Both chapter lists are checked in turn; the pages are set again each pass
                ' because the previous pass cleared them.
                For Each chapter In {window.StrtChapterComboBox, window.StpChptrComboBox}
                    window.PgStrtComboBox.SelectedIndex = 4
                    window.PgeStpComboBox.SelectedIndex = 9
                    ' Moving the selection by one raises the change, and from -1 this selects
                    ' index 0.
                    chapter.SelectedIndex = chapter.SelectedIndex + 1
                    Assert.Equal(-1, window.PgStrtComboBox.SelectedIndex)
                    Assert.Equal(-1, window.PgeStpComboBox.SelectedIndex)
                Next
            End Sub)
    End Sub

End Class
