''' <summary>
''' These tests drive the main window's book loading, saving, import and PDF commands through
''' Ui.Run. They queue file paths in Answers for the dialogs those commands open, and check the
''' window's text boxes, the files written and the messages collected in Shown. Each test instance
''' writes a plain-text book and a small RTF book into the shared Work folder, so every test starts
''' from the same two files. The import tests change the current folder and put it back in Finally
''' even when an assertion fails.
''' </summary>
Public Class BookTests

    Private ReadOnly txt As String = Path.Combine(Work, "book.txt")
    Private ReadOnly rtf As String = Path.Combine(Work, "book.rtf")

    Public Sub New()
        File.WriteAllText(txt, "first line" & vbCrLf & "second line")
        ' The space after \b0 only ends the control word, so the text reads "bold plain", with
        ' characters 0 to 3 bold and 5 to 9 not.
        File.WriteAllText(rtf, "{\rtf1\ansi{\fonttbl\f0 Arial;}\f0\b bold\b0  plain\par}")
    End Sub

    <Fact>
    Public Sub BrowseLoadsTheChosenBook()
        Run(Sub(window)
                ' The queued path is typed into the open dialog's file name box, so the Browse
                ' item gets it as if the user chose it.
                Answers.Enqueue(txt)
                window.BrowsMenuItem.PerformClick()
                Assert.Equal(txt, window.booklocTextBox.Text)
                Assert.Equal({"first line", "second line"}, window.bookTextBox.Lines)
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadChecksThePathThenShowsTxtAndRtfBooks()
        Run(Sub(window)
                ' An empty path box is refused before any file check.
                window.lodeButton.PerformClick()
                Assert.StartsWith("You must browse for a E-book first", Shown.Last)
                window.booklocTextBox.Text = Path.Combine(Work, "missing.txt")
                window.lodeButton.PerformClick()
                Assert.Equal("Filename entered doesn't exist!", Shown.Last)
                window.booklocTextBox.Text = txt
                window.lodeButton.PerformClick()
                Assert.Equal({"first line", "second line"}, window.bookTextBox.Lines)
                window.booklocTextBox.Text = rtf
                window.lodeButton.PerformClick()
                ' TrimEnd drops the line break the text box keeps for the RTF's closing \par.
                Assert.Equal("bold plain", window.bookTextBox.Text.TrimEnd())
                window.bookTextBox.Select(0, 4)
                Assert.True(window.bookTextBox.SelectionFont.Bold)
                window.bookTextBox.Select(5, 5)
                Assert.False(window.bookTextBox.SelectionFont.Bold)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveTextAsWritesPlainTextAndNeedsText()
        Dim saved = Path.Combine(Work, "saved.txt")
        File.Delete(saved)
        Run(Sub(window)
                window.booklocTextBox.Text = txt
                ' A book path alone is not enough: saving looks at the text area, which is still
                ' empty here.
                window.SveTxtasMenuItem.PerformClick()
                Assert.Equal("Text area is empty!", Shown.Last)
                ' Typed text is saved without a book.
                window.booklocTextBox.Text = ""
                window.bookTextBox.Text = "saved words"
                Answers.Enqueue(saved)
                window.SveTxtasMenuItem.PerformClick()
                Assert.Equal("saved words", File.ReadAllText(saved).TrimEnd())
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveRichTextAsKeepsFontsAndColoursAndNeedsText()
        Dim saved = Path.Combine(Work, "saved.rtf")
        File.Delete(saved)
        Run(Sub(window)
                window.booklocTextBox.Text = rtf
                window.SvRtfMenuItem.PerformClick()
                Assert.Equal("Text area is empty!", Shown.Last)
                window.booklocTextBox.Text = ""
                window.bookTextBox.Text = "red words"
                ' Only "red" is coloured and made bold, so reading the file back proves the
                ' formatting was kept and not merely the words.
                window.bookTextBox.Select(0, 3)
                window.bookTextBox.SelectionColor = Color.Red
                window.bookTextBox.SelectionFont = New Font(window.bookTextBox.Font, FontStyle.Bold)
                Answers.Enqueue(saved)
                window.SvRtfMenuItem.PerformClick()
                window.bookTextBox.Clear()
                ' LoadFile reads RTF by default, so the file loads only if it was saved as rich
                ' text.
                window.bookTextBox.LoadFile(saved)
                Assert.Equal("red words", window.bookTextBox.Text.TrimEnd())
                window.bookTextBox.Select(0, 3)
                Assert.Equal(Color.Red.ToArgb(), window.bookTextBox.SelectionColor.ToArgb())
                Assert.True(window.bookTextBox.SelectionFont.Bold)
            End Sub)
    End Sub

    <Fact>
    Public Sub ImportEbooksCopiesIntoTheFilesFolder()
        ' Mono reads the program's C:\Program Files\... as a folder under the current one.
        Dim books = {txt, Path.Combine(Work, "other.txt")}
        File.WriteAllText(books(1), "other")
        Dim files = Path.Combine(Work, "C:", "Program Files", "Master Ebook Editor", "Files")
        ' The Files folder is removed so the first import has nowhere to copy and must fail.
        If Directory.Exists(files) Then Directory.Delete(files, True)
        Dim before = Environment.CurrentDirectory
        ' The program's path is relative on Mono, so it resolves inside Work while the current
        ' folder points there.
        Environment.CurrentDirectory = Work
        Try
            Run(Sub(window)
                    Answers.Enqueue(books)
                    window.ImprtEbksMenuItem.PerformClick()
                    ' Only the messages after the first two are compared, and there must be
                    ' exactly one of them, the error.
                    Assert.Equal({"An error has occured."}, Shown.Skip(2))
                    Directory.CreateDirectory(files)
                    Answers.Enqueue(books)
                    window.ImprtEbksMenuItem.PerformClick()
                    Assert.Equal("Files imported sucessfully!", Shown.Last)
                    Assert.Equal("other", File.ReadAllText(Path.Combine(files, "other.txt")))
                    ' Both queued books are copied, each under its own file name.
                    Assert.True(File.Exists(Path.Combine(files, "book.txt")))
                End Sub)
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub

    <Fact>
    Public Sub ImportPdfNeedsFoxitReaderAndKeepsTheTextAndOtherReaders()
        Dim reader = "C:\Program Files\Foxit Software\Foxit Reader\Foxit Reader.exe"
        Dim pdf = Path.Combine(Work, "book.pdf")
        File.WriteAllText(pdf, "%PDF-1.4")
        Dim before = Environment.CurrentDirectory
        Environment.CurrentDirectory = Work
        Try
            Run(Sub(window)
                    window.ImprtPDFMenuItem.PerformClick()
                    Assert.Equal("Foxit Reader must be installed at:" & vbCr & reader, Shown.Last)
                    ' Mono checks the reader's path as one file name and starts it through folders.
                    ' This reader copies nothing, while another of the user's runs.
                    Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Work, reader.Replace("\", "/"))))
                    ' This fake logs how it was started; the cp below places the same script under
                    ' the name spelled with backslashes.
                    Fake(reader.Replace("\", "/"))
                    Process.Start("cp", """" & reader.Replace("\", "/") & """ """ & reader & """").WaitForExit()
                    ' A copy of sleep named "Foxit Reader" gives a running process with the
                    ' reader's name.
                    File.Copy("/bin/sleep", Path.Combine(Work, "Foxit Reader"), True)
                    ' The script starts that sleep for 100 seconds in the background, as a reader
                    ' the user already had open.
                    Fake("users-reader", """$(dirname ""$0"")/Foxit Reader"" 100 >/dev/null 2>&1 &")
                    Process.Start(Path.Combine(Work, "users-reader")).WaitForExit()
                    Clipboard.SetText("older text")
                    window.bookTextBox.Text = "my own work"
                    ' The OK answers the message before the file dialog, then the PDF path answers
                    ' the file dialog.
                    Answers.Enqueue(DialogResult.OK)
                    Answers.Enqueue(pdf)
                    window.ImprtPDFMenuItem.PerformClick()
                    ' The fake reader was started with the chosen PDF's path.
                    Assert.Contains(pdf, Calls())
                    ' The older clipboard text did not replace what was already in the text area.
                    Assert.Equal("my own work", window.bookTextBox.Text)
                    ' A killed reader would be left as a zombie, "Z" in its stat.
                    Assert.Contains(Process.GetProcessesByName("Foxit Reader"), Function(p) Not File.ReadAllText("/proc/" & p.Id & "/stat").Contains(") Z "))
                End Sub)
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub

    <Fact>
    Public Sub ViewPdfAsksForTheFileTwiceThenOpensPDFview()
        Dim pdf = Path.Combine(Work, "book.pdf")
        File.WriteAllText(pdf, "%PDF-1.4")
        Run(Sub(window)
                Answers.Enqueue(pdf)
                Answers.Enqueue(pdf)
                window.ToolStripMenuItem2.PerformClick()
                ' Mono's WebBrowser has no engine here, so its navigation to the file shows nothing.
                Assert.True(Application.OpenForms.OfType(Of PDFview).Single().Visible)
                ' An empty queue shows that both dialogs were opened and each took one path.
                Assert.Empty(Answers)
            End Sub)
    End Sub

End Class
