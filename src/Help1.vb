''' <summary>
''' A read-only help window whose text box fills the form and describes the editor's menus and
''' buttons, one line for each feature.
''' </summary>
Public Class Help1
    Inherits System.Windows.Forms.Form

    Friend WithEvents HelpTextBox As System.Windows.Forms.TextBox

    Public Sub New()
        Me.HelpTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'HelpTextBox
        '
        Me.HelpTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        ' Multiline is needed for the vbCrLf breaks to show as separate lines, and for
        ' DockStyle.Fill to stretch the box to the form's full height.
        Me.HelpTextBox.Multiline = True
        Me.HelpTextBox.Name = "HelpTextBox"
        ' ReadOnly blocks editing, but the text can still be selected and copied.
        Me.HelpTextBox.ReadOnly = True
        Me.HelpTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        ' The help text is fixed here, so it has to be edited by hand whenever a menu or button
        ' changes.
        Me.HelpTextBox.Text = "Browse: choose a .txt or .rtf e-book; Load shows it in the text area." & vbCrLf & _
            "Read: speaks the text in the voice chosen under Voice, at the speed of the slider." & vbCrLf & _
            "Speak > Speak Selected: speaks the selected text. Play Wav and Play MP3 play sound files." & vbCrLf & _
            "Voice > Make Default Voice: the chosen voice is chosen again at the next start." & vbCrLf & _
            "Find Word...: type a word and press Enter to find it in the text." & vbCrLf & _
            "B, I, U, P: bold, italic, underline or plain for the selected text." & vbCrLf & _
            "The coloured squares: font of the whole text, and the back colour of the text area." & vbCrLf & _
            "Colours: desktop, text area and font colour. Text: cut, copy, paste, select all, undo." & vbCrLf & _
            "Save: save the text as .txt or as .rtf. File: import e-books or PDF text, view a PDF, exit." & vbCrLf & _
            "Help > Unlock: enter your user name after buying the program."
        '
        'Help1
        '
        Me.ClientSize = New System.Drawing.Size(560, 240)
        Me.Controls.Add(Me.HelpTextBox)
        Me.Name = "Help1"
        Me.Text = "Help"
        Me.ResumeLayout(False)
        ' PerformLayout after ResumeLayout(False) applies the Fill docking at once.
        Me.PerformLayout()
    End Sub

End Class
