' Implements a tabbed web browser window in which each tab page holds one docked WebBrowser as its
' first control, and the navigation, status and menu handlers act on the selected tab's browser
' through that Controls(0) lookup. Load builds the first tab, restores the window bounds from
' per-user settings, fills bookmarks, history and theme from My.Settings, then fades the form in.
' Each browser's ProgressChanged and DocumentCompleted events update the address box, the window
' and tab titles, and a favicon fetched from the page's host. The counter tabCount is shared by
' the add and remove routines and must track the page count. Closing saves the window position and
' ends the process.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Net

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar3 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents addnewpgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveCurrentPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AlmeriaSoftSiteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutAlmeriaInternetExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Passed to CoInternetSetFeatureEnabled in Load, before the first WebBrowser is created there.
    ''' </summary>
    Private Const FEATURE_DISABLE_NAVIGATION_SOUNDS As Integer = 21
    <DllImport("urlmon.dll")> _
    Private Shared Function CoInternetSetFeatureEnabled(ByVal FeatureEntry As Integer, ByVal dwFlags As Integer, ByVal fEnable As Boolean) As Integer
    End Function

    ''' <summary>
    ''' Handles ProgressChanged for every browser, but reads the selected tab's browser rather than
    ''' sender, so progress in a background tab refreshes the visible tab's fields. Under On Error
    ''' Resume Next, any failing step is skipped and the next line runs. Examples are a browser with
    ''' no URL yet, an address Uri cannot parse, or a failed favicon download.
    ''' </summary>
    Private Sub Loading(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs)
        On Error Resume Next
        ' No messages are processed between this Show and the Hide below, so the strip does not
        ' stay visible after the handler returns.
        StatusStrip2.Show()
        ToolStripProgressBar3.Maximum = e.MaximumProgress
        ToolStripProgressBar3.Value = e.CurrentProgress
        StatusStrip2.Hide()
        Dim url As String = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Url.ToString
        ComboBox1.Text = url
        Me.Text = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).DocumentTitle + "  -  A-V6 Web Browser"
        TabControl1.SelectedTab.Text = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).DocumentTitle
        ' Parses the address just written to the box. The favicon lookup runs only for DNS host
        ' names, so IP addresses and local file paths skip it.
        Dim uri As New Uri(ComboBox1.Text)
        Dim img As Image
        If uri.HostNameType = UriHostNameType.Dns Then
            Dim faviconLocation As String
            faviconLocation = "http://" + uri.Host + "/favicon.ico"
            Dim req As WebRequest
            req = WebRequest.Create(faviconLocation)
            Dim resp As System.Net.HttpWebResponse
            ' A synchronous request on the UI thread, repeated on every progress event. If it
            ' throws, the following lines run with Nothing values, so the favicon box ends up
            ' cleared.
            resp = req.GetResponse()
            Dim respStream As System.IO.Stream
            respStream = resp.GetResponseStream()
            img = Image.FromStream(respStream)
            ' Closing the response frees its connection for the next request.
            resp.Close()
            PictureBox4.BackgroundImage = img
            ' The image list slot matches the tab's index. If the list has no slot at that index,
            ' the assignment fails and only the ImageIndex line takes effect.
            ImageList1.Images.Item(TabControl1.SelectedIndex) = img
            TabControl1.SelectedTab.ImageIndex = TabControl1.SelectedIndex
        End If
    End Sub
    ''' <summary>
    ''' After a document finishes, brings the tab caption and address box back in line with the
    ''' selected browser. Errors are ignored.
    ''' </summary>
    Private Sub Done(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        On Error Resume Next
        TabControl1.SelectedTab.Text = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).DocumentTitle
        ComboBox1.Text = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Url.ToString
    End Sub

    ''' <summary>
    ''' SavePosition must come first, because End stops the process at once.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SavePosition(Me, "A-V6WebBrowser")
        End
    End Sub
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        CoInternetSetFeatureEnabled(FEATURE_DISABLE_NAVIGATION_SOUNDS, 2, True)
        ' When this option is set, the form starts hidden and fully transparent. It is made
        ' visible again at the end of Load, just before the fade-in.
        If Dialog3.CheckBox2.CheckState = CheckState.Checked Then
            Me.Visible = False
            Me.Opacity = 0
        End If
        ' Bounds are restored before the first tab and browser are built.
        RestorePosition(Me, "A-V6WebBrowser")
        ' This mirrors addnewtab but without SelectTab(tabCount). It relies on the first added
        ' page becoming the selected tab.
        Dim browser As New WebBrowser
        TabControl1.TabPages.Add("New Page")
        browser.Name = "A-V6 Web Browser"
        browser.Dock = DockStyle.Fill
        TabControl1.SelectedTab.Controls.Add(browser)
        AddHandler browser.ProgressChanged, AddressOf Loading
        AddHandler browser.DocumentCompleted, AddressOf Done
        ' tabCount must stay equal to TabPages.Count, because addnewtab selects index tabCount right
        ' after adding a page. That index is the new page only while this holds, so removetab must
        ' decrement it too.
        tabCount = tabCount + 1
        ' Suppression is set both before and after Navigate on the same browser.
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(My.Settings.Homepage)
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        Dim bookmark As String
        ' Each saved bookmark string becomes a menu button whose Text is both its label and its
        ' target, since Bookmark_click navigates to sender.Text.
        For Each bookmark In My.Settings.Bookmarks
            Dim bk As New ToolStripButton
            bk.Text = bookmark
            AddHandler bk.Click, AddressOf Bookmark_click
            BookmarksToolStripMenuItem1.DropDownItems.Add(bk)
            ' Lets the window process pending messages between bookmark items.
            Application.DoEvents()
        Next
        Dim hist As String
        ' History entries are appended in saved order, duplicates included.
        For Each hist In My.Settings.History
            ComboBox1.Items.Add(hist)
        Next
        ' The six theme settings are tested in order and the first containing "selected" wins. If
        ' none does, Panel2 keeps its existing background and the combo text is left unchanged.
        If My.Settings.Theme1.Contains("selected") Then
            Panel2.BackgroundImage = My.Resources.walp2
            ToolStripComboBox1.Text = "Default"
        ElseIf My.Settings.Theme2.Contains("selected") Then
            Panel2.BackgroundImage = My.Resources.walp1
            ToolStripComboBox1.Text = "Violet"
        ElseIf My.Settings.Theme3.Contains("selected") Then
            Panel2.BackgroundImage = My.Resources.walp5
            ToolStripComboBox1.Text = "Nature"
        ElseIf My.Settings.Theme4.Contains("selected") Then
            Panel2.BackgroundImage = My.Resources.walp6
            ToolStripComboBox1.Text = "Sky"
        ElseIf My.Settings.Theme5.Contains("selected") Then
            Panel2.BackgroundImage = My.Resources.walp7
            ToolStripComboBox1.Text = "Silver Light"
        ElseIf My.Settings.Theme6.Contains("selected") Then
            Panel2.BackgroundImage = My.Resources.walp8
            ToolStripComboBox1.Text = "Blue Garden"
        End If

        ' Fixes every tab header at 170 pixels wide and adds 9 to the height. A height of 18
        ' becomes 27. Load runs this once, so the increase is not repeated.
        Dim x As Size
        x = TabControl1.ItemSize
        x.Width = 170
        x.Height = x.Height + 9
        TabControl1.ItemSize = x
        If Dialog3.CheckBox2.CheckState = CheckState.Checked Then
            Me.Visible = True
        End If
        fadeinform()
    End Sub
    ''' <summary>
    ''' Opacity goes 0.5, 0.6 … 1.0 in six steps with a 30 ms sleep after each, so the fade blocks
    ''' the UI thread for about 180 ms. DoEvents and Refresh let each step paint.
    ''' </summary>
    Private Sub fadeinform()
        On Error Resume Next
        For Clear As Integer = 50 To 100 Step 10
            Application.DoEvents()
            Me.Opacity = Clear / 100
            Me.Refresh()
            System.Threading.Thread.Sleep(30)
        Next
    End Sub
    ''' <summary>
    ''' Writes through VB SaveSetting under app_name and the "Settings" section. WindowState is
    ''' stored as its integer value. For a maximized or minimized window, the bounds come from
    ''' RestoreBounds, so the next start restores the normal-size rectangle and reapplies the state
    ''' separately.
    ''' </summary>
    Private Sub SavePosition(ByVal frm As Form, ByVal app_name As String)
        On Error Resume Next
        SaveSetting(app_name, "Settings", "WindowState", CInt(frm.WindowState))
        If frm.WindowState = FormWindowState.Normal Then
            SaveSetting(app_name, "Settings", "Left", frm.Left)
            SaveSetting(app_name, "Settings", "Top", frm.Top)
            SaveSetting(app_name, "Settings", "Width", frm.Width)
            SaveSetting(app_name, "Settings", "Height", frm.Height)
        Else
            SaveSetting(app_name, "Settings", "Left", frm.RestoreBounds.Left)
            SaveSetting(app_name, "Settings", "Top", frm.RestoreBounds.Top)
            SaveSetting(app_name, "Settings", "Width", _
                frm.RestoreBounds.Width)
            SaveSetting(app_name, "Settings", "Height", frm.RestoreBounds.Height)
        End If
    End Sub
    ''' <summary>
    ''' Each coordinate falls back to the form's current RestoreBounds when nothing is stored. The
    ''' strings are converted to Integer for SetBounds, and this call comes before On Error Resume
    ''' Next, so a non-numeric stored value raises an exception here.
    ''' </summary>
    Private Sub RestorePosition(ByVal frm As Form, ByVal app_name As String)
        frm.SetBounds( _
            GetSetting(app_name, "Settings", "Left", CStr(RestoreBounds.Left)), _
            GetSetting(app_name, "Settings", "Top", CStr(RestoreBounds.Top)), _
            GetSetting(app_name, "Settings", "Width", CStr(RestoreBounds.Width)), _
            GetSetting(app_name, "Settings", "Height", CStr(RestoreBounds.Height)))
        On Error Resume Next
        ' Reads the integer string written by SavePosition and casts it back to FormWindowState. A
        ' failure leaves the current state.
        Me.WindowState = CType( _
            GetSetting(app_name, "Settings", "WindowState", CStr(Me.WindowState)), FormWindowState)
    End Sub
    ''' <summary>
    ''' Steps Opacity by 0.01 with no pause or message processing between steps.
    ''' </summary>
    Private Sub fadein()
        For Clear = 0 To 1.01 Step 0.01
            Opacity = Clear
        Next
    End Sub
    ''' <summary>
    ''' Steps Opacity down by 0.01 with no pause or message processing between steps.
    ''' </summary>
    Private Sub fadeout()
        For Clear = 1.0 To 0 Step -0.01
            Opacity = Clear
        Next
    End Sub
    ''' <summary>
    ''' sender is used late-bound, so any sender with a Text property works. That text is passed to
    ''' Navigate as the address.
    ''' </summary>
    Private Sub Bookmark_click(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(sender.text)
    End Sub
    ''' <summary>
    ''' Selects index tabCount, which is the new page only while tabCount equals the page count
    ''' before the add. Docks the browser as that page's first control so Controls(0) lookups find
    ''' it. It does not navigate, so callers call Navigate afterwards.
    ''' </summary>
    Private Sub addnewtab()
        Dim browser As New WebBrowser
        TabControl1.TabPages.Add("New Page")
        TabControl1.SelectTab(tabCount)
        browser.Name = "A-V6 Web Browser"
        browser.Dock = DockStyle.Fill
        TabControl1.SelectedTab.Controls.Add(browser)
        AddHandler browser.ProgressChanged, AddressOf Loading
        AddHandler browser.DocumentCompleted, AddressOf Done
        tabCount = tabCount + 1
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
    End Sub
    Private Sub removetab()
        ' The last remaining page is never removed, so a selected tab with a browser always exists
        ' for the Controls(0) lookups.
        If TabControl1.TabPages.Count <> 1 Then
            TabControl1.TabPages.RemoveAt(TabControl1.SelectedIndex)
            ' Selection moves to the last page, not to a neighbour of the removed one.
            TabControl1.SelectTab(TabControl1.TabPages.Count - 1)
            tabCount = tabCount - 1
        End If
    End Sub
    Private Sub AddTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        addnewtab()
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(My.Settings.Homepage)
    End Sub
    Private Sub RemoveTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        removetab()
    End Sub
    Private Sub WebsitePropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPropertiesDialog()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).GoBack()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).GoForward()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Refresh()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Stop()
    End Sub
    ''' <summary>
    ''' A navigation exception is caught and ignored, but the address is still recorded. It goes
    ''' into the saved history and the drop-down list, duplicates included.
    ''' </summary>
    Private Sub NavigateToAddress()
        Try
            CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(ComboBox1.Text)
        Catch ex As Exception

        End Try
        My.Settings.History.Add(ComboBox1.Text)
        ComboBox1.Items.Add(ComboBox1.Text)
    End Sub
    ''' <summary>
    ''' Copies the selected browser's status text on each tick, so switching tabs changes the label
    ''' on the next tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ToolStripStatusLabel1.Text = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).StatusText
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        addnewtab()
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(My.Settings.Homepage)
    End Sub
    Private Sub PropetiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropetiesToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPropertiesDialog()
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        removetab()
    End Sub
    Private Sub AboutAlmeriaInternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutAlmeriaInternetExplorerToolStripMenuItem.Click
        dial_about.ShowDialog()
    End Sub
    Private Sub AddNewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewTabToolStripMenuItem.Click
        addnewtab()
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(My.Settings.Homepage)
    End Sub
    Private Sub RemoveTabToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveTabToolStripMenuItem.Click
        removetab()
    End Sub
    Private Sub PageSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSourceToolStripMenuItem.Click
        ' Unlike loadpagesource, this path has no error handling around reading DocumentText.
        Form2.TextBox1.Text = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).DocumentText
        Form2.Show()
    End Sub
    Private Sub BlockThisWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Stop()
    End Sub
    Private Sub OptionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dialog3.Show()
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ErrorConsoleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub
    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dialog1.Show()
    End Sub
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dialog3.Show()
        ' Dialog3 is shown first and then closed whichever button is chosen. Choosing No also
        ' navigates the current tab to the updates page.
        If MessageBox.Show("Options window can not start because Almeria Internet Explorer is in Beta . Sorry for the inconvenience. To close window click Yes, and to look for updates online, click on No.", "Options BETA - Almeria Internet Explorer", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Dialog3.Close()
        Else
            CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.browser-vendor.example/updates")
            Dialog3.Close()
        End If
    End Sub
    Private Sub ReportUnsafeSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Not Available yet")
    End Sub
    Private Sub PageInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageInfoToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPropertiesDialog()
    End Sub
    Private Sub StopToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Stop()
    End Sub
    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Refresh()
    End Sub
    Private Sub loadpagesource()
        Try
            Form2.TextBox1.Text = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).DocumentText
            Form2.Show()
        Catch ex As Exception
            ' The message ends with the address box text, so the user sees which page failed.
            MessageBox.Show("The source of this page can not currently be displayed, because it is possible to encounter problems or unexpected error occurred." + vbNewLine + "Error: The source page can not be displayed : " + ComboBox1.Text, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub PageSourceToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSourceToolStripMenuItem1.Click
        loadpagesource()
    End Sub
    Private Sub CheckForUpdatesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the page in a new tab, leaving the current tab untouched.
        addnewtab()
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.browser-vendor.example/a-v6-web-browser.html")
    End Sub
    Private Sub FullScreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullScreenToolStripMenuItem1.Click
        ' The item's Checked state records the mode. Full screen means borderless, maximized and
        ' topmost, and PictureBox2 and PictureBox3 are visible only in that mode.
        If FullScreenToolStripMenuItem1.Checked = False Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
            Me.TopMost = True
            FullScreenToolStripMenuItem1.Checked = True
            PictureBox2.Show()
            PictureBox3.Show()
        Else
            ' The border is restored before leaving maximized state, so the window returns to its
            ' normal sizable frame.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.TopMost = False
            Me.WindowState = FormWindowState.Normal
            FullScreenToolStripMenuItem1.Checked = False
            PictureBox2.Hide()
            PictureBox3.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Visible only in full screen. End stops the process without raising FormClosing, so
    ''' SavePosition does not run on this path, nor from the Exit menu item.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        End
    End Sub
End Class
