Imports Microsoft.Win32
Imports System.IO
Imports System.Net
Partial Public Class ebookreader
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button2_Click_1 calls this, and its empty body makes that call do nothing.
    ''' </summary>
    Sub wavslices()

    End Sub

    Private Sub reloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Shows the purchase prompt. Yes clicks BuyNowMenuItem, whose handler opens the purchase page
    ''' through opentarget, and No simply returns. Chr(13) splits the message into two lines. The
    ''' handlers for BkmrkMenuItem, LodeBkmrkMenuItem, SpeakAllToolStripMenuItem, NoSpcsMenuItem,
    ''' AftrSpcsMenuItem and SvWvasMenuItem repeat this prompt word for word, so a change to its
    ''' wording must be made in each of them.
    ''' </summary>
    Private Sub strButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles strButton.Click
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = " You must buy Master Ebook Editor to access this feature." + Chr(13) + " Would you like to buy Master Ebook Editor instantly online now?"
        capstr = "Buy online Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        Else

            Exit Sub

        End If
    End Sub

    Sub nwfrmlaunch()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Emptied first, so the same text read again still changes voicebox and is spoken.
        voicebox.Text = ""
        readall()
    End Sub

    ''' <summary>
    ''' Copies the whole editor text into voicebox. An empty editor leaves voicebox as it is, which
    ''' means empty when called from Button1_Click.
    ''' </summary>
    Sub readall()

        If bookTextBox.Text <> "" Then

            voicebox.Text = bookTextBox.Text

        Else
            Exit Sub


        End If

    End Sub

    Sub readtopage()

    End Sub

    ''' <summary>
    ''' Only puts the chosen .txt path into booklocTextBox; nothing is read until lodetxt runs.
    ''' Cancel leaves the previous path in place.
    ''' </summary>
    Private Sub BrwseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim openFD As New OpenFileDialog()
        With openFD
            .Title = "Please Select Saved Text File"
            .Filter = "Text files(*.txt)|*.txt"
            .FileName = ""
            .InitialDirectory = "C:\Program Files\Master Ebook Editor\Files"
        End With

        If openFD.ShowDialog() = DialogResult.OK Then
            booklocTextBox.Text = openFD.FileName
        End If

    End Sub


    ''' <summary>
    ''' Closes only this form with Close, which, unlike the End statement in ExtMenuItem_Click, lets
    ''' the form's closing events run.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = "Are you sure you want to close the E-book reader?"
        capstr = "Close E-book reader?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            Me.Close()
        Else
            Exit Sub


        End If
    End Sub

    Private Sub BkmrkMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BkmrkMenuItem.Click
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = " You must buy Master Ebook Editor to access this feature." + Chr(13) + " Would you like to buy Master Ebook Editor instantly online now?"
        capstr = "Buy online Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        Else

            Exit Sub
        End If
    End Sub

    Private Sub LodeBkmrkMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LodeBkmrkMenuItem.Click

        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = " You must buy Master Ebook Editor to access this feature." + Chr(13) + " Would you like to buy Master Ebook Editor instantly online now?"
        capstr = "Buy online Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        Else

            Exit Sub
        End If
    End Sub

    Private Sub rdevrythnCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdevrythnCheckBox.CheckedChanged

    End Sub

    Private Sub ChsVoicMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChsVoicMenuItem.Click

    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll

    End Sub

    Private Sub SpeakAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeakAllToolStripMenuItem.Click
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = " You must buy Master Ebook Editor to access this feature." + Chr(13) + " Would you like to buy Master Ebook Editor instantly online now?"
        capstr = "Buy online Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        Else

            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' All the checks and the reading are done in lodetxt.
    ''' </summary>
    Private Sub lodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lodeButton.Click
        lodetxt()
    End Sub

    ''' <summary>
    ''' Fills bookTextBox from the path in booklocTextBox. An empty path and a missing file each
    ''' show a message and leave the editor untouched. Otherwise LoadFile replaces the whole
    ''' content, formatting included.
    ''' </summary>
    Sub lodetxt()

        If (booklocTextBox.Text = "") Then   'No text file given

            MsgBox("You must browse for a E-book first or type" + _
             vbCr + "a valid filename in the text box provided!", _
             MsgBoxStyle.Exclamation, "Master Ebook Editor message")
            Exit Sub
        Else
            If (Not (File.Exists(booklocTextBox.Text.ToString()))) Then  'wrong fil

                MsgBox("Filename entered doesn't exist!", _
                 MsgBoxStyle.Exclamation, "Master Ebook Editor message")
                Exit Sub
            End If

            ' Open bookfile and get contents into bookTextBox: a .txt as plain text, others as rich text
            If Path.GetExtension(booklocTextBox.Text).ToLower = ".txt" Then
                ' ToLower makes the extension test ignore case, so "Book.TXT" is also loaded as
                ' plain text here.
                bookTextBox.LoadFile(booklocTextBox.Text.ToString(), RichTextBoxStreamType.PlainText)
            Else
                ' With no stream type given, LoadFile reads the file as RTF, so .rtf books keep
                ' their fonts and colours.
                bookTextBox.LoadFile(booklocTextBox.Text.ToString())
            End If

        End If
    End Sub

    Private Sub PgStrtComboBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PgStrtComboBox.Click

    End Sub

    Private Sub PgStrtComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PgStrtComboBox.TextChanged

    End Sub

    Private Sub PgeStpComboBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PgeStpComboBox.Click

    End Sub

    Private Sub PgeStpComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PgeStpComboBox.TextChanged

    End Sub

    Private Sub StpreddngMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SvPlybkMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub hiddnvoiceboxTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hiddnvoiceboxTextBox.TextChanged

    End Sub

    Private Sub NoSpcsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoSpcsMenuItem.Click
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = " You must buy Master Ebook Editor to access this feature." + Chr(13) + " Would you like to buy Master Ebook Editor instantly online now?"
        capstr = "Buy online Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        Else

            Exit Sub
        End If
    End Sub

    Private Sub AftrSpcsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AftrSpcsMenuItem.Click
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = " You must buy Master Ebook Editor to access this feature." + Chr(13) + " Would you like to buy Master Ebook Editor instantly online now?"
        capstr = "Buy online Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        Else

            Exit Sub
        End If
    End Sub

    Private Sub pgcntTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pgcntTextBox.TextChanged

    End Sub

    ''' <summary>
    ''' Saves as plain text, so the fonts and colours set in the editor are lost; SvRtfMenuItem
    ''' keeps them. Cancelling the dialog saves nothing.
    ''' </summary>
    Private Sub SveTxtasMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SveTxtasMenuItem.Click
        If (bookTextBox.Text = "") Then  'Blank text area
            MsgBox("Text area is empty!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ' Establish the directory variable.
            Dim saveFD As New SaveFileDialog()
            With saveFD
                .InitialDirectory = "C:\Program Files\Master Ebook Editor\Files"
                .Filter = "Text files(*.txt)|*.txt"
                .Title = "Text File Destination Folder"
                ' Retrieve the selected file directory.
                If saveFD.ShowDialog() = DialogResult.OK Then
                    bookTextBox.SaveFile(saveFD.FileName, _
                          RichTextBoxStreamType.PlainText)
                End If
            End With
        Catch ex As Exception
            ' Err is also filled by the caught exception, so Description holds that exception's
            ' message.
            MsgBox(Err.Description.ToString)
            Err.Clear()
            Exit Sub
        End Try
    End Sub

    Private Sub SvWvasMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SvWvasMenuItem.Click
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = " You must buy Master Ebook Editor to access this feature." + Chr(13) + " Would you like to buy Master Ebook Editor instantly online now?"
        capstr = "Buy online Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            BuyNowMenuItem.PerformClick()
        Else

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' PerformClick raises brwsButton's Click event, so the menu item and the button behave the
    ''' same.
    ''' </summary>
    Private Sub BrowsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowsMenuItem.Click
        brwsButton.PerformClick()
    End Sub

    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lodeButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Leads to strButton_Click, the purchase prompt.
    ''' </summary>
    Private Sub StrtMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrtMenuItem.Click
        strButton.PerformClick()
    End Sub


    ''' <summary>
    ''' Before asking, writes the question into voicebox, the same box readall fills for reading. On
    ''' No it writes a cancel notice there. Yes uses End, which stops the whole program at once
    ''' without the form closing events that Close raises.
    ''' </summary>
    Private Sub ExtMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtMenuItem.Click
        Dim txtstr, capstr As String
        Dim msgresult As MsgBoxResult
        Dim msgstyle As MsgBoxStyle
        txtstr = "Are you sure you want to exit?"
        voicebox.Text = txtstr
        capstr = "Exit Now?"
        msgstyle = MsgBoxStyle.YesNo
        msgresult = MsgBox(txtstr, msgstyle, capstr)
        If msgresult = MsgBoxResult.Yes Then
            End
        ElseIf msgresult = MsgBoxResult.No Then
            voicebox.Text = "Program exit has been cancelled"
            Exit Sub
        Else
            Exit Sub

        End If
    End Sub

    Private Sub StrtChapterComboBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrtChapterComboBox.Click

    End Sub

    ''' <summary>
    ''' Chapter and page ranges exclude each other. Choosing a chapter while a start page is chosen
    ''' clears both page boxes. Example: with start page 3 and stop page 9 chosen, picking a chapter
    ''' returns both to SelectedIndex -1; with only a stop page chosen, nothing is cleared. Setting
    ''' -1 raises the page boxes' TextChanged events, whose handlers are empty.
    ''' </summary>
    Private Sub StrtChapterComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrtChapterComboBox.TextChanged
        If StrtChapterComboBox.SelectedIndex <> -1 And _
            PgStrtComboBox.SelectedIndex <> -1 Then
            PgStrtComboBox.SelectedIndex = -1
            PgeStpComboBox.SelectedIndex = -1
        End If


    End Sub

    Private Sub StpChptrComboBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StpChptrComboBox.Click

    End Sub

    ''' <summary>
    ''' Applies the same rule for the stop chapter and, here too, tests only the start page box.
    ''' </summary>
    Private Sub StpChptrComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StpChptrComboBox.TextChanged
        If StpChptrComboBox.SelectedIndex <> -1 And _
             PgStrtComboBox.SelectedIndex <> -1 Then
            PgStrtComboBox.SelectedIndex = -1
            PgeStpComboBox.SelectedIndex = -1
        End If


    End Sub

    ''' <summary>
    ''' Counts timer ticks in txtTime, which acts as the trial clock. The text is converted to
    ''' Integer, so it must hold a whole number or the conversion throws. Writing the new value
    ''' raises txtTime_TextChanged, which acts on the counts 5, 10 and 45. Example: "4" becomes 5,
    ''' and that triggers checkforuser.
    ''' </summary>
    Private Sub Timer1_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim I As Integer
        Dim intval As String
        intval = txtTime.Text
        I = intval
        I = I + 1
        txtTime.Text = I

    End Sub

    ''' <summary>
    ''' Registration check, run once when the tick count reaches 5. With no Username key it offers
    ''' the purchase page and warns about the time limit. With a key it turns the stored user name
    ''' into a file name in localregval and hands over to remotelookup. It never sets paidBox
    ''' itself.
    ''' </summary>
    Public Sub checkforuser()
        Dim key As RegistryKey
        Dim thuser As String

        key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Master Ebook Editor\\Username", False)
        If key Is Nothing Then  'No registration key

            Dim usemsg As Object
            Dim capuse As Object
            Dim usebtn As Object
            Dim msgvar As Object
            Dim linkweb As String
            Dim usprofil As String
            linkweb = "http://www.software-vendor.example/ClipReader.html"
            usemsg = "No program key found! Are you sure you want to" + Chr(13) + "continue unregistered? You can register online instantly."
            capuse = "Continue Unregistered?"
            usebtn = MsgBoxStyle.YesNo
            msgvar = MsgBox(usemsg, usebtn, capuse)
            usprofil = "c:\Program Files\Internet Explorer"

            ' No opens the purchase page in Internet Explorer, but only when that folder exists;
            ' Yes goes straight on. The time-limit warning follows either answer.
            If msgvar = MsgBoxResult.No Then

                Dim FileExistsVar1 As Boolean
                FileExistsVar1 = Directory.Exists(usprofil)
                Dim _ufileexist1 As Boolean
                ' Converting the Boolean to text and back gives the same True or False.
                _ufileexist1 = (FileExistsVar1.ToString)
                If _ufileexist1 = True Then ' ok internet explorer is installed
                    Shell("c:\Program Files\Internet Explorer\iexplore.exe " + linkweb.ToString, AppWinStyle.MaximizedFocus)

                End If


            End If
            MsgBox("Master Ebook Editor will terminate in 10 minutes after starting when Master Ebook Editor is unregistered.")
        Else ' a user registration key was found
            ' A missing theuser value returns the default 0, which ToString turns into "0" and
            ' which is handled like an empty name below.
            thuser = key.GetValue("theuser", 0).ToString
            key.Close()
            Dim regname As String


            ' Example: theuser "Ann" gives localregval "Ann.txt". That name is used both in the
            ' download address and for the saved file.
            regname = thuser.ToString + ".txt"
            localregval.Text = ""

            localregval.Text = regname
            ' An empty name or "0" ends here, so paidBox keeps its state and the unpaid limit
            ' still applies.
            If thuser = "" Then
                Exit Sub
            ElseIf thuser = "0" Then
                Exit Sub
            Else
                remotelookup()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the copy paid when the vendor server answers with the file named in localregval,
    ''' requested as the base address followed by that name. Any error jumps to jump0001, which
    ''' clears it and leaves paidBox unchanged.
    ''' </summary>
    Public Sub remotelookup()

        Dim remotenamestr As String
        Dim ws As String
        ws = "http://software-vendor.example/".ToString
        On Error GoTo jump0001
        remotenamestr = ws.ToString + localregval.Text.ToString


        Dim Dwnladnam As String
        Dwnladnam = "C:\Program Files\Master Ebook Editor\" + localregval.Text.ToString


        Dim Request As HttpWebRequest = HttpWebRequest.Create(remotenamestr)
        ' GetResponse raises an exception for an error status such as 404, and the On Error jump
        ' catches it.
        Dim Response As HttpWebResponse = Request.GetResponse
        Dim ResponseStream As Stream = Response.GetResponseStream

        ' Buffer(100000) has an upper bound of 100000, so it holds 100001 bytes; anything past
        ' that size is never read.
        Dim Buffer(100000) As Byte
        Dim BytesReceived As Integer = Buffer.Length

        Dim TotalBytesRead, BytesRead As Integer
        TotalBytesRead = 0

        ' Read may return fewer bytes than asked for, so each pass appends at TotalBytesRead and
        ' shrinks the room left. The loop ends on 0, which marks the end of the stream, or when
        ' the buffer is full. Example: reads of 4000 and then 1500 bytes leave TotalBytesRead at
        ' 5500.
        While BytesReceived > 0
            BytesRead = ResponseStream.Read(Buffer, TotalBytesRead, BytesReceived)

            If BytesRead = 0 Then
                Exit While
            End If

            TotalBytesRead += BytesRead
            BytesReceived -= BytesRead

        End While


        ' OpenOrCreate does not truncate an existing file, so only the first TotalBytesRead bytes
        ' are overwritten and any longer old content stays after them.
        Dim outFile As New FileStream(Dwnladnam.ToString, FileMode.OpenOrCreate, FileAccess.Write)
        outFile.Write(Buffer, 0, TotalBytesRead)


        ResponseStream.Close()
        outFile.Close()

        ' The copy is marked paid only when this line is reached; the downloaded bytes are saved
        ' but not examined here.
        paidBox.CheckState = CheckState.Checked

        ' getadminname can undo this mark, so it must run after it.
        getadminname()


        Exit Sub
jump0001:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Second check after a successful download. It compares localregval with the last logged-on
    ''' Windows display name, with spaces removed and ".txt" added. A missing LogonUI key or an
    ''' empty name leaves paidBox as remotelookup set it. A different name unchecks it and opens the
    ''' blank form.
    ''' </summary>
    Public Sub getadminname()

        Dim key As RegistryKey
        Dim thuser, var3 As String

        key = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI", False)
        If key Is Nothing Then
            Exit Sub
        End If
        ' GetValue returns Nothing for a missing value, and Nothing equals an empty string in a VB
        ' comparison, so the test below is False in that case.
        thuser = key.GetValue("LastLoggedOnDisplayName")
        If thuser <> "" Then
            Dim regname As String
            regname = thuser.ToString + ".txt"
            ' Example: the display name "Ann Lee" gives "AnnLee.txt", and only a localregval of
            ' "AnnLee.txt" matches it.
            regname = Replace(regname.ToString, " ", "")
            var3 = localregval.Text.ToString
            If localregval.Text.ToString = regname.ToString Then
                Exit Sub
            Else
                ' Once unchecked, the tick count runs on to 45, where txtTime_TextChanged ends the
                ' program.
                paidBox.CheckState = CheckState.Unchecked
                Dim blankfrm As New blank
                blankfrm.Show()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts on each new count. At 5 it runs checkforuser once. At 10 or more with paidBox checked
    ''' it stops the timer. At exactly 45 with paidBox unchecked it ends the program. Because the
    ''' paid test runs on every count from 10, a copy marked paid at 5 stops at 10, while an unpaid
    ''' one ticks on to 45. The text must convert to an Integer, as in Timer1_Tick_1.
    ''' </summary>
    Private Sub txtTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTime.TextChanged
        Dim I2 As Integer
        Dim intval2 As String
        intval2 = txtTime.Text
        I2 = intval2
        If I2 = 5 Then
            checkforuser()
        End If
        If I2 >= 10 And paidBox.CheckState = CheckState.Checked Then

            ' For a Forms timer, Stop and Enabled = False do the same thing; after this the count
            ' stays at its last value.
            Timer1.Stop()
            Timer1.Enabled = False

        End If

        If I2 = 45 And paidBox.CheckState = CheckState.Unchecked Then
            End
        End If

    End Sub

    ''' <summary>
    ''' Each click creates a new modeless About window, so several can be open at once.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim ox As New AboutBox1
        ox.Show()
    End Sub

    ''' <summary>
    ''' Like About, each click opens another help window.
    ''' </summary>
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        Dim ox As New Help1
        ox.Show()
    End Sub

    Private Sub UnlockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnlockToolStripMenuItem.Click
        Dim ox As New secure1
        ox.Show()
    End Sub

    ''' <summary>
    ''' Sets the form's background colour. ColorDialog1 is shared with the next two handlers and
    ''' opens on the last colour picked in any of them.
    ''' </summary>
    Private Sub DsktopMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DsktopMenuItem.Click

        Try
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                Me.BackColor = ColorDialog1.Color
            End If
        Catch ex As Exception
            ex.InnerException.Message.ToString()
        End Try


    End Sub

    ''' <summary>
    ''' The back colour covers the whole text area at once, with no selection needed.
    ''' </summary>
    Private Sub TxtAreMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAreMenuItem.Click
        Try
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                Me.bookTextBox.BackColor = ColorDialog1.Color
            End If
        Catch ex As Exception
            ex.InnerException.Message.ToString()
        End Try


    End Sub

    ''' <summary>
    ''' SelectAll makes the colour cover the whole text and leaves all of it selected afterwards.
    ''' </summary>
    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem.Click

        Try
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                Me.bookTextBox.SelectAll()
                Me.bookTextBox.SelectionColor = ColorDialog1.Color
            End If
        Catch ex As Exception
            ex.InnerException.Message.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Uses a new dialog each time, so unlike ColorDialog1 it does not open on the previous choice.
    ''' It does the same job as TxtAreMenuItem_Click.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim clrdiag As New ColorDialog
        If clrdiag.ShowDialog = Windows.Forms.DialogResult.OK Then
            bookTextBox.BackColor = clrdiag.Color    ' set textbox backcolor
        End If
    End Sub

    ''' <summary>
    ''' Toggles bold on the selection by matching the exact text of FontStyle.ToString, keeping the
    ''' other flags. Example: "Italic, Underline" becomes Bold|Italic|Underline, and "Bold, Italic,
    ''' Underline" becomes Italic|Underline. Each listed case exits at once, so Application.DoEvents
    ''' runs only on the fallback path.
    ''' </summary>
    Private Sub BoldLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoldLabel.Click
        If Not bookTextBox.SelectionFont Is Nothing Then
            If bookTextBox.SelectionFont.Style.ToString = _
                "Bold" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Italic" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Italic)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Italic, Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Italic Or FontStyle.Underline)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Italic, Strikeout" Then
                bookTextBox.SelectionFont = _
                  New Font(bookTextBox.SelectionFont, FontStyle.Italic Or FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Strikeout" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Underline" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Underline)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Underline, Strikeout" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Underline Or FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Italic" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Italic, Strikeout" Then
                bookTextBox.SelectionFont = _
                  New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Italic, Underline" Then
                bookTextBox.SelectionFont = _
                  New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Regular" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Bold)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Strikeout" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Underline" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Underline)
                Exit Sub
            End If
            ' Styles not listed above, such as "Underline, Strikeout", switch bold alone.
            bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, bookTextBox.SelectionFont.Style Xor FontStyle.Bold)
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Toggles italic the same way. Example: "Bold, Underline" becomes Bold|Italic|Underline, and
    ''' "Italic, Strikeout" becomes Strikeout. "Bold, Underline, Strikeout" is not listed here, so
    ''' it reaches the Xor fallback and gains italic.
    ''' </summary>
    Private Sub ItlicLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItlicLabel.Click
        If Not bookTextBox.SelectionFont Is Nothing Then
            If bookTextBox.SelectionFont.Style.ToString = _
                "Bold" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Italic" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Bold)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
              "Bold, Italic, Strikeout" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Italic, Underline" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Underline)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Bold, Underline" Then
                bookTextBox.SelectionFont = _
                  New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Italic" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Regular)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Italic, Strikeout" Then
                bookTextBox.SelectionFont = _
                  New Font(bookTextBox.SelectionFont, FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Italic, Underline" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Underline)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Regular" Then
                bookTextBox.SelectionFont = _
                 New Font(bookTextBox.SelectionFont, FontStyle.Italic)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Strikeout" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Italic Or FontStyle.Strikeout)
                Exit Sub
            ElseIf bookTextBox.SelectionFont.Style.ToString = _
                "Underline" Then
                bookTextBox.SelectionFont = _
                New Font(bookTextBox.SelectionFont, FontStyle.Italic Or FontStyle.Underline)
                Exit Sub
            End If
            ' Styles not listed above, such as "Underline, Strikeout", switch italic alone.
            bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, bookTextBox.SelectionFont.Style Xor FontStyle.Italic)
            Application.DoEvents()
        End If
    End Sub

End Class
