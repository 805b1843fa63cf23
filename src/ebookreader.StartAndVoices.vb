' Builds the reading form's voice and page controls and speaks text typed into voicebox through a
' SAPI voice. On load it shows a purchase prompt, fills the voice list, the tweak list and the
' page start and stop lists, sizes the book box, and restores the saved voice index from the
' current user's registry. getvoice must run after lodevoices, because the stored value is an
' index into the filled list. Unless spekeslctdCheckBox is checked, text over 500 characters is
' refused and not spoken.
Imports System.IO
Imports System.IO.StringReader
Imports Microsoft.Win32
Partial Public Class ebookreader
    Inherits System.Windows.Forms.Form

    Private start As Integer = 0
    Private indexOfSearchText As Integer = 0
    Private Sub voicebox_TextChanged(sender As Object, e As EventArgs) Handles voicebox.TextChanged
        If voicebox.Text = "" Then


        Else
            ' The voice list may still be empty if text arrives before ebookreader_Load has filled it.
            If VoicesComboBox.Items.Count = 0 Then
                lodevoices()
            End If
            ' Index 3 is the fourth voice; with three or fewer voices listed, the last one is
            ' picked.
            If VoicesComboBox.SelectedIndex = -1 And VoicesComboBox.Items.Count > 0 Then
                VoicesComboBox.SelectedIndex = Math.Min(3, VoicesComboBox.Items.Count - 1)
            End If
            If spekeslctdCheckBox.CheckState = CheckState.Checked Then
            Else
                Dim charchount1 = Len(voicebox.Text)
                ' With 501 characters the prompt shows and the sub returns before speaking;
                ' exactly 500 characters are spoken.
                If charchount1 > 500 Then
                    Dim buynow = "Playback is limited to 500 charachters until" + Chr(13) + "Master Ebook Editor is purchased online. Buy Now?"
                    Dim msg = "Buy online Now?"
                    Dim style = MsgBoxStyle.YesNo
                    Dim myresult As MsgBoxResult = MsgBox(buynow, style, msg)

                    If myresult = MsgBoxResult.Yes Then
                        BuyNowMenuItem.PerformClick()
                    End If

                    Exit Sub
                End If

            End If
            ' A new voice object is made on each text change. Every installed voice whose
            ' description is contained in the selected item's text speaks, and the purge flag
            ' drops any speech still queued.
            Dim MySpeech As SpeechLib.SpVoice = CreateObject("SAPI.SpVoice")
            For Each voiVoice As SpeechLib.SpObjectToken In MySpeech.GetVoices("", "")
                Dim voiceString As String = voiVoice.GetDescription(0).ToString
                ' With no voice listed there is no selected item, and no voice speaks.
                If Convert.ToString(VoicesComboBox.SelectedItem).Contains(voiceString) Then
                    MySpeech.Voice = voiVoice

                    ' The track bar is set to 5 at load, which gives rate 0, the SAPI default; a
                    ' bar value of 0 gives -5.
                    MySpeech.Rate = TrackBar1.Value - 5
                    MySpeech.Speak(voicebox.Text.ToString, SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
                End If
            Next

            ' Clearing the box after speaking makes the 500-character limit apply again to the
            ' next text change.
            spekeslctdCheckBox.CheckState = CheckState.Unchecked

        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ebookreader_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim buynow As String = "This is only a demo of the actual program and" + Chr(13) + "the main program features are disabled. Would you" + Chr(13) + "like to buy the full version instantly online now?"
        Dim msg As String = "Buy online Now?"
        Dim style As MsgBoxStyle = MsgBoxStyle.YesNo
        Dim myresult As MsgBoxResult = MsgBox(buynow, style, msg)

        If myresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        End If
        lodevoices()
        lodestrtcombo()
        lodefinitocombo()
        ' The book box is sized 80 pixels narrower and 125 pixels shorter than the form, once at
        ' load only.
        bookTextBox.Width = Me.Width - 80
        bookTextBox.Height = Me.Height - 125
        TrackBar1.Value = 5

        ' Only this fixed folder is checked; loading goes on after the message either way.
        If IO.Directory.Exists("C:\Program Files\Windows Media Player") = False Then
            MsgBox("Please install Windows Media Player to continue", MsgBoxStyle.Critical, "Master Ebook Editor Message")
        End If
        populateTwekbox()
        getvoice()
    End Sub
    Sub getvoice()
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Master Ebook Editor\\Voice", False)
        If regKey Is Nothing Then

        Else
            ' The stored Selection is an index into VoicesComboBox as lodevoices fills it, so a
            ' change in filtering or voice order moves the saved choice, and an index past the
            ' list, as after a voice was removed, chooses none. It defaults to 0.
            Dim voicendx As String = regKey.GetValue("Selection", 0).ToString
            ' The registry string is converted to a number for both the comparison and the
            ' assignment, so a non-numeric stored value cannot be compared.
            If voicendx < VoicesComboBox.Items.Count Then
                VoicesComboBox.SelectedIndex = voicendx
            End If
            regKey.Close()
        End If
    End Sub
    Sub savVoic()
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Master Ebook Editor\\Voice")
        ' With nothing selected this stores -1, and getvoice later assigns -1, which leaves no
        ' voice selected.
        regKey.SetValue("Selection", VoicesComboBox.SelectedIndex)
        regKey.Close()
    End Sub

    Public Sub populateTwekbox()
        ' The loop adds "1" through "500", so index 99 selects "100".
        Dim ndx As Integer = 1
        Do
            TwekndxComboBox.Items.Add(ndx.ToString)
            ndx = ndx + 1
        Loop Until ndx = 501
        TwekndxComboBox.SelectedIndex = 99

    End Sub
    Sub lodefinitocombo()


        ' Items "1" through "2000" are added, then "End" at index 2000, after the last page
        ' number.
        Dim counter As Integer = 1
        Do
            PgeStpComboBox.Items.Add(counter.ToString)
            counter = counter + 1
        Loop Until counter = 2001
        PgeStpComboBox.Items.Add("End")


    End Sub
    Sub lodestrtcombo()


        ' Same page numbers as the stop list, but with no "End" entry.
        Dim counter As Integer = 1
        Do
            PgStrtComboBox.Items.Add(counter.ToString)
            counter = counter + 1
        Loop Until counter = 2001


    End Sub

    Sub lodevoices()
        Dim MySpeech As SpeechLib.SpVoice = CreateObject("SAPI.SpVoice")
        For Each voiVoice As SpeechLib.SpObjectToken In MySpeech.GetVoices("", "")
            ' Voices whose descriptions contain any of these three words are left out, so list
            ' indexes count only the remaining voices.
            If voiVoice.GetDescription(0).ToString.Contains("Sample") Then
            ElseIf voiVoice.GetDescription(0).ToString.Contains("Mike") Then
            ElseIf voiVoice.GetDescription(0).ToString.Contains("Mary") Then
            Else
                VoicesComboBox.Items.Add(voiVoice.GetDescription(0).ToString)
            End If
        Next
        MySpeech = Nothing
    End Sub

    Private Sub brwsButton_Click(sender As Object, e As EventArgs) Handles brwsButton.Click
        Dim loadfiledialog As New OpenFileDialog
        loadfiledialog.Title = "Please Select Saved Text File"
        loadfiledialog.Filter = "Text files|*.rtf; *.txt;"
        loadfiledialog.FileName = ""
        loadfiledialog.InitialDirectory = "C:\Program Files\Master Ebook Editor\Files"
        If loadfiledialog.ShowDialog() = DialogResult.OK Then
            booklocTextBox.Text = loadfiledialog.FileName
        End If
        ' The load button is clicked even when the dialog is cancelled, and then it uses whatever
        ' path the box already holds.
        lodeButton.PerformClick()
    End Sub

End Class
