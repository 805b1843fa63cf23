''' <summary>
''' An empty form that carries only the program's title and size.
''' </summary>
Public Class blank
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.ClientSize = New System.Drawing.Size(300, 200)
        Me.Name = "blank"
        Me.Text = "Master Ebook Editor"
    End Sub

End Class
