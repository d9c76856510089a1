' Runs the browser window's search box, edit and page menus, bookmarks, history, custom tab
' drawing, themes and zoom, and nearly every action works on the WebBrowser held as the first
' control of the selected tab. Search options are stored as files in the working directory:
' search_box2 calls initilialize_search and then checks one more file, so Dialog2's radio buttons
' and check box are reloaded from disk before each search. A background worker loads saved history
' into the address box, while bookmarks, homepage and theme choices go through My.Settings. The
' text "Search..." in TextBox1 marks an empty search box, and several handlers set or test it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Address box: its text is the page URL used by the homepage, bookmark and icon handlers, and
    ''' its items hold the browsing history.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each page's first control is cast to WebBrowser by the handlers here, so a tab whose
    ''' Controls(0) is anything else makes those casts throw.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl

    Dim Clear As Double
#Region "Fullscreen"
    ''' <summary>
    ''' Leaves full-screen mode: a sizable border, no topmost window and a normal window state, then
    ''' the menu check is cleared and both overlay picture boxes are hidden.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        TopMost = False
        WindowState = FormWindowState.Normal
        FullScreenToolStripMenuItem1.Checked = False
        PictureBox2.Hide()
        PictureBox3.Hide()
    End Sub
#End Region

#Region "Search Options"
    ''' <summary>
    ''' Makes each RadioButtonN match whether its numbered file exists in
    ''' Environment.CurrentDirectory, which is the process working directory and not always the
    ''' program folder. Each check is in its own Try, so a failure on one file leaves the other
    ''' buttons as they were.
    ''' </summary>
    Private Sub initilialize_search()
        ' The trailing backslash lets each file name be joined on directly, for example a working
        ' directory of C:\app gives C:\app\ followed by the name.
        Dim path2 As String = Environment.CurrentDirectory + "\"
        Try
            If My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng1die.dll") Then
                ' The positive and negative checks work as a pair, so the button ends up set
                ' whichever way the file test goes.
                Dialog2.RadioButton1.Checked = True
            End If
        Catch ex As Exception

        End Try

        Try
            If Not My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng1die.dll") Then
                Dialog2.RadioButton1.Checked = False
            End If
        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng2die.dll") Then
                Dialog2.RadioButton2.Checked = True
            End If
        Catch ex As Exception

        End Try

        Try
            If Not My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng2die.dll") Then
                Dialog2.RadioButton2.Checked = False
            End If
        Catch ex As Exception

        End Try


        Try
            If My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng3die.dll") Then
                Dialog2.RadioButton3.Checked = True
            End If
        Catch ex As Exception

        End Try


        Try
            If Not My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng3die.dll") Then
                Dialog2.RadioButton3.Checked = False
            End If
        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng4die.dll") Then
                Dialog2.RadioButton4.Checked = True
            End If
        Catch ex As Exception

        End Try

        Try
            If Not My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng4die.dll") Then
                Dialog2.RadioButton4.Checked = False
            End If
        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng5die.dll") Then
                Dialog2.RadioButton5.Checked = True
            End If
        Catch ex As Exception

        End Try

        Try
            If Not My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng5die.dll") Then
                Dialog2.RadioButton5.Checked = False
            End If
        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng6die.dll") Then
                Dialog2.RadioButton6.Checked = True
            End If
        Catch ex As Exception

        End Try

        Try
            If Not My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng6die.dll") Then
                Dialog2.RadioButton6.Checked = False
            End If
        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng7die.dll") Then
                Dialog2.RadioButton7.Checked = True
            End If
        Catch ex As Exception

        End Try

        Try
            If Not My.Computer.FileSystem.FileExists(path2 & "0rbb0sreng7die.dll") Then
                Dialog2.RadioButton7.Checked = False
            End If
        Catch ex As Exception

        End Try

    End Sub


#End Region

#Region "Edit Menu"
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is wired up somewhere else.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        search_box2()
    End Sub

    ''' <summary>
    ''' Runs a search for TextBox1's text in the current tab, using the provider selected in
    ''' Dialog2. If Dialog2's check box is unchecked, it shows Dialog2 and does not navigate.
    ''' </summary>
    Private Sub search_box2()
        Dim path As String = Environment.CurrentDirectory + "\"
        ' Radio buttons are reloaded from their files first, so the branch below sees the choice
        ' on disk and not stale form state.
        initilialize_search()

        ' The placeholder means nothing was typed, so there is nothing to search. An empty string
        ' is not caught here and is still sent as a query.
        If TextBox1.Text = "Search..." Then
            Exit Sub
        End If

        Try
            ' CheckBox1 follows its own file in the same way as the radio buttons, and it decides
            ' between searching and opening the options dialog.
            If My.Computer.FileSystem.FileExists(path & "0chk0dump1die.dll") Then
                Dialog2.CheckBox1.Checked = True
            End If
        Catch ex As Exception
        End Try

        Try
            If Not My.Computer.FileSystem.FileExists(path & "0chk0dump1die.dll") Then
                Dialog2.CheckBox1.Checked = False
            End If
        Catch ex As Exception
        End Try

        If Dialog2.CheckBox1.CheckState = CheckState.Checked Then
            ' The branches are tested in the order 1, 2, 3, 5, 4, 6, 7, and the first checked
            ' button wins. EscapeDataString percent-encodes the query, so "a b&c" is sent as
            ' a%20b%26c and cannot break the URL. After each navigation the box goes back to the
            ' placeholder.
            If Dialog2.RadioButton1.Checked Then
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.google.co.in/search?hl=en&q=" & Uri.EscapeDataString(TextBox1.Text) & "&btnG=Google+Search&meta=")
                TextBox1.Text = "Search..."
            ElseIf Dialog2.RadioButton2.Checked Then
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://search.yahoo.com/search?p=" & Uri.EscapeDataString(TextBox1.Text) & "&fr=yfp-t-501&toggle=1&cop=mss&ei=UTF-8&fp_ip=IN&vc=")
                TextBox1.Text = "Search..."
            ElseIf Dialog2.RadioButton3.Checked Then
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.bing.com/search?q=" & Uri.EscapeDataString(TextBox1.Text))
                TextBox1.Text = "Search..."
            ElseIf Dialog2.RadioButton5.Checked Then
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.ask.com/web?q=" & Uri.EscapeDataString(TextBox1.Text))
                TextBox1.Text = "Search..."
            ElseIf Dialog2.RadioButton4.Checked Then
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.youtube.com/results?search_query=" & Uri.EscapeDataString(TextBox1.Text))
                TextBox1.Text = "Search..."
            ElseIf Dialog2.RadioButton6.Checked Then
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://en.wikipedia.org/wiki/" & Uri.EscapeDataString(TextBox1.Text))
                TextBox1.Text = "Search..."
            ElseIf Dialog2.RadioButton7.Checked Then
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://download.cnet.com/1770-20_4-0.html?query=" & Uri.EscapeDataString(TextBox1.Text))
                TextBox1.Text = "Search..."
            Else
                CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.google.co.in/search?hl=en&q=" & Uri.EscapeDataString(TextBox1.Text) & "&btnG=Google+Search&meta=")
                TextBox1.Text = "Search..."
            End If
        ElseIf Dialog2.CheckBox1.CheckState = CheckState.Unchecked Then
            ' The dialog opens modelessly, so this search is dropped and the user has to search
            ' again once the option is set.
            Dialog2.Show()
        End If
    End Sub

    Private Sub HomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomePageToolStripMenuItem.Click
        ' Navigates to the stored homepage setting, which SaveHomePageToolStripMenuItem_Click
        ' writes.
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate(My.Settings.Homepage)
    End Sub
    Private Sub AddRemoveHomepageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRemoveHomepageToolStripMenuItem.Click
        Dialog10.Show()
    End Sub
#End Region

#Region "Edit"
    ''' <summary>
    ''' The edit commands go through the page document's ExecCommand, so they act on the selection
    ''' or focus inside the current tab's page and not on the form's own text boxes.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Document.ExecCommand("Cut", False, vbNull)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Document.ExecCommand("Copy", False, vbNull)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Document.ExecCommand("Paste", False, vbNull)
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Document.ExecCommand("SelectAll", True, vbNull)
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Document.ExecCommand("Undo", False, vbNull)
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Document.ExecCommand("Redo", False, vbNull)
    End Sub
#End Region

#Region "Page Menu"
    Private Sub PrintToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem1.Click
        ' The print and preview dialogs come from the WebBrowser control and print the current
        ' tab's page.
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPrintDialog()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ShowPrintPreviewDialog()
    End Sub
#End Region

#Region "File"
    Private Sub NewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewWindowToolStripMenuItem.Click

        Try
            ' A relative file name, so finding the program depends on the working directory. Any
            ' failure to start it shows a message box and the current window stays open.
            System.Diagnostics.Process.Start("A-V6.exe")
        Catch ex As Exception
            MsgBox("Eroare**")
        End Try
    End Sub

    Private Sub RemoveWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveWindowToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SaveHomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveHomePageToolStripMenuItem.Click
        ' Stores the address box text as typed, with no check, so any string becomes the homepage.
        My.Settings.Homepage = ComboBox1.Text
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' The next line acts on SelectedTab, so it relies on addnewtab leaving the new tab
        ' selected. Script error dialogs are then turned off for that tab only.
        addnewtab()
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
    End Sub

    Private Sub RemovePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovePageToolStripMenuItem.Click
        removetab()
    End Sub

    Private Sub BookmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookmarkToolStripMenuItem.Click
        ' Copies the current address into the bookmark text box, where it can be edited before
        ' AddBookmark uses it.
        ToolStripTextBox1.Text = ComboBox1.Text
    End Sub

    Private Sub AddBookmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBookmarkToolStripMenuItem.Click
        ' The text is appended to the saved collection and to the menu with no duplicate or empty
        ' check, so adding the same text twice gives two entries. Save writes the settings right
        ' away.
        My.Settings.Bookmarks.Add(ToolStripTextBox1.Text)
        BookmarksToolStripMenuItem1.DropDownItems.Add(ToolStripTextBox1.Text)
        My.Settings.Save()
        MessageBox.Show("The bookmark has been successfully added to this site.", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


#End Region

    ''' <summary>
    ''' Owner-draws each tab header: a background image across the tab rectangle, with the page
    ''' title centred on top. Left and right tabs are rotated so their text runs along the side.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = TabControl1.GetTabRect(e.Index)
        Dim textBrush As New SolidBrush(Color.Black)
        Dim RotatePoint As PointF
        Dim RotateAngle As Single = 90.0F
        Dim TextRect As RectangleF

        ' A nonzero Selected flag marks the active tab, which is enlarged by 2 px on every side:
        ' for example, 100x24 at (0,0) becomes 104x28 at (-2,-2).
        If (e.State And DrawItemState.Selected) <> Nothing Then
            textBrush.Color = Color.Black
            r.Inflate(2, 2)
        End If

        ' Side tabs are drawn about their centre: 90 degrees for right alignment and 270 for left,
        ' so the text reads away from the control in both cases.
        If TabControl1.Alignment = TabAlignment.Left Or TabControl1.Alignment = TabAlignment.Right Then
            If TabControl1.Alignment = TabAlignment.Left Then
                RotateAngle = 270
            End If

            RotatePoint = New PointF(r.Left + (r.Width \ 2), r.Top + (r.Height \ 2))

            g.TranslateTransform(RotatePoint.X, RotatePoint.Y)
            g.RotateTransform(RotateAngle)
            ' After the transform the origin is the tab centre, so the rectangle is centred on it
            ' with width and height swapped. A 24x100 side tab becomes 100x24 at (-50,-12).
            r = New Rectangle(-r.Height \ 2, -r.Width \ 2, r.Height, r.Width)
        End If

        Dim rf As Rectangle = TabControl1.GetTabRect(e.Index)
        ' Side tabs draw in the rotated frame, so their text starts from r there.
        If TabControl1.Alignment = TabAlignment.Left Or TabControl1.Alignment = TabAlignment.Right Then rf = r
        ' Insets the text 3 px from the left and top, and shrinks it by 12 px in width and 6 px in
        ' height. Example: 100x24 at (0,0) becomes 88x18 at (3,3).
        TextRect = New RectangleF(rf.Left + 3, rf.Y + 3, rf.Width - 12, rf.Height - 6)

        Dim strF As New StringFormat
        ' The background is drawn into r, which is the rotated rectangle for side tabs, so the
        ' image follows the same orientation as the text.
        g.DrawImage(My.Resources.tabpgtxt, r)
        Dim nf As New Font(Me.Font, FontStyle.Regular)

        strF.Alignment = StringAlignment.Center
        strF.LineAlignment = StringAlignment.Center
        g.DrawString(TabControl1.TabPages(e.Index).Text, nf, textBrush, TextRect, strF)
        ' Resetting is needed because the same Graphics draws the next tab, which would otherwise
        ' inherit this rotation.
        g.ResetTransform()

        ' The brush, font and format are created on each draw, so they are disposed here to avoid
        ' holding a GDI handle per tab repaint.
        textBrush.Dispose()
        nf.Dispose()
        strF.Dispose()
    End Sub

    ''' <summary>
    ''' On a press in the tab strip, this fetches the site icon for the address box URL and shows it
    ''' in PictureBox4. A URL that cannot be parsed, a failed request or data that is not an image
    ''' goes to the Catch, which clears the picture.
    ''' </summary>
    Private Sub TabControl1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseDown
        Try
            Dim uri As New Uri(ComboBox1.Text)
            ' Only DNS host names are fetched: IP literals and other host types leave the current
            ' icon as it is.
            If uri.HostNameType = UriHostNameType.Dns Then
                Dim img As System.Drawing.Image
                Dim fullurl As String = "http://" & uri.Host & "/favicon.ico"
                Dim wreq As System.Net.WebRequest = System.Net.WebRequest.Create(fullurl)
                ' The request runs on the UI thread, so the form waits until the response arrives
                ' or the request fails.
                Using wresp As System.Net.HttpWebResponse = wreq.GetResponse()
                    Dim respstream As System.IO.Stream = wresp.GetResponseStream()
                    ' The image is decoded inside the Using block, while the response stream is
                    ' still open.
                    img = Bitmap.FromStream(respstream)
                End Using
                PictureBox4.Image = img
                TabControl1.SelectedTab.ImageIndex = TabControl1.SelectedIndex
            Else
            End If
        Catch ex As Exception
            PictureBox4.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' This handler and the next have no Handles clause. Each opens a new tab and navigates that
    ''' tab, because addnewtab is expected to leave the new tab selected.
    ''' </summary>
    Private Sub EvravelSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        addnewtab()
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://browser-home.example/a-v6-web-browser.html")
    End Sub

    Private Sub HelpToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        addnewtab()
        CType(TabControl1.SelectedTab.Controls(0), WebBrowser).Navigate("http://browser-home.example/a-v6-web-browser.html")
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Runs on the worker thread, so each history entry is passed to the UI thread through Invoke
    ''' before it is added to the address box.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim strp As String
        Dim istrenum As System.Collections.Specialized.StringEnumerator = My.Settings.History.GetEnumerator
        While istrenum.MoveNext
            strp = istrenum.Current
            ' Invoke waits until the delegate has run, so the captured strp still holds the
            ' current entry when it is added.
            ComboBox1.Invoke(Sub() ComboBox1.Items.Add(strp))
        End While
    End Sub

    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        ' Clicking the address box puts the search box back to its placeholder, so a half-typed
        ' search is dropped.
        TextBox1.Text = "Search..."
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the address box loads the page, and Enter in TextBox1 runs a search.
            NavigateToAddress()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Choosing the "Clear all History" item empties both the stored history and the dropdown,
        ' including that item. The settings are not saved here.
        If ComboBox1.Text = "Clear all History" Then
            My.Settings.History.Clear()
        End If

        If ComboBox1.Text = "Clear all History" Then
            ComboBox1.Items.Clear()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            search_box2()
        End If
    End Sub

    Private Sub TextBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseClick
        ' The placeholder is removed only while it is still shown, so text the user typed is never
        ' wiped by a click.
        If TextBox1.Focused And TextBox1.Text = "Search..." Then
            TextBox1.Text = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Each theme name sets a background image, marks its own ThemeN setting "selected", gives the
    ''' other Theme settings fixed strings, and then saves. Names that match no branch change
    ''' nothing.
    ''' </summary>
    Private Sub ToolStripComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.TextChanged
        If ToolStripComboBox1.Text = "Default" Then
            Panel2.BackgroundImage = My.Resources.walp2
            My.Settings.Theme1 = "selected"
            My.Settings.Theme2 = "theme2"
            My.Settings.Theme3 = "theme3"
            My.Settings.Theme4 = "theme4"
            My.Settings.Theme5 = "theme5"
            My.Settings.Theme6 = "theme6"
            My.Settings.Save()
        ElseIf ToolStripComboBox1.Text = "Violet" Then
            Panel2.BackgroundImage = My.Resources.walp1
            My.Settings.Theme2 = "selected"
            My.Settings.Theme1 = "theme1"
            My.Settings.Theme3 = "theme3"
            My.Settings.Theme4 = "theme4"
            My.Settings.Theme5 = "theme5"
            My.Settings.Theme6 = "theme6"
            My.Settings.Save()
        ElseIf ToolStripComboBox1.Text = "Nature" Then
            Panel2.BackgroundImage = My.Resources.walp5
            My.Settings.Theme3 = "selected"
            My.Settings.Theme1 = "theme1"
            My.Settings.Theme2 = "theme2"
            My.Settings.Theme4 = "theme4"
            My.Settings.Theme5 = "theme5"
            My.Settings.Theme6 = "theme6"
            My.Settings.Save()
        ElseIf ToolStripComboBox1.Text = "Blue Garden" Then
            Panel2.BackgroundImage = My.Resources.walp8
            My.Settings.Theme6 = "selected"
            My.Settings.Theme1 = "theme1"
            My.Settings.Theme2 = "theme2"
            My.Settings.Theme3 = "theme3"
            My.Settings.Theme4 = "theme5"
            My.Settings.Theme5 = "theme6"
            My.Settings.Save()
        ElseIf ToolStripComboBox1.Text = "Silver Light" Then
            Panel2.BackgroundImage = My.Resources.walp7
            My.Settings.Theme5 = "selected"
            My.Settings.Theme1 = "theme2"
            My.Settings.Theme2 = "theme3"
            My.Settings.Theme3 = "theme4"
            My.Settings.Theme4 = "theme5"
            My.Settings.Theme6 = "theme6"
            My.Settings.Save()
        ElseIf ToolStripComboBox1.Text = "Sky" Then
            Panel2.BackgroundImage = My.Resources.walp6
            My.Settings.Theme4 = "selected"
            My.Settings.Theme1 = "theme2"
            My.Settings.Theme2 = "theme3"
            My.Settings.Theme3 = "theme4"
            My.Settings.Theme5 = "theme5"
            My.Settings.Theme6 = "theme6"
            My.Settings.Save()
        End If
        ' Clearing the box sets it to "Default". That change raises this event again, and the
        ' Default branch then applies walp2 and saves.
        If ToolStripComboBox1.Text = "" Then ToolStripComboBox1.Text = "Default" : Exit Sub
    End Sub

#Region "Option"

#Region "Tools"

    Private Sub CookieVieverToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CookieVieverToolStripMenuItem.Click
        ' The cookie viewer opens modally and blocks this window until it closes, while the About
        ' box below opens modelessly.
        frmCookieViewer.ShowDialog()
    End Sub
    Private Sub CalculatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SendAnEmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Not Available yet")
    End Sub
#End Region

#Region "Help"
    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dial_about.Show()
    End Sub
    Private Sub DmallAnimationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#End Region


    ''' <summary>
    ''' Sets page zoom to 50% through late-bound ExecWB on the browser's ActiveX instance, with
    ''' errors ignored. The zoom items act as a single-choice group: each one checks itself and
    ''' clears the others, even if the zoom call failed.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Dim o As Object
            o = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ActiveXInstance
            o.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 50, System.IntPtr.Zero)
        Catch ex As Exception
        End Try
        ToolStripMenuItem2.CheckState = CheckState.Checked
        ToolStripMenuItem3.CheckState = CheckState.Unchecked
        ToolStripMenuItem4.CheckState = CheckState.Unchecked
        ToolStripMenuItem5.CheckState = CheckState.Unchecked
        ToolStripMenuItem6.CheckState = CheckState.Unchecked
        ToolStripMenuItem7.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Same as the handler above, but at 100%, with item 3 as the checked entry.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            Dim o As Object
            o = CType(TabControl1.SelectedTab.Controls(0), WebBrowser).ActiveXInstance
            o.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_PROMPTUSER, 100, System.IntPtr.Zero)
        Catch ex As Exception
        End Try
        ToolStripMenuItem2.CheckState = CheckState.Unchecked
        ToolStripMenuItem3.CheckState = CheckState.Checked
        ToolStripMenuItem4.CheckState = CheckState.Unchecked
        ToolStripMenuItem5.CheckState = CheckState.Unchecked
        ToolStripMenuItem6.CheckState = CheckState.Unchecked
        ToolStripMenuItem7.CheckState = CheckState.Unchecked
    End Sub
End Class
