''' <summary>One test for each job of Form1, through Form1 and the forms as the program creates them.</summary>
Public Class Form1Tests
    Inherits Harness

    <Fact>
    Public Sub StartListsSavedBookmarksAndShowsHPOnlyOnFirstRun()
        ' My.Settings is shared by every test in the process, so BMK is cleared first to make the
        ' one saved entry land at drop-down index 0.
        My.Settings.BMK.Clear()
        My.Settings.BMK.Add(Site & "a.html")
        Dim browser = Start(first:=True)
        Assert.Equal(Site & "a.html", browser.ToolStripSplitButton1.DropDownItems(0).Text)
        ' WaitFor pumps messages for up to ten seconds, so the check still passes if _HP opens
        ' after Show returns.
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of _HP)().Any()))
        ' Disposing every open form, _HP included, lets the next Start create a fresh default
        ' Form1, this time with First false.
        Dispose()
        Start()
        Assert.False(Application.OpenForms.OfType(Of _HP)().Any())
    End Sub

    <Fact>
    Public Sub FirstRunOKStoresTheHomepageAndGoesThere()
        Dim browser = Start(first:=True)
        Dim homepage = My.MyProject.Forms._HP
        homepage.HPTextBox.Text = Site & "a.html"
        ' OK also navigates Form1's WebBrowser1, so the title check below shows the stored
        ' homepage actually loaded.
        homepage.OKButton.PerformClick()
        Assert.Equal(Site & "a.html", My.Settings.HP)
        Assert.False(My.Settings.First)
        AssertTitle(browser, "Page A")
    End Sub

    <Fact>
    Public Sub GoNavigatesAddressesAsTypedAndSearchesOtherText()
        Dim browser = Start()
        Assert.Equal(750, browser.ToolStripTextBox1.TextBox.Width)
        Go(browser, Site & "a.html", "Page A")
        ' The listener serves only http, so this https load fails; Engine.Show still finishes with
        ' an empty title, the same result as a page with no title.
        Go(browser, "https://127.0.0.1/", "Missing Title")
        browser.ToolStripTextBox1.Text = "findme"
        ' Enter is raised through OnKeyDown, as a key press would be; text that is not an address
        ' is expected to be appended to the Search prefix.
        Raise(browser.ToolStripTextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        AssertTitle(browser, "Results")
        Assert.Equal(Site & "search?q=findme", browser.ToolStripTextBox1.Text)
    End Sub

    <Fact>
    Public Sub TextWithWwwIsTakenAsTypedAndAFailedLoadStillFinishes()
        Dim browser = Start()
        Go(browser, "127.0.0.1/www.missing", "Missing Title")
        Assert.Equal(Site & "www.missing", browser.ToolStripTextBox1.Text)
        ' WebClient throws on the 404, and Show puts the exception message in the body instead of
        ' a page.
        Assert.Contains("404", browser.WebBrowser1.Document.Body.InnerHtml)
    End Sub

    <Fact>
    Public Sub BackAndForwardWalkTheHistory()
        Dim browser = Start()
        Go(browser, Site & "a.html", "Page A")
        ' History now holds b.html then a.html, so Back should reach B and Forward return to A.
        browser.ToolStripButton1.PerformClick()
        AssertTitle(browser, "Page B")
        browser.ToolStripButton2.PerformClick()
        AssertTitle(browser, "Page A")
    End Sub

    <Fact>
    Public Sub RefreshLoadsThePageAgain()
        Dim browser = Start()
        ' Requests holds every fetch so far, Start's included, so a refresh must add exactly one
        ' request for /b.html.
        Dim loads = Requests.Where(Function(r) r = "/b.html").Count()
        browser.RefreshButton.PerformClick()
        Assert.True(WaitFor(Function() Requests.Where(Function(r) r = "/b.html").Count() = loads + 1))
    End Sub

    <Fact>
    Public Sub HomeGoesToTheSavedHomepage()
        Dim browser = Start()
        Go(browser, Site & "a.html", "Page A")
        ' Start set HP to b.html, so Home is expected to leave Page A for Page B.
        browser.ToolStripButton4.PerformClick()
        AssertTitle(browser, "Page B")
    End Sub

    <Fact>
    Public Sub PageFeedbackShowsTitleAddressAndStatus()
        Dim browser = Start()
        Assert.Equal(Site & "b.html", browser.ToolStripTextBox1.Text)
        ' Engine.Show raises StatusChanged with "Done" last, after LoadFinished.
        Assert.True(WaitFor(Function() browser.ToolStripStatusLabel1.Text = "Done"))
        Go(browser, Site & "notitle.html", "Missing Title")
    End Sub

    <Fact>
    Public Sub FavIconShowsTheSitesIconOrImage0()
        Dim browser = Start()
        Dim saved = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "favicon.png")
        ' Deleting the cached icon first means the File.Exists check below proves a new save.
        File.Delete(saved)
        ' The server answers /favicon.ico with a 16x16 red PNG, so a red pixel at (8,8) means the
        ' site's icon is on the button.
        Dim red = Function() browser.ToolStripButton5.Image IsNot Nothing AndAlso CType(browser.ToolStripButton5.Image, Bitmap).GetPixel(8, 8).ToArgb() = Color.Red.ToArgb()
        Assert.True(WaitFor(red))
        Assert.True(File.Exists(saved))
        browser.ToolStripTextBox1.Text = "no address"
        Assert.True(WaitFor(Function() Not red()))
    End Sub

    <Fact>
    Public Sub BookmarkIsSavedAndClickingItGoesThere()
        My.Settings.BMK.Clear()
        Dim browser = Start()
        ' With BMK cleared, clicking the button part should store only the current address,
        ' b.html.
        browser.ToolStripSplitButton1.PerformButtonClick()
        Assert.Equal({Site & "b.html"}, My.Settings.BMK.Cast(Of String)())
        Go(browser, Site & "a.html", "Page A")
        browser.ToolStripSplitButton1.DropDownItems(0).PerformClick()
        AssertTitle(browser, "Page B")
    End Sub

    <Fact>
    Public Sub NewWindowOpensAnotherWorkingForm1()
        Dim browser = Start()
        browser.NewWindowToolStripMenuItem.PerformClick()
        Dim other = Application.OpenForms.OfType(Of Form1)().Single(Function(f) f IsNot browser)
        Go(other, Site & "a.html", "Page A")
        ' The first window stays on Page B, so each Form1 has its own engine and history.
        Assert.Equal("Page B - ObraLix", browser.Text)
    End Sub

    <Fact>
    Public Sub LinkAskingForANewWindowOpensItsHrefInANewForm1()
        Dim browser = Start()
        Go(browser, Site & "a.html", "Page A")
        ' ShowLinks turns a.html's second anchor into the "pop" label; its target="_blank" makes
        ' Follow raise CreateNewWindow instead of navigating.
        Dim link = browser.WebBrowser1.Controls.OfType(Of LinkLabel)().Single(Function(l) l.Text = "pop")
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
        Assert.True(WaitFor(Function() Application.OpenForms.OfType(Of Form1)().Any(Function(f) f.Text = "Page C - ObraLix")))
        Assert.Equal("Page A - ObraLix", browser.Text)
    End Sub

    <Fact>
    Public Sub OpenLoadsTheChosenFile()
        Dim browser = Start()
        Dim page = Path.Combine(Path.GetTempPath(), "obralix-open.htm")
        File.WriteAllText(page, "<html><head><title>Local Page</title></head><body>local</body></html>")
        ' Answer presses the dialog's accept button from a timer, because PerformClick blocks
        ' while the modal dialog is open.
        Answer(browser.OpenFileDialog1, page, browser.OpenToolStripMenuItem)
        AssertTitle(browser, "Local Page")
    End Sub

    <Fact>
    Public Sub SaveWritesTheBodysInnerHtml()
        Dim browser = Start()
        Dim saved = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".htm")
        Answer(browser.SaveFileDialog1, saved, browser.SaveToolStripMenuItem)
        ' The body of b.html is just "B", so the file must hold exactly that.
        Assert.Equal("B", File.ReadAllText(saved))
    End Sub

    <Fact>
    Public Sub FullScreenAndWindowedSwitchBorderTopMostAndItems()
        Dim browser = Start()
        browser.FullScreenToolStripMenuItem.PerformClick()
        Assert.Equal({FormBorderStyle.None, True, False, True}, New Object() {browser.FormBorderStyle, browser.TopMost, browser.FullScreenToolStripMenuItem.Enabled, browser.WindowedToolStripMenuItem.Enabled})
        browser.WindowedToolStripMenuItem.PerformClick()
        Assert.Equal({FormBorderStyle.Sizable, False, True, False}, New Object() {browser.FormBorderStyle, browser.TopMost, browser.FullScreenToolStripMenuItem.Enabled, browser.WindowedToolStripMenuItem.Enabled})
    End Sub

    <Fact>
    Public Sub CaptureWritesAJpeg()
        Dim browser = Start()
        Dim shot = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".jpg")
        ' RawFormat shows the format of the written bytes, whatever the file's extension.
        Answer(browser.SaveFileDialog2BM, shot, browser.CaptureToolStripMenuItem)
        Using image = Drawing.Image.FromFile(shot)
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, image.RawFormat.Guid)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsSaveStoresHomepageAndSearch()
        Dim browser = Start()
        browser.OptionsToolStripMenuItem.PerformClick()
        Dim options = My.MyProject.Forms.Options
        options.HPTextBox.Text = Site & "c.html"
        options.SearchTextBox.Text = Site & "search?s="
        options.SaveButton.PerformClick()
        ' Save writes both boxes to the settings and calls Settings.Save before closing.
        Assert.Equal({Site & "c.html", Site & "search?s="}, {My.Settings.HP, My.Settings.Search})
    End Sub
End Class
