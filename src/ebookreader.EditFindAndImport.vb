' Implements the reader form's editing, search, import, save and media commands, each as an event
' handler working on the rich text box bookTextBox. Search is split between TextBox1_KeyDown,
' which calls FindMyText and colours the match, and TextBox1_TextChanged. Those three share
' indexOfSearchText: a miss sets it to -1 and blocks further searches, and editing the find box
' puts it back to 0. The locked features show a Yes/No prompt and, on Yes, fire BuyNowMenuItem's
' click, which opens a web page through opentarget. Import from PDF starts an external reader,
' types timed keystrokes into it and takes the text from the clipboard.
Imports System.Runtime.InteropServices
Imports System.Web.UI.WebControls
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.IO
Imports System.Web.HttpUtility
Imports System.Drawing.Printing
Imports EO.WebBrowser
Imports System.Threading


Partial Public Class ebookreader
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles underline by matching the exact text of FontStyle.ToString(), which lists flags in
    ''' the order Bold, Italic, Underline, Strikeout. Example: "Bold, Italic" becomes
    ''' Bold|Italic|Underline, and "Bold, Underline" becomes Bold. Styles not listed switch
    ''' underline alone.
    ''' </summary>
    Private Sub UdrlineLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UdrlineLabel.Click
        ' A selection that spans more than one font has no SelectionFont, so in that case the
        ' click changes nothing.
        If bookTextBox.SelectionFont IsNot Nothing Then
            If bookTextBox.SelectionFont.Style.ToString() = "Bold" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Underline)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Italic" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Italic, Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Italic, Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Bold Or FontStyle.Italic)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Bold)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Italic" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Italic Or FontStyle.Underline)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Italic, Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Italic, Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Italic)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Regular" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Underline)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Underline Or FontStyle.Strikeout)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            Else
                ' Styles not listed above, such as "Underline, Strikeout" or all four flags, keep
                ' the rest of their style.
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, bookTextBox.SelectionFont.Style Xor FontStyle.Underline)
                ' Only this branch processes pending window messages before returning; the listed
                ' branches return without it.
                Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every style becomes Regular, listed or not, such as "Underline, Strikeout".
    ''' </summary>
    Private Sub planeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles planeLabel.Click
        ' As in the underline handler, a selection with mixed fonts has no SelectionFont and is
        ' left as it is.
        If bookTextBox.SelectionFont IsNot Nothing Then
            If bookTextBox.SelectionFont.Style.ToString() = "Bold" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Italic" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Italic, Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Italic, Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Bold, Underline, Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Italic" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Italic, Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Italic, Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Regular" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Strikeout" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            ElseIf bookTextBox.SelectionFont.Style.ToString() = "Underline" Then
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
            Else
                bookTextBox.SelectionFont = New Font(bookTextBox.SelectionFont, FontStyle.Regular)
                ' Only the unlisted-style branch processes pending window messages here.
                Application.DoEvents()

            End If
        End If
    End Sub

    ''' <summary>
    ''' SelectAll runs first, so the chosen colour goes on the whole text, not just the current
    ''' selection, and the whole text stays selected afterwards. Cancelling the dialog changes
    ''' nothing.
    ''' </summary>
    Private Sub txtcolrPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim dlg As New ColorDialog

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            bookTextBox.SelectAll()
            bookTextBox.SelectionColor = dlg.Color
        End If

    End Sub

    ''' <summary>
    ''' The dialog's font replaces every font in the text, including bold, italic and other styles
    ''' on single words, because the whole text is selected first. Cancel leaves the text as it was.
    ''' </summary>
    Private Sub fnttPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fnttPictureBox.Click

        Dim dlg As New FontDialog

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            bookTextBox.SelectAll()
            bookTextBox.SelectionFont = dlg.Font

        End If
    End Sub

    ''' <summary>
    ''' Removes the selected text by setting it to an empty string; nothing is put on the clipboard
    ''' here.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click

        If bookTextBox.SelectedText = "" Then

            MsgBox("No text selected for deletion!", MsgBoxStyle.Exclamation)
        Else
            bookTextBox.SelectedText = ""

        End If


    End Sub

    ''' <summary>
    ''' Copy is a locked feature. The prompt's Yes result is compared as the number 6, the value of
    ''' MsgBoxResult.Yes, and Yes opens the purchase page through BuyNowMenuItem's click handler.
    ''' </summary>
    Private Sub CpyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CpyToolStripMenuItem.Click

        Dim promptcpy As String = " You must buy Master Ebook Editor to access this feature." & vbCr & " Would you like to buy Master Ebook Editor instantly online now?"

        Dim mes As Microsoft.VisualBasic.MsgBoxResult
        mes = MsgBox(promptcpy, MsgBoxStyle.YesNo, "Buy online Now?")

        If mes = 6 Then

            BuyNowMenuItem.PerformClick()

        Else

        End If

    End Sub


    ''' <summary>
    ''' GetText returns an empty string when the clipboard holds no text, so a clipboard with only
    ''' an image or other non-text data pastes nothing.
    ''' </summary>
    Private Sub PstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PstToolStripMenuItem.Click

        If Clipboard.GetText <> "" Then 'if statement just in case the user accidentally clicked paste before copy
            bookTextBox.Paste()

        Else

        End If

    End Sub

    ''' <summary>
    ''' Unlike txtcolrPictureBox_Click, this colours only the current selection and refuses to run
    ''' when nothing is selected.
    ''' </summary>
    Private Sub colrslctmowseMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If bookTextBox.SelectedText = "" Then

            MsgBox("Selected text not found!", MsgBoxStyle.Exclamation)

        Else
            Dim dlg As New ColorDialog
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                bookTextBox.SelectionColor = dlg.Color
            End If

        End If

    End Sub


    Private Sub SlctAlmowseMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlctAlmowseMenuItem.Click

        ' Focus comes first so the selection made next is shown as highlighted, since the box
        ' would otherwise not be active.
        bookTextBox.Focus()
        bookTextBox.SelectAll()

    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click

        ' Undo reverses the box's last edit; a font or colour change counts as an edit too.
        bookTextBox.Undo()

    End Sub


    ''' <summary>
    ''' The menu-strip twin of CutToolStripMenuItem_Click: the selection is removed and the
    ''' clipboard is not touched.
    ''' </summary>
    Private Sub CtMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtMenuItem.Click

        If bookTextBox.SelectedText = "" Then

            MsgBox("No text selected for deletion!", MsgBoxStyle.Exclamation)
        Else
            bookTextBox.SelectedText = ""

        End If

    End Sub

    ''' <summary>
    ''' Same locked-feature prompt as CpyToolStripMenuItem_Click, reached from the other menu.
    ''' </summary>
    Private Sub CpyMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CpyMenuItem.Click

        Dim promptcpy As String = " You must buy Master Ebook Editor to access this feature." & vbCr & " Would you like to buy Master Ebook Editor instantly online now?"

        Dim mes As Microsoft.VisualBasic.MsgBoxResult
        mes = MsgBox(promptcpy, MsgBoxStyle.YesNo, "Buy online Now?")

        If mes = 6 Then

            BuyNowMenuItem.PerformClick()
        Else

        End If


    End Sub

    ''' <summary>
    ''' Same text-only clipboard check as PstToolStripMenuItem_Click.
    ''' </summary>
    Private Sub PsteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PsteMenuItem.Click

        If Clipboard.GetText <> "" Then 'if statement just in case the user accidentally clicked paste before copy
            bookTextBox.Paste()

        Else

        End If

    End Sub

    ''' <summary>
    ''' Same focus-then-select order as SlctAlmowseMenuItem_Click.
    ''' </summary>
    Private Sub SlctAlMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlctAlMenuItem.Click

        bookTextBox.Focus()
        bookTextBox.SelectAll()

    End Sub

    Private Sub UndoMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoMenuItem.Click

        bookTextBox.Undo()

    End Sub


    ''' <summary>
    ''' Empty, so the context menu opens with its items unchanged.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub


    ''' <summary>
    ''' Only Enter runs a search. Each search starts at position 0 and runs to the end of the text,
    ''' so pressing Enter again finds the first whole-word match again rather than the next one.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            Dim searchEnd As Integer = 0
            Dim startpos As Integer = 0
            If TextBox1.Text.Length > 0 Then
                ' Example: with text "the cat sat" and "cat" in the box, Find returns 4 and
                ' characters 4 to 6 are selected.
                startpos = FindMyText(TextBox1.Text.Trim, startpos, bookTextBox.Text.Length)
            End If


            ' A blank box leaves startpos at 0, so this block still runs and puts the caret at the
            ' top of the text.
            If startpos >= 0 Then
                ' Find has just selected the match, so red goes only on the matched word. The
                ' Select below selects the match again, the search word's length long.
                bookTextBox.SelectionColor = Color.Red
                ' The trimmed length is used so spaces typed around the word do not widen the
                ' selection.
                searchEnd = TextBox1.Text.Trim.Length
                bookTextBox.Select(startpos, searchEnd)
                bookTextBox.ScrollToCaret()
                ' Example: a match of "cat" at 40 stores 43.
                start = startpos + searchEnd
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the index of the whole-word match, or -1. A miss leaves indexOfSearchText at -1,
    ''' and no search runs until the find box changes. Find with searchEnd -1 searches to the end of
    ''' the text.
    ''' </summary>
    Function FindMyText(ByVal txtToSearch As String, ByVal searchStart As Integer, ByVal searchEnd As Integer) As Integer


        ' Unselect the previously searched string
        If searchStart > 0 And searchEnd > 0 And indexOfSearchText >= 0 Then
            ' TextBox1_KeyDown always passes 0 as searchStart, so that caller never reaches this
            ' Undo.
            bookTextBox.Undo()

        End If

        ' Stays -1 when the box is blocked after a miss or when the range is empty, for example
        ' searchEnd 0 on an empty text.
        Dim retVal As Integer = -1

        ' Set the index of the beginning of the search
        If searchStart >= 0 And indexOfSearchText >= 0 Then
            ' Ensure that a search does not go past the end of the file
            If searchEnd > searchStart Or searchEnd = -1 Then
                ' Find the position of search string in RichTextBox
                indexOfSearchText = bookTextBox.Find(txtToSearch, searchStart, searchEnd, RichTextBoxFinds.WholeWord)

                ' Determine whether the text was found in RichTextBox, and select it: Mono's Find
                ' does not select the match itself
                If indexOfSearchText <> -1 Then
                    ' Example: a match at 12 for a five-letter word selects characters 12 to 16.
                    bookTextBox.Select(indexOfSearchText, txtToSearch.Length)
                    ' Return the index to the specified search text. 
                    retVal = indexOfSearchText
                End If
            End If

        End If

        ' The caller treats any value below 0 as no match and leaves the selection and colour
        ' alone.
        Return retVal

    End Function

    ''' <summary>
    ''' Clears the grey prompt text "Find Word..." on the first click and switches to the typing
    ''' colour; any other text in the box is kept. Clearing the box also raises TextChanged, which
    ''' resets indexOfSearchText.
    ''' </summary>
    Private Sub TextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDown

        If TextBox1.Text.ToString = "Find Word..." Then

            TextBox1.Text = ""

            TextBox1.ForeColor = Color.DarkBlue
        Else

        End If

    End Sub

    Private Sub ImprtPDFMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprtPDFMenuItem.Click

        ' The reader is started from this fixed path, so the import works only when it is
        ' installed there.
        Dim sStarter As String = "C:\Program Files\Foxit Software\Foxit Reader\Foxit Reader.exe"

        If Not IO.File.Exists(sStarter.ToString) Then

            MsgBox("Foxit Reader must be installed at:" & vbCr & sStarter.ToString)

        Else

            MsgBox("This automation process may take over one minute and can't" & vbCr & "be interrupted. Please wait until text appears before using" & vbCr & "your mouse to open any Foxit widows and let your mouse rest" & vbCr & "after selecting the pdf file from the folder of your choice.", MsgBoxStyle.Information)

            Dim Fd As New OpenFileDialog()

            Fd.Title = ("Please Select Saved PDF File")
            Fd.Filter = "PDF files(*.pdf)|*.pdf"
            Fd.FileName = ""
            Fd.InitialDirectory = "C:\Program Files\Master Ebook Editor\Files"
            Dim sFileName As String = ""
            Dim foxitpid As Integer = 0

            Try

                If Fd.ShowDialog() = DialogResult.OK Then

                    Dim folderPath As String = Path.GetDirectoryName(Fd.FileName)
                    ' Changes the process's current directory to the PDF's folder, and that
                    ' setting stays for later relative paths in the program.
                    ChDir(folderPath.ToString)

                    sFileName = Fd.FileName.ToString

                    ' The file path is wrapped in quotes so spaces in it survive. Shell returns at
                    ' once with the reader's process id, without waiting for the reader to load,
                    ' which is why the fixed sleeps follow.
                    foxitpid = Shell("C:\Program Files\Foxit Software\Foxit Reader\Foxit Reader.exe " & """" & sFileName & """", AppWinStyle.MaximizedFocus)

                End If

                ' A cancelled dialog leaves sFileName empty, so the handler ends before minimizing
                ' the form or sending any keys.
                If sFileName = "" Then

                    Exit Sub

                End If

                ' SendKeys types into whatever window is active, so the form is minimized to leave
                ' the reader's window in front.
                Me.WindowState = FormWindowState.Minimized

                ' The sleeps run on the form's own thread, so the form does not respond meanwhile.
                ' They add up to 10000 + 1500 + 500 + 500 + 15000 + 500 + 500 + 1500 + 25000 =
                ' 55000 ms, about 55 seconds.
                Thread.Sleep(10000)

                ' In SendKeys syntax % is Alt, ^ is Ctrl and letters in brackets are sent as
                ' typed. Each key only reaches the reader if its window is active at that moment.
                SendKeys.Send("%(H)")

                Thread.Sleep(1500)

                SendKeys.Send("(K)")

                Thread.Sleep(500)
                SendKeys.Send("(C)")

                Thread.Sleep(500)
                SendKeys.Send("(A)")

                Thread.Sleep(15000)

                SendKeys.Send("%(H)")

                Thread.Sleep(500)

                SendKeys.Send("(K)")

                Thread.Sleep(500)

                SendKeys.Send("(C)")

                Thread.Sleep(1500)
                ' Ctrl+C puts the reader's current selection on the clipboard, emptied first so
                ' that older text is not taken for it. The long wait after it gives the copy time
                ' to finish before the clipboard is read.
                Clipboard.Clear()
                SendKeys.Send("(^C)")

                Thread.Sleep(25000)

                ' This replaces all editor text, with its formatting, by the copied text. If
                ' nothing was copied, the editor keeps its text.
                If Clipboard.ContainsText Then
                    bookTextBox.Text = Clipboard.GetText
                End If

                ' The form is maximized whatever size it had before the import.
                Me.WindowState = FormWindowState.Maximized

            Catch ex As Exception
                ' After an error the form may still be minimized, because the restore step above
                ' is skipped.
                MsgBox(ex.Message.ToString)
                Err.Clear()

            End Try

            ' Runs after success and after a caught exception. It ends only the reader started
            ' here, not other instances of it. Cancelling the dialog exits at the Exit Sub above,
            ' so this loop is skipped.
            For Each pList In System.Diagnostics.Process.GetProcesses

                ' foxitpid stays 0 when the reader was never started, and no running process
                ' matches that.
                If pList.ProcessName.ToString = "Foxit Reader" And pList.Id = foxitpid Then

                    pList.Kill()

                Else

                End If

            Next

        End If


    End Sub


    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        ' Opens a PDF for viewing inside the program rather than importing its text.
        Dim Fd As New OpenFileDialog()

        Fd.Title = ("Please Select Saved PDF File")
        Fd.Filter = "PDF files(*.pdf)|*.pdf"
        Fd.FileName = ""
        Fd.InitialDirectory = "C:\Program Files\Master Ebook Editor\Files"

        Try

            If Fd.ShowDialog() = DialogResult.OK Then

                If Fd.ShowDialog = Windows.Forms.DialogResult.Cancel Then

                    Exit Sub

                End If
                ' A new PDFview window is made for each file and shown without blocking, so
                ' several PDFs can be open beside the editor.
                Dim pdfv As New PDFview()

                pdfv.Show()
                pdfv.WebBrowser1.Navigate(Fd.FileName.ToString)

            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Err.Clear()

        End Try

    End Sub

    ''' <summary>
    ''' Saves the whole box with its fonts and colours as RTF, not only the selection.
    ''' </summary>
    Private Sub SvRtfMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SvRtfMenuItem.Click

        ' An empty editor has nothing to save.
        If bookTextBox.Text = "" Then

            MsgBox("Text area is empty!", MsgBoxStyle.Exclamation)

        Else

            Try

                Dim sfd As New SaveFileDialog()

                sfd.InitialDirectory = "C:\Program Files\Master Ebook Editor\Files"
                sfd.Filter = "Rich Text files(*.rtf)|*.rtf"
                sfd.Title = "Rich Text File Destination Folder"

                ' Cancel writes nothing. Err.Description in the handler below holds the same
                ' message as ex.
                If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then

                    bookTextBox.SaveFile(sfd.FileName, RichTextBoxStreamType.RichText)

                End If

            Catch ex As Exception

                MsgBox(Err.Description.ToString)
                Err.Clear()

            End Try

        End If

    End Sub


    ''' <summary>
    ''' Copies the chosen text files into the program's fixed Files folder; they are not opened in
    ''' the editor.
    ''' </summary>
    Private Sub ImprtEbksMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprtEbksMenuItem.Click


        Dim Fd As New OpenFileDialog()

        Fd.Title = ("Please Select Text Files")
        Fd.Filter = "Text Files|*.txt"
        Fd.FileName = ""
        Fd.InitialDirectory = "C:\Program Files\Master Ebook Editor\Files"
        Fd.Multiselect = True

        Try
            If Fd.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Path to destination directory
                Dim destDirectory As String = "C:\Program Files\Master Ebook Editor\Files\"
                ' Example: picking a.txt and b.txt from any folder gives Files\a.txt and
                ' Files\b.txt. Overwrite is True, so a file of the same name already there is
                ' replaced.
                For Each sourcePath As String In Fd.FileNames
                    ' Copy each file.
                    System.IO.File.Copy(sourcePath, Path.Combine(destDirectory, Path.GetFileName(sourcePath)), True)
                Next

                MsgBox("Files imported sucessfully!", MsgBoxStyle.Exclamation)

            End If

        Catch ex As Exception

            ' An error stops the loop: files copied before it stay in place, the rest are not
            ' copied, and the message does not say which file failed.
            MsgBox("An error has occured.")
            Err.Clear()

        End Try

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        ' A new search word searches again after a miss.
        indexOfSearchText = 0

    End Sub

    Private Sub CntctusMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntctusMenuItem.Click

        ' Opens the mail program with a new message through opentarget.
        opentarget("mailto:support@mail.example")

    End Sub

    Private Sub BuyNowMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyNowMenuItem.Click

        ' Every locked-feature prompt in this class ends here when Yes is chosen.
        opentarget("http://www.software-vendor.example/ClipReader.html")

    End Sub

    ' Opens a web address, mail address or file with the program the system gives it: on Unix
    ' through xdg-open, the desktop's own opener.
    Sub opentarget(ByVal target As String)

        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The target is quoted so a path or address containing spaces reaches xdg-open as one
            ' argument.
            Process.Start("xdg-open", """" & target & """")
        Else
            ' Process.Start with a bare target hands it to the shell, which picks the program
            ' registered for that address or file type.
            Process.Start(target)
        End If

    End Sub

    Private Sub SpeakSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeakSelectedToolStripMenuItem.Click

        ' Clearing first makes the box's text change, and raises TextChanged, even when the same
        ' selection is sent twice in a row.
        voicebox.Text = ""
        voicebox.Text = bookTextBox.SelectedText

    End Sub

    Private Sub Cnvrtwavmp3MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cnvrtwavmp3MenuItem.Click


        ' Same locked-feature prompt as the copy commands.
        Dim promptcpy As String = " You must buy Master Ebook Editor to access this feature." & vbCr & " Would you like to buy Master Ebook Editor instantly online now?"

        Dim mes As Microsoft.VisualBasic.MsgBoxResult
        mes = MsgBox(promptcpy, MsgBoxStyle.YesNo, "Buy online Now?")

        If mes = 6 Then

            BuyNowMenuItem.PerformClick()
        Else


        End If


    End Sub

    ''' <summary>
    ''' Counts the entries in Lines: a text of "a" and "b" on two lines gives 2, and an empty text
    ''' gives 0.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim i As Integer = 0

        For Each str As String In bookTextBox.Lines

            i = i + 1

        Next

        MsgBox(i.ToString)

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Call Subroutine

        wavslices()

    End Sub

    Private Sub mp3sowndsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mp3sowndsMenuItem.Click

        Dim Fd As New OpenFileDialog()

        Fd.Title = ("Please Select Saved MP3 File")
        Fd.Filter = "MP3 Sound Files(*.mp3)|*.mp3"
        Fd.FileName = ""
        ' The file is opened by the system's default program for MP3 through opentarget.
        Fd.InitialDirectory = "C:\Program Files\Master Ebook Editor\Sound Files"

        If Fd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim fullFileName As String = Fd.FileName

            ' Opens the file only if it still exists when the dialog closes.
            If File.Exists(fullFileName.ToString) Then
                opentarget(fullFileName.ToString)

            End If

        End If

    End Sub

    Private Sub wavVwMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wavVwMenuItem.Click

        Dim Fd As New OpenFileDialog()

        Fd.Title = ("Please Select Saved Wav File")
        Fd.Filter = "Wav Sound Files(*.wav)|*.wav"
        Fd.FileName = ""
        Fd.InitialDirectory = "C:\Program Files\Master Ebook Editor\Sound Files"

        If Fd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim fullFileName As String = Fd.FileName

            If File.Exists(fullFileName.ToString) Then

                Dim sloc As String = "C:\Program Files\Windows Media Player\wmplayer.exe"

                Dim sCommand As String = """" & fullFileName.ToString & """"

                ' The quoted path keeps a file name with spaces as one argument, and /fullscreen
                ' is passed to the player after it.
                Process.Start(sloc, sCommand + " /fullscreen")


            End If

        End If

    End Sub

    Private Sub Stpmp3MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Stops only sound played through My.Computer.Audio; players started by the other sound
        ' commands keep running.
        My.Computer.Audio.Stop()


    End Sub

    ''' <summary>
    ''' Empty, so choosing this menu item does nothing.
    ''' </summary>
    Private Sub SpeakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeakToolStripMenuItem.Click


    End Sub

    Private Sub Button2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Matches any voice whose name contains "Japanese", in the same letter case.
        If VoicesComboBox.SelectedItem.ToString.Contains("Japanese") Then
            MsgBox("found")
        Else


        End If

    End Sub



    Private Sub SpkSlctdToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpkSlctdToFileToolStripMenuItem.Click

        ' Same locked-feature prompt as the copy commands.
        Dim promptcpy As String = " You must buy Master Ebook Editor to access this feature." & vbCr & " Would you like to buy Master Ebook Editor instantly online now?"

        Dim mes As Microsoft.VisualBasic.MsgBoxResult
        mes = MsgBox(promptcpy, MsgBoxStyle.YesNo, "Buy online Now?")

        If mes = 6 Then

            BuyNowMenuItem.PerformClick()
        Else


        End If

    End Sub


    Private Sub dfltviocMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dfltviocMenuItem.Click

        ' SelectedIndex -1 means no voice is chosen, so nothing is saved.
        If VoicesComboBox.SelectedIndex = -1 Then


            MsgBox("You must select a voice first!", MsgBoxStyle.Critical)

        Else

            Dim promptcpy As String = "Make current voice the default voice?"

            Dim mes As Microsoft.VisualBasic.MsgBoxResult
            mes = MsgBox(promptcpy, MsgBoxStyle.YesNo, "Use current voice?")


            If mes = MsgBoxResult.Yes Then

                ' Runs only after Yes is chosen in the confirmation; No leaves the default voice
                ' as it was.
                savVoic()

            Else

            End If

        End If


    End Sub

End Class
