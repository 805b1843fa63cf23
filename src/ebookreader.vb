<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ebookreader
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base-class disposal run even if disposing the contained
        ' components throws, so the window handle and the form's own resources are still
        ' released.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the component container is only touched on
            ' an explicit Dispose. The Nothing check keeps Dispose from failing when the
            ' container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                ' The container holds the components built with Me.components in
                ' InitializeComponent: ContextMenuStrip1, the seven ToolTips and Timer1. None of
                ' them is in the Controls collection, so base disposal does not reach them and
                ' this call is what releases them. Timer1 starts enabled with a 13333 ms interval,
                ' so disposing it here also stops its ticks from reaching a form that is being
                ' torn down.
                components.Dispose()
            End If
        Finally
            ' This runs for both values of disposing. Base Form disposal also disposes the
            ' child controls in the Controls collection, so they need no separate call here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BrwseTpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprtEbksMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprtPDFMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SvTpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SveTxtasMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SvRtfMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SvWvasMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrtMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PgStrtComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.PgeStpComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.StrtChapterComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.StpChptrComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BkmrkMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LodeBkmrkMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeakAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeakSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpkSlctdToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoSpcsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AftrSpcsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wavVwMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mp3sowndsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cnvrtwavmp3MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChsVoicMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoicesComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.dfltviocMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Twekmane = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwekndxComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CpyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PsteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlctAlMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DsktopMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TxtAreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CntctusMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyNowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CpyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlctAlmowseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.booklocTextBox = New System.Windows.Forms.TextBox()
        Me.brwsButton = New System.Windows.Forms.Button()
        Me.lodeButton = New System.Windows.Forms.Button()
        Me.strButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BoldLabel = New System.Windows.Forms.Label()
        Me.ItlicLabel = New System.Windows.Forms.Label()
        Me.UdrlineLabel = New System.Windows.Forms.Label()
        Me.planeLabel = New System.Windows.Forms.Label()
        Me.fnttPictureBox = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.bookTextBox = New System.Windows.Forms.RichTextBox()
        Me.voicebox = New System.Windows.Forms.TextBox()
        Me.hiddnvoiceboxTextBox = New System.Windows.Forms.TextBox()
        Me.dnTextBox = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.pawsCheckBox = New System.Windows.Forms.CheckBox()
        Me.pgbrksListBox = New System.Windows.Forms.ListBox()
        Me.pgcntTextBox = New System.Windows.Forms.TextBox()
        Me.paidBox = New System.Windows.Forms.CheckBox()
        Me.localregval = New System.Windows.Forms.TextBox()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.redlineTextBox = New System.Windows.Forms.TextBox()
        Me.rdevrythnCheckBox = New System.Windows.Forms.CheckBox()
        Me.lncntTextBox = New System.Windows.Forms.TextBox()
        Me.filnumTextBox = New System.Windows.Forms.TextBox()
        Me.cntTextBox = New System.Windows.Forms.TextBox()
        Me.nmonlyTextBox = New System.Windows.Forms.TextBox()
        Me.spekeslctdCheckBox = New System.Windows.Forms.CheckBox()
        Me.japnseTextBox = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.bldToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.italcToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.undrlneToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.planeToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.fntToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtclrToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackcolrToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fnttPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrwseTpMenuItem, Me.SvTpMenuItem, Me.StartToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SpeakToolStripMenuItem, Me.ChsVoicMenuItem, Me.TextToolStripMenuItem, Me.ToolStripMenuItem7, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        '
        'BrwseTpMenuItem
        '
        Me.BrwseTpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrowsMenuItem, Me.ImprtEbksMenuItem, Me.ImprtPDFMenuItem, Me.ToolStripMenuItem2, Me.ExtMenuItem})
        Me.BrwseTpMenuItem.Name = "BrwseTpMenuItem"
        Me.BrwseTpMenuItem.Text = "File"
        Me.BrowsMenuItem.Name = "BrowsMenuItem"
        Me.BrowsMenuItem.Text = "Browse"
        Me.ImprtEbksMenuItem.Name = "ImprtEbksMenuItem"
        Me.ImprtEbksMenuItem.Text = "Import Ebooks"
        Me.ImprtPDFMenuItem.Name = "ImprtPDFMenuItem"
        Me.ImprtPDFMenuItem.Text = "Import PDF"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "View PDF"
        Me.ExtMenuItem.Name = "ExtMenuItem"
        Me.ExtMenuItem.Text = "Exit"
        '
        'SvTpMenuItem
        '
        Me.SvTpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SveTxtasMenuItem, Me.SvRtfMenuItem, Me.SvWvasMenuItem})
        Me.SvTpMenuItem.Name = "SvTpMenuItem"
        Me.SvTpMenuItem.Text = "Save"
        Me.SveTxtasMenuItem.Name = "SveTxtasMenuItem"
        Me.SveTxtasMenuItem.Text = "Save Text As"
        Me.SvRtfMenuItem.Name = "SvRtfMenuItem"
        Me.SvRtfMenuItem.Text = "Save Rich Text As"
        Me.SvWvasMenuItem.Name = "SvWvasMenuItem"
        Me.SvWvasMenuItem.Text = "Save Wav As"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StrtMenuItem, Me.PgStrtComboBox, Me.PgeStpComboBox, Me.StrtChapterComboBox, Me.StpChptrComboBox})
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Text = "Start"
        Me.StrtMenuItem.Name = "StrtMenuItem"
        Me.StrtMenuItem.Text = "Start Reading"
        Me.PgStrtComboBox.Name = "PgStrtComboBox"
        Me.PgStrtComboBox.ToolTipText = "Start Page"
        Me.PgeStpComboBox.Name = "PgeStpComboBox"
        Me.PgeStpComboBox.ToolTipText = "Stop Page"
        Me.StrtChapterComboBox.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.StrtChapterComboBox.Name = "StrtChapterComboBox"
        Me.StrtChapterComboBox.ToolTipText = "Start Chapter"
        Me.StpChptrComboBox.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.StpChptrComboBox.Name = "StpChptrComboBox"
        Me.StpChptrComboBox.ToolTipText = "Stop Chapter"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BkmrkMenuItem, Me.LodeBkmrkMenuItem})
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "Bookmark"
        Me.BkmrkMenuItem.Name = "BkmrkMenuItem"
        Me.BkmrkMenuItem.Text = "Save Bookmark"
        Me.LodeBkmrkMenuItem.Name = "LodeBkmrkMenuItem"
        Me.LodeBkmrkMenuItem.Text = "Load Bookmark"
        '
        'SpeakToolStripMenuItem
        '
        Me.SpeakToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpeakAllToolStripMenuItem, Me.SpeakSelectedToolStripMenuItem, Me.SpkSlctdToFileToolStripMenuItem, Me.ToolStripMenuItem1, Me.wavVwMenuItem, Me.mp3sowndsMenuItem, Me.Cnvrtwavmp3MenuItem})
        Me.SpeakToolStripMenuItem.Name = "SpeakToolStripMenuItem"
        Me.SpeakToolStripMenuItem.Text = "Speak"
        Me.SpeakAllToolStripMenuItem.Name = "SpeakAllToolStripMenuItem"
        Me.SpeakAllToolStripMenuItem.Text = "Speak All"
        Me.SpeakSelectedToolStripMenuItem.Name = "SpeakSelectedToolStripMenuItem"
        Me.SpeakSelectedToolStripMenuItem.Text = "Speak Selected"
        Me.SpkSlctdToFileToolStripMenuItem.Name = "SpkSlctdToFileToolStripMenuItem"
        Me.SpkSlctdToFileToolStripMenuItem.Text = "Speak Selected To File"
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoSpcsMenuItem, Me.AftrSpcsMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Spaces"
        Me.NoSpcsMenuItem.Name = "NoSpcsMenuItem"
        Me.NoSpcsMenuItem.Text = "No Spaces"
        Me.AftrSpcsMenuItem.Name = "AftrSpcsMenuItem"
        Me.AftrSpcsMenuItem.Text = "After Spaces"
        Me.wavVwMenuItem.Name = "wavVwMenuItem"
        Me.wavVwMenuItem.Text = "Play Wav"
        Me.mp3sowndsMenuItem.Name = "mp3sowndsMenuItem"
        Me.mp3sowndsMenuItem.Text = "Play MP3"
        Me.Cnvrtwavmp3MenuItem.Name = "Cnvrtwavmp3MenuItem"
        Me.Cnvrtwavmp3MenuItem.Text = "Convert Wav To MP3"
        '
        'ChsVoicMenuItem
        '
        Me.ChsVoicMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VoicesComboBox, Me.dfltviocMenuItem, Me.Twekmane})
        Me.ChsVoicMenuItem.Name = "ChsVoicMenuItem"
        Me.ChsVoicMenuItem.Text = "Voice"
        Me.VoicesComboBox.Name = "VoicesComboBox"
        Me.VoicesComboBox.Size = New System.Drawing.Size(250, 23)
        Me.dfltviocMenuItem.Name = "dfltviocMenuItem"
        Me.dfltviocMenuItem.Text = "Make Default Voice"
        Me.Twekmane.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TwekndxComboBox})
        Me.Twekmane.Name = "Twekmane"
        Me.Twekmane.Text = "Tweak"
        Me.TwekndxComboBox.Name = "TwekndxComboBox"
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtMenuItem, Me.CpyMenuItem, Me.PsteMenuItem, Me.SlctAlMenuItem, Me.UndoMenuItem})
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Text = "Text"
        Me.CtMenuItem.Name = "CtMenuItem"
        Me.CtMenuItem.Text = "Cut"
        Me.CpyMenuItem.Name = "CpyMenuItem"
        Me.CpyMenuItem.Text = "Copy"
        Me.PsteMenuItem.Name = "PsteMenuItem"
        Me.PsteMenuItem.Text = "Paste"
        Me.SlctAlMenuItem.Name = "SlctAlMenuItem"
        Me.SlctAlMenuItem.Text = "Select All"
        Me.UndoMenuItem.Name = "UndoMenuItem"
        Me.UndoMenuItem.Text = "Undo"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DsktopMenuItem, Me.TxtAreMenuItem, Me.FontToolStripMenuItem})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "Colours"
        Me.DsktopMenuItem.Name = "DsktopMenuItem"
        Me.DsktopMenuItem.Text = "Desktop"
        Me.TxtAreMenuItem.Name = "TxtAreMenuItem"
        Me.TxtAreMenuItem.Text = "Text Area"
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Text = "Font Colour"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.AboutToolStripMenuItem, Me.UnlockToolStripMenuItem, Me.CntctusMenuItem, Me.BuyNowMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Text = "Help"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        Me.UnlockToolStripMenuItem.Name = "UnlockToolStripMenuItem"
        Me.UnlockToolStripMenuItem.Text = "Unlock"
        Me.CntctusMenuItem.Name = "CntctusMenuItem"
        Me.CntctusMenuItem.Text = "Contact Us"
        Me.BuyNowMenuItem.Name = "BuyNowMenuItem"
        Me.BuyNowMenuItem.Text = "Buy Now"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CpyToolStripMenuItem, Me.PstToolStripMenuItem, Me.SlctAlmowseMenuItem, Me.UndoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Text = "Cut"
        Me.CpyToolStripMenuItem.Name = "CpyToolStripMenuItem"
        Me.CpyToolStripMenuItem.Text = "Copy"
        Me.PstToolStripMenuItem.Name = "PstToolStripMenuItem"
        Me.PstToolStripMenuItem.Text = "Paste"
        Me.SlctAlmowseMenuItem.Name = "SlctAlmowseMenuItem"
        Me.SlctAlmowseMenuItem.Text = "Select All"
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'booklocTextBox
        '
        Me.booklocTextBox.Location = New System.Drawing.Point(40, 32)
        Me.booklocTextBox.Name = "booklocTextBox"
        Me.booklocTextBox.Size = New System.Drawing.Size(300, 20)
        '
        'brwsButton
        '
        Me.brwsButton.Location = New System.Drawing.Point(346, 30)
        Me.brwsButton.Name = "brwsButton"
        Me.brwsButton.Size = New System.Drawing.Size(60, 24)
        Me.brwsButton.Text = "Browse"
        '
        'lodeButton
        '
        Me.lodeButton.Location = New System.Drawing.Point(410, 30)
        Me.lodeButton.Name = "lodeButton"
        Me.lodeButton.Size = New System.Drawing.Size(60, 24)
        Me.lodeButton.Text = "Load"
        '
        'strButton
        '
        Me.strButton.Location = New System.Drawing.Point(474, 30)
        Me.strButton.Name = "strButton"
        Me.strButton.Size = New System.Drawing.Size(60, 24)
        Me.strButton.Text = "Start"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(538, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 24)
        Me.Button1.Text = "Read"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(604, 28)
        Me.TrackBar1.Maximum = 10
        Me.TrackBar1.Minimum = 0
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(120, 45)
        Me.TrackBar1.Value = 5
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(730, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(110, 20)
        Me.TextBox1.Text = "Find Word..."
        '
        'BoldLabel
        '
        Me.BoldLabel.Location = New System.Drawing.Point(846, 34)
        Me.BoldLabel.Name = "BoldLabel"
        Me.BoldLabel.Size = New System.Drawing.Size(18, 18)
        Me.BoldLabel.Text = "B"
        Me.bldToolTip.SetToolTip(Me.BoldLabel, "Bold")
        '
        'ItlicLabel
        '
        Me.ItlicLabel.Location = New System.Drawing.Point(866, 34)
        Me.ItlicLabel.Name = "ItlicLabel"
        Me.ItlicLabel.Size = New System.Drawing.Size(18, 18)
        Me.ItlicLabel.Text = "I"
        Me.italcToolTip.SetToolTip(Me.ItlicLabel, "Italic")
        '
        'UdrlineLabel
        '
        Me.UdrlineLabel.Location = New System.Drawing.Point(886, 34)
        Me.UdrlineLabel.Name = "UdrlineLabel"
        Me.UdrlineLabel.Size = New System.Drawing.Size(18, 18)
        Me.UdrlineLabel.Text = "U"
        Me.undrlneToolTip.SetToolTip(Me.UdrlineLabel, "Underline")
        '
        'planeLabel
        '
        Me.planeLabel.Location = New System.Drawing.Point(906, 34)
        Me.planeLabel.Name = "planeLabel"
        Me.planeLabel.Size = New System.Drawing.Size(18, 18)
        Me.planeLabel.Text = "P"
        Me.planeToolTip.SetToolTip(Me.planeLabel, "Plain")
        '
        'fnttPictureBox
        '
        Me.fnttPictureBox.BackColor = System.Drawing.Color.SteelBlue
        Me.fnttPictureBox.Location = New System.Drawing.Point(928, 32)
        Me.fnttPictureBox.Name = "fnttPictureBox"
        Me.fnttPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.fntToolTip.SetToolTip(Me.fnttPictureBox, "Font")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Goldenrod
        Me.PictureBox2.Location = New System.Drawing.Point(952, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.BackcolrToolTip.SetToolTip(Me.PictureBox2, "Back Colour")
        '
        'bookTextBox
        '
        Me.bookTextBox.ContextMenuStrip = Me.ContextMenuStrip1
        Me.bookTextBox.Location = New System.Drawing.Point(40, 80)
        Me.bookTextBox.Name = "bookTextBox"
        Me.bookTextBox.Size = New System.Drawing.Size(920, 575)
        '
        'hidden state controls
        '
        Me.voicebox.Name = "voicebox"
        Me.voicebox.Visible = False
        Me.hiddnvoiceboxTextBox.Name = "hiddnvoiceboxTextBox"
        Me.hiddnvoiceboxTextBox.Visible = False
        Me.dnTextBox.Name = "dnTextBox"
        Me.dnTextBox.Visible = False
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Visible = False
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Visible = False
        Me.pawsCheckBox.Name = "pawsCheckBox"
        Me.pawsCheckBox.Visible = False
        Me.pgbrksListBox.Name = "pgbrksListBox"
        Me.pgbrksListBox.Visible = False
        Me.pgcntTextBox.Name = "pgcntTextBox"
        Me.pgcntTextBox.Visible = False
        Me.paidBox.Name = "paidBox"
        Me.paidBox.Visible = False
        Me.localregval.Name = "localregval"
        Me.localregval.Visible = False
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Text = "0"
        Me.txtTime.Visible = False
        Me.redlineTextBox.Name = "redlineTextBox"
        Me.redlineTextBox.Visible = False
        Me.rdevrythnCheckBox.Name = "rdevrythnCheckBox"
        Me.rdevrythnCheckBox.Visible = False
        Me.lncntTextBox.Name = "lncntTextBox"
        Me.lncntTextBox.Visible = False
        Me.filnumTextBox.Name = "filnumTextBox"
        Me.filnumTextBox.Visible = False
        Me.cntTextBox.Name = "cntTextBox"
        Me.cntTextBox.Visible = False
        Me.nmonlyTextBox.Name = "nmonlyTextBox"
        Me.nmonlyTextBox.Visible = False
        Me.spekeslctdCheckBox.Name = "spekeslctdCheckBox"
        Me.spekeslctdCheckBox.Visible = False
        Me.japnseTextBox.Name = "japnseTextBox"
        Me.japnseTextBox.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 13333
        '
        'ebookreader
        '
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.booklocTextBox, Me.brwsButton, Me.lodeButton, Me.strButton, Me.Button1, Me.TrackBar1, Me.TextBox1, Me.BoldLabel, Me.ItlicLabel, Me.UdrlineLabel, Me.planeLabel, Me.fnttPictureBox, Me.PictureBox2, Me.bookTextBox})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.voicebox, Me.hiddnvoiceboxTextBox, Me.dnTextBox, Me.ListBox1, Me.RichTextBox2, Me.pawsCheckBox, Me.pgbrksListBox, Me.pgcntTextBox, Me.paidBox, Me.localregval, Me.txtTime, Me.redlineTextBox, Me.rdevrythnCheckBox, Me.lncntTextBox, Me.filnumTextBox, Me.cntTextBox, Me.nmonlyTextBox, Me.spekeslctdCheckBox, Me.japnseTextBox})
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "ebookreader"
        Me.Text = "Master Ebook Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fnttPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
