' Part of the browser's main form. Zoom menu items send an optical-zoom command to the selected
' tab's WebBrowser through its ActiveX object, then mark one item checked. Web_Navigated syncs the
' address box, tab captions and per-tab site icons, each icon fetched from the host's
' /favicon.ico. The remaining handlers route menu items and buttons to dialogs, navigation helpers
' and hover images. Every handler reaches a tab's browser by casting Controls(0) of the tab page,
' so each tab page must hold a WebBrowser as its first control.
Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets the MouseEnter and MouseLeave handlers further down attach to these buttons
    ''' through their Handles clauses.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

    ''' <summary>
    ''' Values for the second ExecWB argument. Every zoom handler here passes
    ''' OLECMDEXECOPT_PROMPTUSER.
    ''' </summary>
    Private Enum ExecOpt
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum

    ''' <summary>
    ''' Command id handed to ExecWB as its first argument. Only the optical zoom command is named
    ''' here.
    ''' </summary>
    Private Enum Exec
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum

#Region "Zoom webpage"

    Private tabCount As Integer


    ''' <summary>
    ''' Sets the selected page to 200 percent. ExecWB is called late-bound on an Object, so the call
    ''' is resolved at run time. Any failure inside the Try is discarded, such as no selected tab or
    ''' no ActiveX instance yet.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            Dim org As Object = DirectCast(TabControl1.SelectedTab.Controls(0),  _
WebBrowser).ActiveXInstance

            ' The third argument is the zoom percentage. Item5 passes 150, Item4 200, Item7 300
            ' and Item6 400.
            org.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 200, _
 System.IntPtr.Zero)


        Catch ex As Exception

        End Try
        ' The check marks change whether or not the zoom call succeeded. Item4 becomes the only
        ' checked one of items 2 to 7, so the six items act as a single-choice list.
        ToolStripMenuItem2.CheckState = CheckState.Unchecked
        ToolStripMenuItem3.CheckState = CheckState.Unchecked
        ToolStripMenuItem4.CheckState = CheckState.Checked
        ToolStripMenuItem5.CheckState = CheckState.Unchecked
        ToolStripMenuItem6.CheckState = CheckState.Unchecked
        ToolStripMenuItem7.CheckState = CheckState.Unchecked
    End Sub

    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim siteUri As New Uri(ComboBox1.Text)
        If siteUri.HostNameType = UriHostNameType.Dns Then
            Dim img As Image
            Dim faviconLocation = "http://" & siteUri.Host & "/favicon.ico"
            Dim wrq As WebRequest = WebRequest.Create(faviconLocation)
            ' The response is disposed when the block ends, after the icon has been decoded from
            ' its stream. A failed request or an unreadable image throws here, and this handler
            ' does not catch it.
            Using rs As HttpWebResponse = wrq.GetResponse()
                Dim strm As Stream = rs.GetResponseStream()

                img = Image.FromStream(strm)
            End Using
            PictureBox4.Image = img
        End If
    End Sub

    ''' <summary>
    ''' Repeats the favicon lookup of TabControl1_TabIndexChanged for the TabStopChanged event, with
    ''' the same precondition on ComboBox1 and the same DNS-only rule.
    ''' </summary>
    Private Sub TabControl1_TabStopChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim siteUri As New Uri(ComboBox1.Text)
        If siteUri.HostNameType = UriHostNameType.Dns Then
            Dim wrq As WebRequest
            Dim faviconLocation = "http://" & siteUri.Host & "/favicon.ico"
            wrq = WebRequest.Create(faviconLocation)
            Dim img As Image
            Using rs As HttpWebResponse = wrq.GetResponse()
                Dim strm As Stream = rs.GetResponseStream()
                img = Image.FromStream(strm)
            End Using
            PictureBox4.Image = img
        End If
    End Sub

    ''' <summary>
    ''' Its signature fits WebBrowser.Navigated. First it copies the selected tab's URL into the
    ''' address box. Then it walks every tab, not only the one that navigated, refreshing each tab's
    ''' caption and icon slot.
    ''' </summary>
    Public Sub Web_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs)
        ComboBox1.Text = DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).Url.ToString
        ' The WebBrowser's Enabled state is set to whatever its CanSelect reports at this moment.
        TabControl1.SelectedTab.Controls(0).Enabled = DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).CanSelect

        ' Runs i from 0 to TabCount minus 1. With three tabs, passes are made for 0, 1 and 2.
        Dim i As Integer = 0
        While i <> TabControl1.TabCount
            Dim img As Image = Nothing
            ' A tab with no loaded Url or no host, or a site with no readable icon, keeps its old
            ' icon, and the loop goes on to its title and to later tabs.
            Try
                Dim siteUri As New Uri(DirectCast(TabControl1.TabPages(i).Controls(0), WebBrowser).Url.AbsoluteUri)
                Dim faviconLocation = "http://" & siteUri.Host & "/favicon.ico"
                Dim wrq As WebRequest = WebRequest.Create(faviconLocation)
                Using rs As HttpWebResponse = wrq.GetResponse()
                    Dim strm As Stream = rs.GetResponseStream()
                    img = Image.FromStream(strm)
                End Using
            Catch ex As Exception
            End Try


            ' A page without a title gets the caption "Untitled" instead of an empty tab header.
            If DirectCast(TabControl1.TabPages(i).Controls(0), WebBrowser).DocumentTitle = "" Then
                TabControl1.TabPages(i).Text = "Untitled"
            Else
                TabControl1.TabPages(i).Text = DirectCast(TabControl1.TabPages(i).Controls(0), WebBrowser).DocumentTitle
                ' On every pass where tab i has a title, the selected tab's caption is rewritten
                ' from its own document. The currently shown tab is therefore refreshed even when
                ' i points elsewhere.
                TabControl1.SelectedTab.Text = DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).DocumentTitle
            End If


            ' Slot i is replaced only when an icon was decoded, so a failed fetch leaves the
            ' earlier image in place. Tab i is then bound to slot i, keeping image order the same
            ' as tab order.
            If img IsNot Nothing Then ImageList1.Images(i) = img
            TabControl1.TabPages(i).ImageIndex = i
            i += 1
        End While
    End Sub


    ''' <summary>
    ''' Clicking the site icon opens the properties dialog of the page in the selected tab.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPropertiesDialog()
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Try
            Dim org As Object = DirectCast(TabControl1.SelectedTab.Controls(0),  _
WebBrowser).ActiveXInstance

            org.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 300, _
 System.IntPtr.Zero)


        Catch ex As Exception

        End Try

        ToolStripMenuItem2.CheckState = CheckState.Unchecked
        ToolStripMenuItem3.CheckState = CheckState.Unchecked
        ToolStripMenuItem4.CheckState = CheckState.Unchecked
        ToolStripMenuItem5.CheckState = CheckState.Unchecked
        ToolStripMenuItem6.CheckState = CheckState.Unchecked
        ToolStripMenuItem7.CheckState = CheckState.Checked
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Try
            Dim org As Object = DirectCast(TabControl1.SelectedTab.Controls(0),  _
WebBrowser).ActiveXInstance

            org.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 400, _
 System.IntPtr.Zero)


        Catch ex As Exception

        End Try

        ToolStripMenuItem2.CheckState = CheckState.Unchecked
        ToolStripMenuItem3.CheckState = CheckState.Unchecked
        ToolStripMenuItem4.CheckState = CheckState.Unchecked
        ToolStripMenuItem5.CheckState = CheckState.Unchecked
        ToolStripMenuItem6.CheckState = CheckState.Checked
        ToolStripMenuItem7.CheckState = CheckState.Unchecked
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            Dim org As Object = DirectCast(TabControl1.SelectedTab.Controls(0),  _
WebBrowser).ActiveXInstance

            org.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 150, _
 System.IntPtr.Zero)


        Catch ex As Exception

        End Try
        ToolStripMenuItem2.CheckState = CheckState.Unchecked
        ToolStripMenuItem3.CheckState = CheckState.Unchecked
        ToolStripMenuItem4.CheckState = CheckState.Unchecked
        ToolStripMenuItem5.CheckState = CheckState.Checked
        ToolStripMenuItem6.CheckState = CheckState.Unchecked
        ToolStripMenuItem7.CheckState = CheckState.Unchecked
    End Sub



#End Region


    ''' <summary>
    ''' Show opens Dialog1 without blocking, so the browser stays usable while it is open.
    ''' </summary>
    Private Sub NorriRoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dialog1.Show()
    End Sub

    Private Sub ErrorConsoleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CookieViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmCookieViewer.Show()
    End Sub

    Private Sub SendAnEmailToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ReportUnsafeBrokenWebSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CalculatorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Puts the project page into the address box and hands it to NavigateToAddress.
    ''' </summary>
    Private Sub EvraVelSiteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvraVelSiteToolStripMenuItem1.Click
        ComboBox1.Text = "http://browser-home.example/a-v6-web-browser.html"
        ' Processing pending messages lets the box show the new text before NavigateToAddress
        ' runs.
        Application.DoEvents()
        NavigateToAddress()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem2.Click
        ' Process.Start with a URL hands it to the shell, so the page opens in the system's
        ' default handler rather than in a tab here.
        Process.Start("http://browser-home.example/a-v6-web-browser.html")
    End Sub

    ''' <summary>
    ''' Opens the same page setup dialog as PageSetupToolStripMenuItem1_Click, so both menu entries
    ''' behave alike.
    ''' </summary>
    Private Sub PageSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPageSetupDialog()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowSaveAsDialog()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPrintDialog()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPrintPreviewDialog()
    End Sub

    Private Sub PageSetupToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem1.Click
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' Declared without a type, so it holds an Object. TabControl1_MouseClick fills it with the
    ''' selected tab's URL string.
    ''' </summary>
    Public thisurl

    ''' <summary>
    ''' The selected tab must already have a loaded Url, since Url.ToString is called on it.
    ''' Clicking the tab strip sets the window caption to the page title followed by "  -  A-V6 Web
    ''' Browser", then fills thisurl and the address box.
    ''' </summary>
    Private Sub TabControl1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseClick
        Me.Text = DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).DocumentTitle & "  -  A-V6 Web Browser"
        thisurl = DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).Url.ToString
        ComboBox1.Text = DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).Url.ToString
    End Sub

    Private Sub ClToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dialog15.Show()
    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked
    End Sub

    Private Sub StatusStrip1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusStrip1.MouseHover
    End Sub

    Private Sub StatusStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusStrip1.MouseLeave
    End Sub

    Private Sub ToolStripDropDownButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.ButtonClick
        ' The main part of the drop-down button sends the selected tab to the Homepage value from
        ' My.Settings.
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(My.Settings.Homepage)
    End Sub


    Private Sub EditSearchEnginesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dialog2.Show()
    End Sub

    ''' <summary>
    ''' An empty address box is ignored. Any other text goes to NavigateToAddress unchanged.
    ''' </summary>
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ComboBox1.Text = "" Then
            Exit Sub
        Else
            NavigateToAddress()
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this only selects all text in the address box and does not navigate.
    ''' </summary>
    Private Sub BackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox1.SelectAll()
    End Sub

    Private Sub CutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each button below swaps to its "_h" resource image while the pointer is over it and restores
    ''' the plain image on leave. Buttons 1 to 4 and 6 follow this pattern.
    ''' </summary>
    Private Sub Button2_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.MouseEnter
        Button2.BackgroundImage = My.Resources.MB__forw_m_h
    End Sub
    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.MouseLeave
        Button2.BackgroundImage = My.Resources.MB__forw_m
    End Sub


    ''' <summary>
    ''' The search button shares the address box path through NavigateToAddress, without the
    ''' empty-text check used by SearchToolStripMenuItem_Click.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        NavigateToAddress()
    End Sub

    ''' <summary>
    ''' After addnewtab returns, whichever tab is selected is sent to the homepage.
    ''' </summary>
    Private Sub addnewpgToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addnewpgToolStripMenuItem.Click
        addnewtab()
        DirectCast(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(My.Settings.Homepage)
    End Sub

    ''' <summary>
    ''' Removal is left entirely to removetab.
    ''' </summary>
    Private Sub RemoveCurrentPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveCurrentPageToolStripMenuItem.Click
        removetab()
    End Sub

    Private Sub Button1_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.MouseEnter
        Button1.BackgroundImage = My.Resources.MB__back_m_h
    End Sub
    Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.MouseLeave
        Button1.BackgroundImage = My.Resources.MB__back_m
    End Sub


    Private Sub Button3_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.MouseEnter
        Button3.BackgroundImage = My.Resources.MB__loading_m_h
    End Sub
    Private Sub Button3_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.MouseLeave
        Button3.BackgroundImage = My.Resources.MB__loading_m
    End Sub

    Private Sub Button4_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.MouseEnter
        Button4.BackgroundImage = My.Resources.MB__plus_m_h
    End Sub
    Private Sub Button4_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.MouseLeave
        Button4.BackgroundImage = My.Resources.MB__plus_m
    End Sub

    Private Sub Button6_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.MouseEnter
        Button6.BackgroundImage = My.Resources.MB__search_m_h
    End Sub
    Private Sub Button6_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.MouseLeave
        Button6.BackgroundImage = My.Resources.MB__search_m
    End Sub

    Private Sub SuggestedSitesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuggestedSitesToolStripMenuItem.Click
        ' ShowDialog opens Dialog2 modally and blocks until it closes.
        ' EditSearchEnginesToolStripMenuItem_Click opens the same form without blocking.
        Dialog2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clicking this picture box runs search_box2 and does nothing else.
    ''' </summary>
    Private Sub PictureBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        search_box2()
    End Sub

End Class
