''' <summary>
''' These tests drive the main window's editing tools, such as find, style labels, font and colour
''' dialogs, and the cut, paste and undo menus. They raise mouse and key events through Ui.Raise and
''' queue Colors and Fonts in Answers for the dialogs. The results are read back from the text box's
''' selection.
''' </summary>
Public Class EditTests

    <Fact>
    Public Sub FindClearsItsPlaceholderAndMarksTheFirstWholeWord()
        Run(Sub(window)
                window.bookTextBox.Text = "concat the cat sat"
                ' A mouse press on the find box clears its placeholder text.
                Raise(window.TextBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                Assert.Equal("", window.TextBox1.Text)
                window.TextBox1.Text = "cat"
                Raise(window.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                ' In "concat the cat sat", "cat" first appears at 3 inside "concat", but the whole
                ' word starts at 11, and that is what gets selected.
                Assert.Equal(11, window.bookTextBox.SelectionStart)
                Assert.Equal(3, window.bookTextBox.SelectionLength)
                window.bookTextBox.Select(11, 3)
                Assert.Equal(Color.Red, window.bookTextBox.SelectionColor)
                window.bookTextBox.Select(3, 3)
                ' The "cat" inside "concat" stays uncoloured.
                Assert.NotEqual(Color.Red, window.bookTextBox.SelectionColor)
                ' After a missed word, the next word is still found.
                window.TextBox1.Text = "zebra"
                Raise(window.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                window.TextBox1.Text = "sat"
                Raise(window.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                ' "sat" starts at 15: "concat " is 7 characters, "the " is 4 more and "cat "
                ' another 4.
                window.bookTextBox.Select(15, 3)
                Assert.Equal(Color.Red, window.bookTextBox.SelectionColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub StyleLabelsToggleTheSelectionsStyle()
        Run(Sub(window)
                window.bookTextBox.Text = "styled"
                window.bookTextBox.SelectAll()
                ' Each pair is a label and the style expected after clicking it: bold, italic and
                ' underline each switch their own flag on or off, so a second Bold click leaves
                ' Italic and Underline; planeLabel clears all of them.
                Dim steps = {(window.BoldLabel, FontStyle.Bold), (window.ItlicLabel, FontStyle.Bold Or FontStyle.Italic),
                             (window.UdrlineLabel, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline),
                             (window.BoldLabel, FontStyle.Italic Or FontStyle.Underline), (window.ItlicLabel, FontStyle.Underline),
                             (window.UdrlineLabel, FontStyle.Regular), (window.ItlicLabel, FontStyle.Italic),
                             (window.planeLabel, FontStyle.Regular)}
                For Each [step] In steps
                    Raise([step].Item1, "OnClick", EventArgs.Empty)
                    Assert.Equal([step].Item2, window.bookTextBox.SelectionFont.Style)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub FontDialogSetsTheFontOfAllText()
        Run(Sub(window)
                window.bookTextBox.Text = "some text"
                Answers.Enqueue(New Font(FontFamily.GenericSerif, 16))
                Raise(window.fnttPictureBox, "OnClick", EventArgs.Empty)
                ' Checking "text", away from the caret, shows the font reached text beyond the
                ' current selection.
                window.bookTextBox.Select(5, 4)
                Assert.Equal(16, window.bookTextBox.SelectionFont.Size)
                Assert.Equal(FontFamily.GenericSerif, window.bookTextBox.SelectionFont.FontFamily)
            End Sub)
    End Sub

    <Fact>
    Public Sub ColourDialogsColourTextAreaWindowAndText()
        Run(Sub(window)
                window.bookTextBox.Text = "coloured"
                Answers.Enqueue(Color.Yellow)
                Raise(window.PictureBox2, "OnClick", EventArgs.Empty)
                Assert.Equal(Color.Yellow, window.bookTextBox.BackColor)
                Answers.Enqueue(Color.Pink)
                window.TxtAreMenuItem.PerformClick()
                Assert.Equal(Color.Pink, window.bookTextBox.BackColor)
                Answers.Enqueue(Color.Green)
                window.DsktopMenuItem.PerformClick()
                Assert.Equal(Color.Green, window.BackColor)
                ' With nothing selected, the font colour item still colours the whole text,
                ' checked here mid-word at 2 to 4.
                window.bookTextBox.Select(0, 0)
                Answers.Enqueue(Color.Blue)
                window.FontToolStripMenuItem.PerformClick()
                window.bookTextBox.Select(2, 3)
                Assert.Equal(Color.Blue, window.bookTextBox.SelectionColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditMenusCutPasteSelectAllAndUndo()
        Run(Sub(window)
                window.bookTextBox.Text = "keep cut"
                window.CtMenuItem.PerformClick()
                ' With nothing selected, Cut only reports an error.
                Assert.Equal("No text selected for deletion!", Shown.Last)
                ' Select(4, 4) is " cut", so "keep" remains.
                window.bookTextBox.Select(4, 4)
                window.CtMenuItem.PerformClick()
                Assert.Equal("keep", window.bookTextBox.Text)
                window.UndoMenuItem.PerformClick()
                Assert.Equal("keep cut", window.bookTextBox.Text)
                window.bookTextBox.Select(0, 5)
                window.CutToolStripMenuItem.PerformClick()
                Assert.Equal("cut", window.bookTextBox.Text)
                window.UndoToolStripMenuItem.PerformClick()
                Assert.Equal("keep cut", window.bookTextBox.Text)
                Clipboard.SetText(" pasted")
                ' The caret sits at the end, 8, so both pastes append: 8 + 7 + 7 gives the 22
                ' characters checked below.
                window.bookTextBox.Select(8, 0)
                window.PsteMenuItem.PerformClick()
                window.PstToolStripMenuItem.PerformClick()
                Assert.Equal("keep cut pasted pasted", window.bookTextBox.Text)
                window.SlctAlMenuItem.PerformClick()
                Assert.Equal(22, window.bookTextBox.SelectionLength)
                window.bookTextBox.Select(0, 0)
                ' This second Select All item is checked from an empty selection, so its 22 is not
                ' left over from the first.
                window.SlctAlmowseMenuItem.PerformClick()
                Assert.Equal(22, window.bookTextBox.SelectionLength)
            End Sub)
    End Sub

End Class
