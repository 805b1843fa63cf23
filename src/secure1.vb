''' <summary>
''' A small unlock window with a label, a text box for the user name and an Unlock button. Enter
''' also presses the button, because the button is the form's AcceptButton. Clicking it writes the
''' typed name under the current user's registry and closes the window.
''' </summary>
Public Class secure1
    Inherits System.Windows.Forms.Form

    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UnlockButton As System.Windows.Forms.Button

    Public Sub New()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.UserTextBox = New System.Windows.Forms.TextBox()
        Me.UnlockButton = New System.Windows.Forms.Button()
        ' Layout is held until ResumeLayout and PerformLayout at the end, so the controls below
        ' are placed once rather than after each property is set.
        Me.SuspendLayout()
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(12, 15)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(70, 20)
        Me.NameLabel.Text = "User name:"
        '
        'UserTextBox
        '
        Me.UserTextBox.Location = New System.Drawing.Point(85, 12)
        Me.UserTextBox.Name = "UserTextBox"
        Me.UserTextBox.Size = New System.Drawing.Size(200, 20)
        '
        'UnlockButton
        '
        Me.UnlockButton.Location = New System.Drawing.Point(210, 45)
        Me.UnlockButton.Name = "UnlockButton"
        Me.UnlockButton.Size = New System.Drawing.Size(75, 23)
        Me.UnlockButton.Text = "Unlock"
        '
        'secure1
        '
        Me.AcceptButton = Me.UnlockButton
        Me.ClientSize = New System.Drawing.Size(300, 80)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.UserTextBox)
        Me.Controls.Add(Me.UnlockButton)
        Me.Name = "secure1"
        Me.Text = "Unlock"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ' Stores the user name where checkforuser reads it; the vendor's lookup then decides.
    Private Sub UnlockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockButton.Click
        Dim key As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key if it already exists and creates it otherwise, so both a
        ' first unlock and a repeated one get a writable key.
        key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Master Ebook Editor\\Username")
        ' The text is stored as typed under the value name theuser; an empty box stores an empty
        ' string, because nothing checks it first.
        key.SetValue("theuser", UserTextBox.Text)
        ' Closing releases the registry handle before the window goes away.
        key.Close()
        Me.Close()
    End Sub

End Class
