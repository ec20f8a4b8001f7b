<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowser))
        Me.wbBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintWebpage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFontSmaller = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFontLarger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViews = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCloseCurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssHistory = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPages = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPageFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPagePrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPageNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPageLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintWebpage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbInspectStock = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFontSmaller = New System.Windows.Forms.ToolStripButton()
        Me.tsbFontLarger = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbViewLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCloseCurrent = New System.Windows.Forms.ToolStripButton()
        Me.tsbCloseAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPageFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPagePrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbPageNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbPageLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tslDisplayIndexInfo = New System.Windows.Forms.ToolStripLabel()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'wbBrowser1
        '
        Me.wbBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbBrowser1.Location = New System.Drawing.Point(0, 55)
        Me.wbBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbBrowser1.Name = "wbBrowser1"
        Me.wbBrowser1.Size = New System.Drawing.Size(1084, 687)
        Me.wbBrowser1.TabIndex = 10
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuViews, Me.mnuPages, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1084, 24)
        Me.mnuMain.TabIndex = 14
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPrintScreen, Me.tsmPrintWebpage, Me.ToolStripSeparator8, Me.tsmInspectStock, Me.ToolStripSeparator6, Me.tsmFontSmaller, Me.tsmFontLarger, Me.ToolStripMenuItem1, Me.tsmExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(211, 22)
        Me.tsmPrintScreen.Text = "&Print screen..."
        '
        'tsmPrintWebpage
        '
        Me.tsmPrintWebpage.Name = "tsmPrintWebpage"
        Me.tsmPrintWebpage.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmPrintWebpage.Size = New System.Drawing.Size(211, 22)
        Me.tsmPrintWebpage.Text = "Print webpage..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(208, 6)
        '
        'tsmInspectStock
        '
        Me.tsmInspectStock.Name = "tsmInspectStock"
        Me.tsmInspectStock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.tsmInspectStock.Size = New System.Drawing.Size(211, 22)
        Me.tsmInspectStock.Text = "Inspect stoc&k item"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(208, 6)
        '
        'tsmFontSmaller
        '
        Me.tsmFontSmaller.Name = "tsmFontSmaller"
        Me.tsmFontSmaller.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmFontSmaller.Size = New System.Drawing.Size(211, 22)
        Me.tsmFontSmaller.Text = "Font smaller"
        '
        'tsmFontLarger
        '
        Me.tsmFontLarger.CheckOnClick = True
        Me.tsmFontLarger.Name = "tsmFontLarger"
        Me.tsmFontLarger.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmFontLarger.Size = New System.Drawing.Size(211, 22)
        Me.tsmFontLarger.Text = "Font larger"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(208, 6)
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmExit.Size = New System.Drawing.Size(211, 22)
        Me.tsmExit.Text = "Exit"
        '
        'mnuViews
        '
        Me.mnuViews.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmViewFirst, Me.tsmViewPrevious, Me.tsmViewNext, Me.tsmViewLast, Me.ToolStripSeparator11, Me.tsmCloseCurrent, Me.tsmCloseAll, Me.tssHistory})
        Me.mnuViews.Name = "mnuViews"
        Me.mnuViews.Size = New System.Drawing.Size(49, 20)
        Me.mnuViews.Text = "&Views"
        '
        'tsmViewFirst
        '
        Me.tsmViewFirst.Name = "tsmViewFirst"
        Me.tsmViewFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmViewFirst.Size = New System.Drawing.Size(164, 22)
        Me.tsmViewFirst.Text = "&First"
        '
        'tsmViewPrevious
        '
        Me.tsmViewPrevious.Name = "tsmViewPrevious"
        Me.tsmViewPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmViewPrevious.Size = New System.Drawing.Size(164, 22)
        Me.tsmViewPrevious.Text = "P&revious"
        '
        'tsmViewNext
        '
        Me.tsmViewNext.Name = "tsmViewNext"
        Me.tsmViewNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmViewNext.Size = New System.Drawing.Size(164, 22)
        Me.tsmViewNext.Text = "&Next"
        '
        'tsmViewLast
        '
        Me.tsmViewLast.Name = "tsmViewLast"
        Me.tsmViewLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmViewLast.Size = New System.Drawing.Size(164, 22)
        Me.tsmViewLast.Text = "&Last"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(161, 6)
        '
        'tsmCloseCurrent
        '
        Me.tsmCloseCurrent.Name = "tsmCloseCurrent"
        Me.tsmCloseCurrent.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmCloseCurrent.Size = New System.Drawing.Size(164, 22)
        Me.tsmCloseCurrent.Text = "&Close current"
        '
        'tsmCloseAll
        '
        Me.tsmCloseAll.Name = "tsmCloseAll"
        Me.tsmCloseAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmCloseAll.Size = New System.Drawing.Size(164, 22)
        Me.tsmCloseAll.Text = "Close &all"
        '
        'tssHistory
        '
        Me.tssHistory.Name = "tssHistory"
        Me.tssHistory.Size = New System.Drawing.Size(161, 6)
        Me.tssHistory.Visible = False
        '
        'mnuPages
        '
        Me.mnuPages.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPageFirst, Me.tsmPagePrevious, Me.tsmPageNext, Me.tsmPageLast, Me.ToolStripSeparator1, Me.tsmGridOutput})
        Me.mnuPages.Name = "mnuPages"
        Me.mnuPages.Size = New System.Drawing.Size(50, 20)
        Me.mnuPages.Text = "Pa&ges"
        '
        'tsmPageFirst
        '
        Me.tsmPageFirst.Name = "tsmPageFirst"
        Me.tsmPageFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.tsmPageFirst.Size = New System.Drawing.Size(192, 22)
        Me.tsmPageFirst.Text = "&First"
        '
        'tsmPagePrevious
        '
        Me.tsmPagePrevious.Name = "tsmPagePrevious"
        Me.tsmPagePrevious.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.tsmPagePrevious.Size = New System.Drawing.Size(192, 22)
        Me.tsmPagePrevious.Text = "P&revious"
        '
        'tsmPageNext
        '
        Me.tsmPageNext.Name = "tsmPageNext"
        Me.tsmPageNext.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.tsmPageNext.Size = New System.Drawing.Size(192, 22)
        Me.tsmPageNext.Text = "&Next"
        '
        'tsmPageLast
        '
        Me.tsmPageLast.Name = "tsmPageLast"
        Me.tsmPageLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmPageLast.Size = New System.Drawing.Size(192, 22)
        Me.tsmPageLast.Text = "Last"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(192, 22)
        Me.tsmGridOutput.Text = "Grid output"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelp.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.Transparent
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrintScreen, Me.tsbPrintWebpage, Me.ToolStripSeparator9, Me.tsbInspectStock, Me.ToolStripSeparator7, Me.tsbFontSmaller, Me.tsbFontLarger, Me.ToolStripSeparator5, Me.tsbViewFirst, Me.tsbViewPrevious, Me.tsbViewNext, Me.tsbViewLast, Me.ToolStripSeparator2, Me.tsbCloseCurrent, Me.tsbCloseAll, Me.ToolStripSeparator3, Me.tsbPageFirst, Me.tsbPagePrevious, Me.tsbPageNext, Me.tsbPageLast, Me.ToolStripSeparator4, Me.tsbGridOutput, Me.tslDisplayIndexInfo})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1084, 31)
        Me.tsMain.TabIndex = 15
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(23, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton1"
        '
        'tsbPrintWebpage
        '
        Me.tsbPrintWebpage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintWebpage.Image = CType(resources.GetObject("tsbPrintWebpage.Image"), System.Drawing.Image)
        Me.tsbPrintWebpage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintWebpage.Name = "tsbPrintWebpage"
        Me.tsbPrintWebpage.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintWebpage.Text = "ToolStripButton1"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 31)
        '
        'tsbInspectStock
        '
        Me.tsbInspectStock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInspectStock.Image = CType(resources.GetObject("tsbInspectStock.Image"), System.Drawing.Image)
        Me.tsbInspectStock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInspectStock.Name = "tsbInspectStock"
        Me.tsbInspectStock.Size = New System.Drawing.Size(28, 28)
        Me.tsbInspectStock.Text = "ToolStripButton1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
        '
        'tsbFontSmaller
        '
        Me.tsbFontSmaller.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFontSmaller.Image = CType(resources.GetObject("tsbFontSmaller.Image"), System.Drawing.Image)
        Me.tsbFontSmaller.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFontSmaller.Name = "tsbFontSmaller"
        Me.tsbFontSmaller.Size = New System.Drawing.Size(28, 28)
        Me.tsbFontSmaller.Text = "ToolStripButton1"
        '
        'tsbFontLarger
        '
        Me.tsbFontLarger.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFontLarger.Image = CType(resources.GetObject("tsbFontLarger.Image"), System.Drawing.Image)
        Me.tsbFontLarger.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFontLarger.Name = "tsbFontLarger"
        Me.tsbFontLarger.Size = New System.Drawing.Size(28, 28)
        Me.tsbFontLarger.Text = "ToolStripButton1"
        Me.tsbFontLarger.ToolTipText = "Add From..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbViewFirst
        '
        Me.tsbViewFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewFirst.Image = CType(resources.GetObject("tsbViewFirst.Image"), System.Drawing.Image)
        Me.tsbViewFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewFirst.Name = "tsbViewFirst"
        Me.tsbViewFirst.Size = New System.Drawing.Size(28, 28)
        Me.tsbViewFirst.Text = "ToolStripButton1"
        '
        'tsbViewPrevious
        '
        Me.tsbViewPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewPrevious.Image = CType(resources.GetObject("tsbViewPrevious.Image"), System.Drawing.Image)
        Me.tsbViewPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewPrevious.Name = "tsbViewPrevious"
        Me.tsbViewPrevious.Size = New System.Drawing.Size(28, 28)
        Me.tsbViewPrevious.Text = "ToolStripButton1"
        '
        'tsbViewNext
        '
        Me.tsbViewNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewNext.Image = CType(resources.GetObject("tsbViewNext.Image"), System.Drawing.Image)
        Me.tsbViewNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewNext.Name = "tsbViewNext"
        Me.tsbViewNext.Size = New System.Drawing.Size(28, 28)
        Me.tsbViewNext.Text = "ToolStripButton1"
        '
        'tsbViewLast
        '
        Me.tsbViewLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbViewLast.Image = CType(resources.GetObject("tsbViewLast.Image"), System.Drawing.Image)
        Me.tsbViewLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbViewLast.Name = "tsbViewLast"
        Me.tsbViewLast.Size = New System.Drawing.Size(28, 28)
        Me.tsbViewLast.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbCloseCurrent
        '
        Me.tsbCloseCurrent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCloseCurrent.Image = CType(resources.GetObject("tsbCloseCurrent.Image"), System.Drawing.Image)
        Me.tsbCloseCurrent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCloseCurrent.Name = "tsbCloseCurrent"
        Me.tsbCloseCurrent.Size = New System.Drawing.Size(28, 28)
        Me.tsbCloseCurrent.Text = "Reset Transaction selection [Ctrl+Shift+F1]"
        Me.tsbCloseCurrent.ToolTipText = "Print Screen [F11]"
        '
        'tsbCloseAll
        '
        Me.tsbCloseAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCloseAll.Image = CType(resources.GetObject("tsbCloseAll.Image"), System.Drawing.Image)
        Me.tsbCloseAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCloseAll.Name = "tsbCloseAll"
        Me.tsbCloseAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbCloseAll.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPageFirst
        '
        Me.tsbPageFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPageFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPageFirst.Name = "tsbPageFirst"
        Me.tsbPageFirst.Size = New System.Drawing.Size(23, 28)
        Me.tsbPageFirst.ToolTipText = "First Record"
        '
        'tsbPagePrevious
        '
        Me.tsbPagePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPagePrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPagePrevious.Name = "tsbPagePrevious"
        Me.tsbPagePrevious.Size = New System.Drawing.Size(23, 28)
        '
        'tsbPageNext
        '
        Me.tsbPageNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPageNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPageNext.Name = "tsbPageNext"
        Me.tsbPageNext.Size = New System.Drawing.Size(23, 28)
        Me.tsbPageNext.Text = "ToolStripButton3"
        '
        'tsbPageLast
        '
        Me.tsbPageLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPageLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPageLast.Name = "tsbPageLast"
        Me.tsbPageLast.Size = New System.Drawing.Size(23, 28)
        Me.tsbPageLast.Text = "ToolStripButton4"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "GridOutput"
        '
        'tslDisplayIndexInfo
        '
        Me.tslDisplayIndexInfo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tslDisplayIndexInfo.Name = "tslDisplayIndexInfo"
        Me.tslDisplayIndexInfo.Size = New System.Drawing.Size(12, 28)
        Me.tslDisplayIndexInfo.Text = "-"
        '
        'frmBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 742)
        Me.Controls.Add(Me.wbBrowser1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmBrowser"
        Me.Text = "Stock Tracking"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents wbBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFontSmaller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFontLarger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViews As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmViewLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCloseCurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPageFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPagePrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPageNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPageLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFontSmaller As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFontLarger As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbViewFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbViewPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbViewNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbViewLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCloseCurrent As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCloseAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPageFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPagePrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPageNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPageLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmPrintWebpage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintWebpage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssHistory As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbInspectStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmInspectStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslDisplayIndexInfo As System.Windows.Forms.ToolStripLabel
End Class
