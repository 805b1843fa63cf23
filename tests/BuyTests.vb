''' <summary>
''' These tests check the purchase and contact items and every locked feature. Each locked item must
''' show the buy prompt and nothing more, and open the vendor page only when the answer is Yes.
''' Outside programs are the fakes from Ui, so Called and Calls read their log.
''' </summary>
Public Class BuyTests

    <Fact>
    Public Sub BuyNowOpensTheVendorsPage()
        Run(Sub(window)
                window.BuyNowMenuItem.PerformClick()
                ' Called polls for up to five seconds, because the page is opened without waiting.
                Assert.True(Called("ran xdg-open http://www.software-vendor.example/ClipReader.html" & vbLf))
                Assert.True(window.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ContactUsOpensAMail()
        Run(Sub(window)
                window.CntctusMenuItem.PerformClick()
                Assert.True(Called("ran xdg-open mailto:support@mail.example" & vbLf))
                Assert.True(window.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub LockedFeaturesOnlyAskToBuy()
        Run(Sub(window)
                window.bookTextBox.Text = "unchanged"
                ' Twelve commands, from buttons as well as menu items, that share the same
                ' purchase prompt.
                Dim locked As Action() = {AddressOf window.strButton.PerformClick, AddressOf window.StrtMenuItem.PerformClick,
                    AddressOf window.BkmrkMenuItem.PerformClick, AddressOf window.LodeBkmrkMenuItem.PerformClick,
                    AddressOf window.SpeakAllToolStripMenuItem.PerformClick, AddressOf window.NoSpcsMenuItem.PerformClick,
                    AddressOf window.AftrSpcsMenuItem.PerformClick, AddressOf window.SvWvasMenuItem.PerformClick,
                    AddressOf window.Cnvrtwavmp3MenuItem.PerformClick, AddressOf window.SpkSlctdToFileToolStripMenuItem.PerformClick,
                    AddressOf window.CpyMenuItem.PerformClick, AddressOf window.CpyToolStripMenuItem.PerformClick}
                For Each click In locked
                    ' Clearing before each click lets Single prove that one click shows exactly
                    ' one message.
                    Shown.Clear()
                    ' With no answer queued the prompt is answered No.
                    click()
                    Assert.Equal(" You must buy Master Ebook Editor to access this feature." & vbCr & " Would you like to buy Master Ebook Editor instantly online now?", Shown.Single())
                Next
                Assert.Equal("unchanged", window.bookTextBox.Text)
                ' Answering No starts no outside program at all.
                Assert.Equal("", Calls())
                For Each click In locked
                    Answers.Enqueue(DialogResult.Yes)
                    click()
                Next
                ' Each Yes opens the vendor page, so it is logged twelve times.
                Assert.True(Called("ran xdg-open http://www.software-vendor.example/ClipReader.html", locked.Length))
            End Sub)
    End Sub

End Class
