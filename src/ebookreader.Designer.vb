Partial Class ebookreader
    Inherits System.Windows.Forms.Form

    Friend WithEvents booklocTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents strButton As System.Windows.Forms.Button
    Friend WithEvents voicebox As System.Windows.Forms.TextBox
    Friend WithEvents brwsButton As System.Windows.Forms.Button
    Friend WithEvents lodeButton As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PgStrtComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents PgeStpComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BkmrkMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LodeBkmrkMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeakAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeakSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents bookTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents ChsVoicMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents VoicesComboBox As System.Windows.Forms.ToolStripComboBox
    Private WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents pawsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents hiddnvoiceboxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoSpcsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AftrSpcsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pgbrksListBox As System.Windows.Forms.ListBox
    Friend WithEvents pgcntTextBox As System.Windows.Forms.TextBox
    Friend WithEvents paidBox As System.Windows.Forms.CheckBox
    Friend WithEvents SvTpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SveTxtasMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SvWvasMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrwseTpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrtMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrtChapterComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents StpChptrComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents localregval As System.Windows.Forms.TextBox
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DsktopMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
