Imports System.IO
Imports AV6

''' <summary>
''' Each test drives the one shared main window, so the selected tab, its history and the proxy's
''' Requests queue carry over between tests; assertions therefore use Contains or compare counts
''' taken before and after.
''' </summary>
Public Class PageTests

    <Fact>
    Public Sub EnterInTheAddressBoxLoadsThePageAndRecordsIt()
        Dim w As Form1 = Window
        Dim address As String = Page("entered.html", "Entered")
        UI(Sub()
               w.ComboBox1.Text = address
               Raise(w.ComboBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
           End Sub)
        Assert.Equal(address, UI(Function() Current().Url.AbsoluteUri))
        ' The tab and window captions come from the page's title element, which Page writes from
        ' its second argument.
        Assert.Equal({"Entered", "Entered  -  A-V6 Web Browser", address}, UI(Function() {w.TabControl1.SelectedTab.Text, w.Text, w.ComboBox1.Text}))
        Assert.Contains(address, AV6.My.MySettings.Default.History.Cast(Of String))
        Assert.Contains(address, UI(Function() w.ComboBox1.Items.Cast(Of String).ToList()))
        ' The browser control reports progress as the page length over itself, so a finished load
        ' leaves the bar full.
        Assert.Equal(UI(Function() w.ToolStripProgressBar3.Maximum), UI(Function() w.ToolStripProgressBar3.Value))
    End Sub

    <Fact>
    Public Sub GoButtonLoadsAnHttpPageThroughTheProxy()
        Dim w As Form1 = Window
        ' The image list gets a blank 16 by 16 image per open tab, so it holds at least as many
        ' images as there are tabs before the icon is checked; a red pixel can only have come from
        ' the proxy's /favicon.ico.
        UI(Sub()
               w.PictureBox4.Image = Nothing
               w.ImageList1.Images.AddRange(Enumerable.Range(0, w.TabControl1.TabCount).Select(Function(n) New Bitmap(16, 16)).ToArray())
           End Sub)
        Visit("pages.test/go")
        Assert.Contains("http://pages.test/go", Requests)
        Assert.Equal("pages.test/go", UI(Function() w.TabControl1.SelectedTab.Text))
        Assert.Contains("Served /go", UI(Function() Current().Controls(0).Text))
        ' The site icon reaches the tab's slot of the image list.
        Assert.Equal(Color.Red.ToArgb(), UI(Function() CType(w.ImageList1.Images(w.TabControl1.SelectedIndex), Bitmap).GetPixel(8, 8).ToArgb()))
    End Sub

    <Fact>
    Public Sub BackForwardAndRefreshMoveInTheHistory()
        Dim w As Form1 = Window
        Dim first As String = Page("first.html", "First")
        Dim second As String = "http://pages.test/second"
        Visit(first)
        Visit(second)
        ' Button1 steps back from the http page to the file page, and Button2 then steps forward
        ' again.
        UI(Sub() w.Button1.PerformClick())
        Assert.Equal(first, UI(Function() Current().Url.AbsoluteUri))
        Assert.Equal("First", UI(Function() w.TabControl1.SelectedTab.Text))
        UI(Sub() w.Button2.PerformClick())
        Assert.Equal(second, UI(Function() Current().Url.AbsoluteUri))
        ' GoForward loads the page again, so the count is taken only now; Button3 and the Reload
        ' item must then each fetch it exactly once more.
        Dim asked As Integer = Requests.Where(Function(r) r = second).Count()
        UI(Sub() w.Button3.PerformClick())
        UI(Sub() w.ReloadToolStripMenuItem.PerformClick())
        Assert.Equal(asked + 2, Requests.Where(Function(r) r = second).Count())
    End Sub

    <Theory>
    <InlineData(1, "http://www.google.co.in/search?hl=en&q=owl%26co&btnG=Google+Search&meta=")>
    <InlineData(2, "http://search.yahoo.com/search?p=owl%26co&fr=yfp-t-501&toggle=1&cop=mss&ei=UTF-8&fp_ip=IN&vc=")>
    <InlineData(3, "http://www.bing.com/search?q=owl%26co")>
    <InlineData(4, "http://www.youtube.com/results?search_query=owl%26co")>
    <InlineData(5, "http://www.ask.com/web?q=owl%26co")>
    <InlineData(6, "http://en.wikipedia.org/wiki/owl%26co")>
    <InlineData(7, "http://download.cnet.com/1770-20_4-0.html?query=owl%26co")>
    Public Sub SearchGoesToTheChosenEngine(ByVal engine As Integer, ByVal address As String)
        Dim w As Form1 = Window
        ' Modal waits for Dialog2, and the look function picks the engine by its 1-based number,
        ' checks CheckBox1 and presses OK; it returns True only because Modal must give a value.
        Modal(Sub() w.SuggestedSitesToolStripMenuItem.PerformClick(), Function(choice As Dialog2)
                                                                             Dim engines As RadioButton() = {choice.RadioButton1, choice.RadioButton2, choice.RadioButton3, choice.RadioButton4, choice.RadioButton5, choice.RadioButton6, choice.RadioButton7}
                                                                             engines(engine - 1).Checked = True
                                                                             choice.CheckBox1.Checked = True
                                                                             choice.OK_Button.PerformClick()
                                                                             Return True
                                                                         End Function)
        UI(Sub()
               w.TextBox1.Text = "owl&co"
               ' The query owl&co must arrive escaped as owl%26co in each engine's address, which
               ' the proxy also records.
               Raise(w.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
           End Sub)
        Assert.Equal(address, UI(Function() Current().Url.AbsoluteUri))
        Assert.Contains(address, Requests)
    End Sub

    <Fact>
    Public Sub BookmarkListedAtStartOpensItsPage()
        Dim w As Form1 = Window
        ' Bookmarks(0) is the mark.html address the harness stored before the window started, and
        ' the menu item's text is that address.
        Dim mark As String = AV6.My.MySettings.Default.Bookmarks(0)
        UI(Sub() w.BookmarksToolStripMenuItem1.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = mark).PerformClick())
        Assert.Equal(mark, UI(Function() Current().Url.AbsoluteUri))
    End Sub

    <Fact>
    Public Sub ZoomScalesThePageAndChecksOneItem()
        Dim w As Form1 = Window
        Visit(Page("zoom.html", "Zoom"))
        Dim items As ToolStripMenuItem() = {w.ToolStripMenuItem2, w.ToolStripMenuItem3, w.ToolStripMenuItem4, w.ToolStripMenuItem5, w.ToolStripMenuItem6, w.ToolStripMenuItem7}
        ' Each pair is a zoom item and the RichTextBox ZoomFactor it must give; ExecWB sets the
        ' factor as the percentage over 100, so 2.0 means 200 and 0.5 means 50.
        For Each pick As (Item As ToolStripMenuItem, Zoom As Single) In {(w.ToolStripMenuItem4, 2.0F), (w.ToolStripMenuItem2, 0.5F)}
            UI(Sub() pick.Item.PerformClick())
            Assert.Equal(pick.Zoom, UI(Function() CType(Current().Controls(0), RichTextBox).ZoomFactor))
            Assert.Equal(items.Select(Function(i) i Is pick.Item), UI(Function() items.Select(Function(i) i.Checked).ToArray()))
        Next
    End Sub

    <Fact>
    Public Sub SelectAllActsOnThePage()
        Dim w As Form1 = Window
        Visit(Page("select.html", "Select"))
        UI(Sub() w.SelectAllToolStripMenuItem.PerformClick())
        Dim view As RichTextBox = UI(Function() CType(Current().Controls(0), RichTextBox))
        ' Load drops the head with its title, so the view holds just the body text Select text,
        ' and select all must pick up all of it.
        Assert.Equal("Select text", UI(Function() view.SelectedText))
    End Sub

    <Fact>
    Public Sub PageSourceShowsTheHtmlOrTellsWhyNot()
        Dim w As Form1 = Window
        Visit(Page("source.html", "Source"))
        UI(Sub() w.PageSourceToolStripMenuItem.PerformClick())
        ' The source window must show the file's text exactly as read from disk, markup included,
        ' not the stripped view text.
        Assert.Equal(File.ReadAllText(Path.Combine(Folder, "source.html")), UI(Function() AV6.My.MyProject.Forms.Form2.TextBox1.Text))
        ' A control ahead of the browser in the tab breaks the cast, which loadpagesource reports.
        ' Timer1 casts the same way, so it waits meanwhile.
        Dim blocker As New Label()
        UI(Sub()
               w.Timer1.Stop()
               w.TabControl1.SelectedTab.Controls.Add(blocker)
               w.TabControl1.SelectedTab.Controls.SetChildIndex(blocker, 0)
           End Sub)
        Assert.Equal("Error", Modal(Sub() w.PageSourceToolStripMenuItem1.PerformClick(), Function(box As Form) box.Text))
        UI(Sub()
               w.TabControl1.SelectedTab.Controls.Remove(blocker)
               w.Timer1.Start()
           End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesThePageToTheChosenFile()
        Dim w As Form1 = Window
        Dim saved As String = Path.Combine(Folder, "saved.html")
        Visit(Page("tosave.html", "To Save"))
        Modal(Sub() w.SaveToolStripMenuItem.PerformClick(), Function(dialog As Form)
                                                                 ' The file-name box is found as the first combo box
                                                                 ' with no text; pressing Save then writes
                                                                 ' DocumentText to that path.
                                                                 dialog.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = saved
                                                                 dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                                                 Return True
                                                             End Function)
        Assert.Equal(File.ReadAllText(Path.Combine(Folder, "tosave.html")), File.ReadAllText(saved))
    End Sub

    <Fact>
    Public Sub PageSetupOpensForThePrinter()
        ' With no printer, Mono shows an "Error" box saying that none is installed.
        Dim w As Form1 = Window
        Visit(Page("print.html", "Print"))
        Assert.Equal("Page Setup", Modal(Sub() w.PageSetupToolStripMenuItem.PerformClick(), Function(dialog As Form) dialog.Text))
    End Sub

    <Fact>
    Public Sub PrintAfterAPreviewSendsThePageToThePrinter()
        Dim w As Form1 = Window
        Visit(Page("print.html", "Print"))
        ' Rendering the preview runs PrintPage, which consumes the printed text; BeginPrint copies
        ' the view's text again for each run, so the later print still starts from the whole page.
        Modal(Sub() w.PrintPreviewToolStripMenuItem.PerformClick(), Function(preview As PrintPreviewDialog)
                                                                        preview.PrintPreviewControl.Refresh()
                                                                        Return True
                                                                    End Function)
        ' completed counts the lines lpstat lists for finished jobs, one line per job.
        Dim completed As Func(Of Integer) = Function() Diagnostics.Process.Start(New ProcessStartInfo("lpstat", "-W completed -o") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        Dim before As Integer = completed()
        Modal(Sub() w.PrintToolStripMenuItem.PerformClick(), Function(dialog As Form)
                                                                 dialog.AcceptButton.PerformClick()
                                                                 Return True
                                                             End Function)
        ' The job finishes outside the UI, so WaitFor polls for up to five seconds before the
        ' exact count is checked.
        WaitFor(Function() completed() > before)
        Assert.Equal(before + 1, completed())
    End Sub

    <Fact>
    Public Sub CookieViewerListsThePageCookies()
        Dim w As Form1 = Window
        ' The proxy answers /cookies with two Set-Cookie headers, which the control's cookie
        ' container keeps for that address.
        Visit("http://pages.test/cookies")
        ' The viewer splits the cookie header at the semicolon and space into one line per cookie,
        ' and the test expects them in the order sent.
        Assert.Equal({"flavour=oat", "size=big"}, Modal(Sub() w.CookieVieverToolStripMenuItem.PerformClick(), Function(viewer As frmCookieViewer) viewer.TextBox1.Lines))
    End Sub

    <Fact>
    Public Sub StatusTextOfTheSelectedPageReachesTheStatusBar()
        Dim w As Form1 = Window
        ' Reading a missing file throws inside Load, which leaves DocumentText empty and puts the
        ' exception's message in StatusText.
        Visit(Path.Combine(Folder, "missing.html"))
        Assert.Equal("", UI(Function() Current().DocumentText))
        ' The test polls because the status bar may take the text only after Visit's step has
        ' returned.
        WaitFor(Function() UI(Function() w.ToolStripStatusLabel1.Text).Contains("missing.html"))
        Assert.Contains("missing.html", UI(Function() w.ToolStripStatusLabel1.Text))
    End Sub

    <Fact>
    Public Sub PropertiesShowTheAddressTitleAndSizeOfThePage()
        Dim w As Form1 = Window
        Dim address As String = Page("props.html", "Props")
        Visit(address)
        ' The page is plain ASCII, so its UTF-8 byte count equals the file's length on disk, which
        ' the Size line must show.
        Dim expected As String = "Address: " & address & vbNewLine & "Title: Props" & vbNewLine & "Size: " & New FileInfo(Path.Combine(Folder, "props.html")).Length & " bytes"
        For Each open As Action In {Sub() w.PropetiesToolStripMenuItem.PerformClick(), Sub() w.PageInfoToolStripMenuItem.PerformClick(), Sub() Raise(w.PictureBox4, "OnClick", EventArgs.Empty)}
            Assert.Equal(expected, Modal(open, Function(box As Form) MessageText(box)))
        Next
    End Sub

    <Fact>
    Public Sub HelpMenuOpensAboutAndTheProjectPage()
        Dim w As Form1 = Window
        ' The look function returns the form itself, so the assertion checks the type of the
        ' window that opened; Modal then closes it.
        Assert.IsType(Of dial_about)(Modal(Sub() w.AboutAlmeriaInternetExplorerToolStripMenuItem.PerformClick(), Function(about As Form) about))
        UI(Sub() w.EvraVelSiteToolStripMenuItem1.PerformClick())
        ' The project page is an http address, so its load passes through the proxy and is
        ' recorded.
        Assert.Equal("http://browser-home.example/a-v6-web-browser.html", UI(Function() Current().Url.AbsoluteUri))
        Assert.Contains("http://browser-home.example/a-v6-web-browser.html", Requests)
        ' Check for Updates hands the address to the system's browser, which BROWSER names here.
        Dim handed As String = Path.Combine(Folder, "handed.txt")
        ' The script writes to a .part file and then renames it, so WaitFor sees handed.txt only
        ' once it is complete.
        File.WriteAllText(Path.Combine(Folder, "browser.sh"), "echo ""$1"" > " & handed & ".part && mv " & handed & ".part " & handed)
        Environment.SetEnvironmentVariable("BROWSER", "sh " & Path.Combine(Folder, "browser.sh"))
        UI(Sub() w.CheckForUpdatesToolStripMenuItem2.PerformClick())
        WaitFor(Function() File.Exists(handed))
        ' echo ends the address with a line feed, which the expected text includes.
        Assert.Equal("http://browser-home.example/a-v6-web-browser.html" & vbLf, File.ReadAllText(handed))
    End Sub
End Class
