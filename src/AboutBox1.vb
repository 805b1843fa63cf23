Public Class AboutBox1
    Inherits System.Windows.Forms.Form

    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button

    Public Sub New()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        ' SuspendLayout, paired with ResumeLayout(False) at the end, holds back layout until every
        ' control has its size and place.
        Me.SuspendLayout()
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(12, 12)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(356, 110)
        Me.InfoLabel.Text = My.Application.Info.ProductName & vbCrLf & _
            "Version " & My.Application.Info.Version.ToString & vbCrLf & _
            My.Application.Info.Copyright & vbCrLf & vbCrLf & _
            My.Application.Info.Description
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        ' DialogResult OK closes the window when it is shown with ShowDialog. AcceptButton below
        ' lets Enter press it as well.
        Me.OKButton.Location = New System.Drawing.Point(293, 130)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.Text = "OK"
        '
        'AboutBox1
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(380, 165)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.OKButton)
        Me.Name = "AboutBox1"
        Me.Text = "About " & My.Application.Info.ProductName
        Me.ResumeLayout(False)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The About menu opens this window with Show, not ShowDialog, and DialogResult alone
        ' closes only modal windows, so Close is needed here.
        Me.Close()
    End Sub

End Class
