<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PageSourceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FullScreenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents SuggestedSitesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents AddRemoveHomepageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveHomePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookmarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents AddBookmarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookmarksToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PageSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ThemesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CookieVieverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PageSetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar2 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropetiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EvraVelSiteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New Timer(Me.components) With {.Enabled = True}
        Me.ImageList1 = New ImageList(Me.components) With {.ColorDepth = ColorDepth.Depth32Bit}
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        ' Menu items; each drop-down lists its items in order below.
        Me.ToolStripButton1 = New ToolStripButton("New Tab")
        Me.ToolStripButton3 = New ToolStripButton("Close Tab")
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New ToolStripSplitButton("Home")
        Me.HomePageToolStripMenuItem = New ToolStripMenuItem("Go to Home Page")
        Me.ToolStripSeparator18 = New ToolStripSeparator()
        Me.SaveHomePageToolStripMenuItem = New ToolStripMenuItem("Save Address as Home Page")
        Me.AddRemoveHomepageToolStripMenuItem = New ToolStripMenuItem("Add/Remove Home Page...")
        Me.ToolStripSplitButton3 = New ToolStripDropDownButton("Zoom")
        Me.ToolStripMenuItem2 = New ToolStripMenuItem("50%")
        Me.ToolStripMenuItem3 = New ToolStripMenuItem("100%") With {.CheckState = CheckState.Checked}
        Me.ToolStripMenuItem5 = New ToolStripMenuItem("150%")
        Me.ToolStripMenuItem4 = New ToolStripMenuItem("200%")
        Me.ToolStripMenuItem7 = New ToolStripMenuItem("300%")
        Me.ToolStripMenuItem6 = New ToolStripMenuItem("400%")
        Me.ToolStripDropDownButton3 = New ToolStripDropDownButton("Menu")
        Me.FileToolStripMenuItem = New ToolStripMenuItem("File")
        Me.NewToolStripMenuItem = New ToolStripMenuItem("New Blank Tab")
        Me.AddNewTabToolStripMenuItem = New ToolStripMenuItem("Add New Tab")
        Me.RemoveTabToolStripMenuItem = New ToolStripMenuItem("Remove Tab")
        Me.RemovePageToolStripMenuItem = New ToolStripMenuItem("Remove Page")
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.NewWindowToolStripMenuItem = New ToolStripMenuItem("New Window")
        Me.RemoveWindowToolStripMenuItem = New ToolStripMenuItem("Close Window")
        Me.ToolStripSeparator11 = New ToolStripSeparator()
        Me.SaveToolStripMenuItem = New ToolStripMenuItem("Save As...")
        Me.PrintToolStripMenuItem = New ToolStripMenuItem("Print...")
        Me.PrintPreviewToolStripMenuItem = New ToolStripMenuItem("Print Preview...")
        Me.PageSetupToolStripMenuItem = New ToolStripMenuItem("Page Setup...")
        Me.PropetiesToolStripMenuItem = New ToolStripMenuItem("Properties")
        Me.PageSourceToolStripMenuItem = New ToolStripMenuItem("Page Source")
        Me.ToolStripSeparator13 = New ToolStripSeparator()
        Me.ExitToolStripMenuItem = New ToolStripMenuItem("Exit")
        Me.EditToolStripMenuItem = New ToolStripMenuItem("Edit")
        Me.CutToolStripMenuItem = New ToolStripMenuItem("Cut")
        Me.CopyToolStripMenuItem = New ToolStripMenuItem("Copy")
        Me.PasteToolStripMenuItem = New ToolStripMenuItem("Paste")
        Me.SelectAllToolStripMenuItem = New ToolStripMenuItem("Select All")
        Me.UndoToolStripMenuItem = New ToolStripMenuItem("Undo")
        Me.RedoToolStripMenuItem = New ToolStripMenuItem("Redo")
        Me.ViewToolStripMenuItem = New ToolStripMenuItem("View")
        Me.StopToolStripMenuItem1 = New ToolStripMenuItem("Stop")
        Me.ReloadToolStripMenuItem = New ToolStripMenuItem("Reload")
        Me.ToolStripSeparator17 = New ToolStripSeparator()
        Me.PageSourceToolStripMenuItem1 = New ToolStripMenuItem("Page Source")
        Me.PageInfoToolStripMenuItem = New ToolStripMenuItem("Page Info")
        Me.FullScreenToolStripMenuItem1 = New ToolStripMenuItem("Full Screen")
        Me.BookmarksToolStripMenuItem1 = New ToolStripMenuItem("Bookmarks")
        Me.BookmarkToolStripMenuItem = New ToolStripMenuItem("Bookmark This Page")
        Me.ToolStripTextBox1 = New ToolStripTextBox()
        Me.AddBookmarkToolStripMenuItem = New ToolStripMenuItem("Add Bookmark")
        Me.ToolStripSeparator20 = New ToolStripSeparator()
        Me.ToolsToolStripMenuItem = New ToolStripMenuItem("Tools")
        Me.SuggestedSitesToolStripMenuItem = New ToolStripMenuItem("Search Engine...")
        Me.CookieVieverToolStripMenuItem = New ToolStripMenuItem("Cookie Viewer")
        Me.ThemesToolStripMenuItem = New ToolStripMenuItem("Themes")
        Me.ToolStripComboBox1 = New ToolStripComboBox()
        Me.ToolStripSplitButton4 = New ToolStripDropDownButton("Help")
        Me.EvraVelSiteToolStripMenuItem1 = New ToolStripMenuItem("Project Site")
        Me.CheckForUpdatesToolStripMenuItem2 = New ToolStripMenuItem("Check for Updates")
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.AboutAlmeriaInternetExplorerToolStripMenuItem = New ToolStripMenuItem("About A-V6 Web Browser")
        Me.addnewpgToolStripMenuItem = New ToolStripMenuItem("New Tab")
        Me.RemoveCurrentPageToolStripMenuItem = New ToolStripMenuItem("Close Tab")
        Me.PrintToolStripMenuItem1 = New ToolStripMenuItem("Print...")
        Me.PrintPreviewToolStripMenuItem1 = New ToolStripMenuItem("Print Preview...")
        Me.PageSetupToolStripMenuItem1 = New ToolStripMenuItem("Page Setup...")
        ' Declared by the form, used by no handler.
        Me.AlmeriaSoftSiteToolStripMenuItem1 = New ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New ToolStripMenuItem()
        Me.ToolStripProgressBar2 = New ToolStripProgressBar()
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New ToolStripItem() {Me.HomePageToolStripMenuItem, Me.ToolStripSeparator18, Me.SaveHomePageToolStripMenuItem, Me.AddRemoveHomepageToolStripMenuItem})
        Me.ToolStripSplitButton3.DropDownItems.AddRange(New ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem5, Me.ToolStripMenuItem4, Me.ToolStripMenuItem7, Me.ToolStripMenuItem6})
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.BookmarksToolStripMenuItem1, Me.ToolsToolStripMenuItem})
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.NewToolStripMenuItem, Me.AddNewTabToolStripMenuItem, Me.RemoveTabToolStripMenuItem, Me.RemovePageToolStripMenuItem, Me.ToolStripSeparator3, Me.NewWindowToolStripMenuItem, Me.RemoveWindowToolStripMenuItem, Me.ToolStripSeparator11, Me.SaveToolStripMenuItem, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PageSetupToolStripMenuItem, Me.PropetiesToolStripMenuItem, Me.PageSourceToolStripMenuItem, Me.ToolStripSeparator13, Me.ExitToolStripMenuItem})
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem})
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.StopToolStripMenuItem1, Me.ReloadToolStripMenuItem, Me.ToolStripSeparator17, Me.PageSourceToolStripMenuItem1, Me.PageInfoToolStripMenuItem, Me.FullScreenToolStripMenuItem1})
        Me.BookmarksToolStripMenuItem1.DropDownItems.AddRange(New ToolStripItem() {Me.BookmarkToolStripMenuItem, Me.ToolStripTextBox1, Me.AddBookmarkToolStripMenuItem, Me.ToolStripSeparator20})
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.SuggestedSitesToolStripMenuItem, Me.CookieVieverToolStripMenuItem, Me.ThemesToolStripMenuItem})
        Me.ThemesToolStripMenuItem.DropDownItems.Add(Me.ToolStripComboBox1)
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"Default", "Violet", "Nature", "Sky", "Silver Light", "Blue Garden"})
        Me.ToolStripSplitButton4.DropDownItems.AddRange(New ToolStripItem() {Me.EvraVelSiteToolStripMenuItem1, Me.CheckForUpdatesToolStripMenuItem2, Me.ToolStripSeparator5, Me.AboutAlmeriaInternetExplorerToolStripMenuItem})
        Me.ToolStrip1 = New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden}
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.ToolStripDropDownButton1, Me.ToolStripSplitButton3, Me.ToolStripDropDownButton3, Me.ToolStripSplitButton4})
        Me.ContextMenuStrip1 = New ContextMenuStrip(Me.components)
        Me.ContextMenuStrip1.Items.AddRange(New ToolStripItem() {Me.addnewpgToolStripMenuItem, Me.RemoveCurrentPageToolStripMenuItem, Me.PrintToolStripMenuItem1, Me.PrintPreviewToolStripMenuItem1, Me.PageSetupToolStripMenuItem1})
        ' Address row: navigation buttons, site icon, address box, Go, and the search box on the right.
        Me.Button1 = New Button() With {.Text = "<", .Location = New Point(4, 3), .Size = New Size(32, 28), .BackgroundImage = My.Resources.MB__back_m}
        Me.Button2 = New Button() With {.Text = ">", .Location = New Point(38, 3), .Size = New Size(32, 28), .BackgroundImage = My.Resources.MB__forw_m}
        Me.Button3 = New Button() With {.Text = "R", .Location = New Point(72, 3), .Size = New Size(32, 28), .BackgroundImage = My.Resources.MB__loading_m}
        Me.Button4 = New Button() With {.Text = "X", .Location = New Point(106, 3), .Size = New Size(32, 28), .BackgroundImage = My.Resources.MB__plus_m}
        Me.PictureBox4 = New PictureBox() With {.Location = New Point(142, 9), .Size = New Size(16, 16), .BackgroundImageLayout = ImageLayout.Stretch, .SizeMode = PictureBoxSizeMode.StretchImage}
        Me.ComboBox1 = New ComboBox() With {.Location = New Point(162, 6), .Size = New Size(430, 23), .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
        Me.ComboBox1.Items.Add("Clear all History")
        Me.Button6 = New Button() With {.Text = "Go", .Location = New Point(596, 3), .Size = New Size(36, 28), .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .BackgroundImage = My.Resources.MB__search_m}
        Me.TextBox1 = New TextBox() With {.Text = "Search...", .Location = New Point(4, 6), .Size = New Size(180, 23)}
        Me.PictureBox1 = New PictureBox() With {.Location = New Point(188, 6), .Size = New Size(22, 22), .BackgroundImage = My.Resources.MB__search_m, .BorderStyle = BorderStyle.FixedSingle}
        Me.PictureBox3 = New PictureBox() With {.Location = New Point(214, 6), .Size = New Size(22, 22), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.SteelBlue, .Visible = False}
        Me.PictureBox2 = New PictureBox() With {.Location = New Point(240, 6), .Size = New Size(22, 22), .BorderStyle = BorderStyle.FixedSingle, .BackColor = Color.Firebrick, .Visible = False}
        Me.Panel4 = New Panel() With {.Dock = DockStyle.Right, .Width = 268, .BackColor = Color.Transparent}
        Me.Panel4.Controls.AddRange(New Control() {Me.TextBox1, Me.PictureBox1, Me.PictureBox3, Me.PictureBox2})
        Me.Panel3 = New Panel() With {.Dock = DockStyle.Fill, .Size = New Size(1000, 37), .BackColor = Color.Transparent}
        Me.Panel3.Controls.AddRange(New Control() {Me.Panel4, Me.Button1, Me.Button2, Me.Button3, Me.Button4, Me.PictureBox4, Me.ComboBox1, Me.Button6})
        Me.Panel2 = New Panel() With {.Dock = DockStyle.Top, .Size = New Size(1000, 62), .BackgroundImage = My.Resources.walp2, .BackgroundImageLayout = ImageLayout.Stretch}
        Me.Panel2.Controls.AddRange(New Control() {Me.Panel3, Me.ToolStrip1})
        Me.TabControl1 = New TabControl() With {.Dock = DockStyle.Fill, .DrawMode = TabDrawMode.OwnerDrawFixed, .SizeMode = TabSizeMode.Fixed, .ImageList = Me.ImageList1, .ContextMenuStrip = Me.ContextMenuStrip1}
        Me.ToolStripStatusLabel1 = New ToolStripStatusLabel() With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        Me.StatusStrip1 = New StatusStrip()
        Me.StatusStrip1.Items.Add(Me.ToolStripStatusLabel1)
        Me.ToolStripStatusLabel2 = New ToolStripStatusLabel("Loading")
        Me.ToolStripProgressBar3 = New ToolStripProgressBar()
        Me.StatusStrip2 = New StatusStrip() With {.Visible = False}
        Me.StatusStrip2.Items.AddRange(New ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripProgressBar3})
        Me.ClientSize = New Size(1000, 650)
        Me.Controls.AddRange(New Control() {Me.TabControl1, Me.StatusStrip2, Me.StatusStrip1, Me.Panel2})
        Me.Text = "A-V6 Web Browser"
    End Sub
End Class
