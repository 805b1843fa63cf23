''' <summary>
''' A resizable viewer window holding one docked browser control. The caller shows the window and
''' then navigates the browser to a PDF path.
''' </summary>
Public Class PDFview
    Inherits System.Windows.Forms.Form

    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser

    Public Sub New()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Name = "WebBrowser1"
        '
        'PDFview
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "PDFview"
        Me.Text = "View PDF"
        Me.ResumeLayout(False)
    End Sub

End Class
