Imports System.IO
Imports AV6

Public Class WindowTests

    ''' <summary>
    ''' Returns the shared default settings instance, so a Reload on it makes the asserts read what
    ''' the application last saved.
    ''' </summary>
    Private Shared Function Settings() As AV6.My.MySettings
        Return AV6.My.MySettings.Default
    End Function

    <Fact>
    Public Sub StartOpensOneTabOnTheHomePageAndListsTheSettings()
        ' The AtStart values are checked against the stored homepage, and the history list is
        ' expected to begin with the "Clear all History" command, ahead of the earlier entry.
        Dim w As Form1 = Window
        Assert.Equal(1, AtStart.Tabs)
        Assert.Equal(Settings.Homepage, AtStart.Address)
        Assert.Equal({"Clear all History", "http://earlier.test/"}, AtStart.History)
        Assert.Contains(Settings.Bookmarks(0), UI(Function() w.BookmarksToolStripMenuItem1.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList()))
        Assert.Equal(170, UI(Function() w.TabControl1.ItemSize.Width))
    End Sub

    <Fact>
    Public Sub TabsOpenOnTheHomePageAndTheLastOneStays()
        Dim w As Form1 = Window
        ' Each of the three add items must append a tab, select it and load the homepage; the new
        ' tab's index equals the old count, so it is the last tab.
        For Each item As ToolStripItem In {w.ToolStripButton1, w.AddNewTabToolStripMenuItem, w.addnewpgToolStripMenuItem}
            Dim count As Integer = UI(Function() w.TabControl1.TabCount)
            UI(Sub() item.PerformClick())
            Assert.Equal(count + 1, UI(Function() w.TabControl1.TabCount))
            Assert.Equal(count, UI(Function() w.TabControl1.SelectedIndex))
            Assert.Equal(Settings.Homepage, UI(Function() Current().Url.AbsoluteUri))
            Assert.Equal("Home", UI(Function() w.TabControl1.SelectedTab.Text))
        Next
        ' After this item the current page has no Url, which the assertion below checks.
        UI(Sub() w.NewToolStripMenuItem.PerformClick())
        Assert.Null(UI(Function() Current().Url))
        ' Each remove item drops one tab and selects the one before it; for example, 5 tabs become
        ' 4 with index 3 selected, which is count - 2 of the original 5.
        For Each item As ToolStripItem In {w.ToolStripButton3, w.RemoveTabToolStripMenuItem, w.RemoveCurrentPageToolStripMenuItem, w.RemovePageToolStripMenuItem}
            Dim count As Integer = UI(Function() w.TabControl1.TabCount)
            UI(Sub() item.PerformClick())
            Assert.Equal(count - 1, UI(Function() w.TabControl1.TabCount))
            Assert.Equal(count - 2, UI(Function() w.TabControl1.SelectedIndex))
        Next
        ' Removing when only one tab is left must keep that tab, so the count stays at 1.
        UI(Sub() w.ToolStripButton3.PerformClick())
        Assert.Equal(1, UI(Function() w.TabControl1.TabCount))
        ' A tab added next to the surviving tab takes index 1, which shows the surviving tab is
        ' usable; the removal after it returns the window to a single tab.
        UI(Sub() w.ToolStripButton1.PerformClick())
        Assert.Equal(1, UI(Function() w.TabControl1.SelectedIndex))
        UI(Sub() w.ToolStripButton3.PerformClick())
    End Sub

    <Fact>
    Public Sub SearchWhileOffOpensDialog2AndItsChoiceServesTheNextSearch()
        Dim w As Form1 = Window
        ' Deleting every marker file first means no stored search choice exists, so the click
        ' below must open Dialog2 rather than search.
        For Each marker As String In Directory.GetFiles(Folder, "0*die.dll")
            File.Delete(marker)
        Next
        UI(Sub()
               w.TextBox1.Text = "kittens"
               Raise(w.PictureBox1, "OnClick", EventArgs.Empty)
           End Sub)
        ' The dialog opens while the typed query stays in the box, so the search can be sent after
        ' the choice is made.
        Assert.True(UI(Function() AV6.My.MyProject.Forms.Dialog2.Visible))
        Assert.Equal("kittens", UI(Function() w.TextBox1.Text))
        UI(Sub()
               Dim choice As Dialog2 = AV6.My.MyProject.Forms.Dialog2
               choice.RadioButton3.Checked = True
               choice.CheckBox1.Checked = True
               choice.OK_Button.PerformClick()
           End Sub)
        ' The two marker names record the radio button and check box chosen; sorting makes the
        ' comparison independent of the order GetFiles returns.
        Assert.Equal({"0chk0dump1die.dll", "0rbb0sreng3die.dll"}, Directory.GetFiles(Folder, "0*die.dll").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        ' Enter now searches at once with the saved choice: the query goes into the search URL,
        ' and the box goes back to its "Search..." prompt.
        UI(Sub() Raise(w.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        Assert.Equal("http://www.bing.com/search?q=kittens", UI(Function() Current().Url.AbsoluteUri))
        Assert.Equal("Search...", UI(Function() w.TextBox1.Text))
    End Sub

    <Fact>
    Public Sub HomePageIsStoredFromTheAddressAndFromDialog10()
        Dim w As Form1 = Window
        Dim home As String = Settings.Homepage
        Dim other As String = Page("other.html", "Other")
        Visit(other)
        ' Saving takes the current page's address, so after visiting the other page that address
        ' becomes the stored homepage.
        UI(Sub() w.SaveHomePageToolStripMenuItem.PerformClick())
        Assert.Equal(other, Settings.Homepage)
        UI(Sub() w.AddRemoveHomepageToolStripMenuItem.PerformClick())
        UI(Sub()
               Dim dialog As Dialog10 = AV6.My.MyProject.Forms.Dialog10
               ' Dialog10 opens prefilled with the stored homepage; the OK below stores whatever
               ' the box holds.
               Assert.Equal(other, dialog.TextBox1.Text)
               dialog.TextBox1.Text = home
               dialog.OK_Button.PerformClick()
           End Sub)
        ' Reload rereads the stored values, so the assertion sees what Dialog10 saved rather than
        ' a value cached in memory.
        Settings.Reload()
        Assert.Equal(home, Settings.Homepage)
        UI(Sub() w.ToolStripDropDownButton1.PerformButtonClick())
        Assert.Equal(home, UI(Function() Current().Url.AbsoluteUri))
    End Sub

    <Fact>
    Public Sub Dialog10OnAFreshProfileKeepsTheSettingsItDidNotChange()
        Dim w As Form1 = Window
        ' Single requires exactly one user.config under the local application data folder and
        ' throws if there are none or several.
        Dim stored As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories).Single()
        Dim kept As String = File.ReadAllText(stored)
        File.Delete(stored)
        ' With the file gone, Reload makes every setting fall back to its default, as on a fresh
        ' profile.
        Settings.Reload()
        Try
            UI(Sub() w.AddRemoveHomepageToolStripMenuItem.PerformClick())
            UI(Sub() AV6.My.MyProject.Forms.Dialog10.OK_Button.PerformClick())
            Settings.Reload()
            ' Confirming Dialog10 must leave the theme slots at their defaults, with "selected"
            ' still in Theme1.
            Assert.Equal({"selected", "theme2", "theme3", "theme4", "theme5", "theme6"}, {Settings.Theme1, Settings.Theme2, Settings.Theme3, Settings.Theme4, Settings.Theme5, Settings.Theme6})
        Finally
            ' Restoring the file and reloading puts back the settings that earlier tests stored.
            File.WriteAllText(stored, kept)
            Settings.Reload()
        End Try
    End Sub

    <Fact>
    Public Sub BookmarkIsPrefilledFromTheAddressThenAddedAndSaved()
        Dim w As Form1 = Window
        Dim kept As String = Page("kept.html", "Kept")
        Visit(kept)
        UI(Sub() w.BookmarkToolStripMenuItem.PerformClick())
        ' Opening the bookmark menu prefills its text box with the current address.
        Assert.Equal(kept, UI(Function() w.ToolStripTextBox1.Text))
        ' Adding shows a modal box titled "Message"; Modal performs the click and returns the
        ' title read from the box.
        Assert.Equal("Message", Modal(Sub() w.AddBookmarkToolStripMenuItem.PerformClick(), Function(box As Form) box.Text))
        ' The new bookmark is appended as the last item in the menu and is also saved in the
        ' Bookmarks setting checked below.
        Assert.Equal(kept, UI(Function() w.BookmarksToolStripMenuItem1.DropDownItems.Cast(Of ToolStripItem).Last().Text))
        Settings.Reload()
        Assert.Contains(kept, Settings.Bookmarks.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ClearAllHistoryEmptiesTheStoreAndTheList()
        Dim w As Form1 = Window
        Visit(Page("seen.html", "Seen"))
        Assert.NotEmpty(Settings.History)
        ' Choosing the command item clears the stored history and every entry in the list,
        ' including the command item itself.
        UI(Sub() w.ComboBox1.SelectedItem = "Clear all History")
        Assert.Empty(Settings.History)
        Assert.Empty(UI(Function() w.ComboBox1.Items.Cast(Of String).ToList()))
    End Sub

    <Fact>
    Public Sub ThemeIsReappliedAtStartAndAChoiceIsSaved()
        Dim w As Form1 = Window
        Assert.Equal("Nature", AtStart.Theme)
        ' The start check expects the Nature theme to give back the same walp5 image object as the
        ' background.
        Assert.Same(AV6.My.Resources.walp5, AtStart.Background)
        UI(Sub() w.ToolStripComboBox1.SelectedIndex = w.ToolStripComboBox1.Items.IndexOf("Sky"))
        Assert.Same(AV6.My.Resources.walp6, UI(Function() w.Panel2.BackgroundImage))
        Settings.Reload()
        ' Choosing "Sky" moves "selected" into Theme4, and the other slots keep the remaining
        ' names in order.
        Assert.Equal({"theme2", "theme3", "theme4", "selected", "theme5", "theme6"}, {Settings.Theme1, Settings.Theme2, Settings.Theme3, Settings.Theme4, Settings.Theme5, Settings.Theme6})
    End Sub

    <Fact>
    Public Sub FullScreenTogglesFromTheMenuAndLeavesFromPictureBox3()
        Dim w As Form1 = Window
        ' WindowState is left out: under Xvfb with no window manager, Mono reports Normal whatever was asked.
        Dim state As Func(Of Object()) = Function() {w.FormBorderStyle, w.TopMost, w.FullScreenToolStripMenuItem1.Checked, w.PictureBox2.Visible, w.PictureBox3.Visible}
        ' Value order matches the state function: border style, TopMost, menu check, then the two
        ' picture boxes' visibility.
        Dim full As Object() = {FormBorderStyle.None, True, True, True, True}
        Dim normal As Object() = {FormBorderStyle.Sizable, False, False, False, False}
        UI(Sub() w.FullScreenToolStripMenuItem1.PerformClick())
        Assert.Equal(full, UI(state))
        UI(Sub() w.FullScreenToolStripMenuItem1.PerformClick())
        Assert.Equal(normal, UI(state))
        ' Full screen is entered again here, so the PictureBox3 click alone must restore all five
        ' normal values.
        UI(Sub() w.FullScreenToolStripMenuItem1.PerformClick())
        UI(Sub() Raise(w.PictureBox3, "OnClick", EventArgs.Empty))
        Assert.Equal(normal, UI(state))
    End Sub

    <Fact>
    Public Sub TabClickShowsItsPageAndAPressFetchesTheSiteIcon()
        Dim w As Form1 = Window
        Visit("http://pages.test/clicked")
        UI(Sub()
               ' The title and address are blanked first, so the values asserted after the click
               ' must come from the click on the tab header at (20, 10).
               w.Text = ""
               w.ComboBox1.Text = ""
               Raise(w.TabControl1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 20, 10, 0))
           End Sub)
        ' The title is the page's host and path, two spaces, a dash, two spaces and the browser
        ' name.
        Assert.Equal({"pages.test/clicked  -  A-V6 Web Browser", "http://pages.test/clicked"}, UI(Function() {w.Text, w.ComboBox1.Text}))
        Dim asked As Integer = Requests.Count
        ' A press that follows others still reaches the site: none waits on an earlier press's connection.
        For press As Integer = 1 To 3
            UI(Sub() Raise(w.TabControl1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 10, 0)))
        Next
        Assert.Equal("http://pages.test/favicon.ico", Requests.Last())
        ' Each of the three presses must add exactly one request, and the last request asks for
        ' favicon.ico on the page's host.
        Assert.Equal(asked + 3, Requests.Count)
    End Sub

    <Fact>
    Public Sub HoverSwapsEachButtonToItsHighlightAndBack()
        Dim w As Form1 = Window
        Dim r As Type = GetType(AV6.My.Resources.Resources)
        ' Each tuple pairs a button with its normal resource name; the highlight image has the
        ' same name with "_h" added.
        For Each pair As (Button As Button, Image As String) In {(w.Button1, "MB__back_m"), (w.Button2, "MB__forw_m"), (w.Button3, "MB__loading_m"), (w.Button4, "MB__plus_m"), (w.Button6, "MB__search_m")}
            UI(Sub() Raise(pair.Button, "OnMouseEnter", EventArgs.Empty))
            ' The images are read through the non-public static properties of the Resources class,
            ' which resolves a resource from the name built in the tuple.
            Assert.Same(r.GetProperty(pair.Image & "_h", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), UI(Function() pair.Button.BackgroundImage))
            UI(Sub() Raise(pair.Button, "OnMouseLeave", EventArgs.Empty))
            Assert.Same(r.GetProperty(pair.Image, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), UI(Function() pair.Button.BackgroundImage))
        Next
    End Sub

    <Fact>
    Public Sub NewWindowReportsAStartThatFails()
        ' The tests' working folder holds no A-V6.exe, so the start fails and a message says so.
        Assert.Equal("Eroare**", Modal(Sub() Window.NewWindowToolStripMenuItem.PerformClick(), Function(box As Form) MessageText(box)))
    End Sub
End Class
