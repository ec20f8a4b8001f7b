<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStockTracking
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStockTracking))
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbView = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearSelection = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearTransactionParms = New System.Windows.Forms.ToolStripButton()
        Me.tsbResetTrackingPanels = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExpandCollapse = New System.Windows.Forms.ToolStripButton()
        Me.tspStop = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbStopSearching = New System.Windows.Forms.ToolStripButton()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearTransactionParms = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmResetTrackingPanels = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExpandCollapse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmStopSearching = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSearchStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlContainer = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.tsMain.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.Transparent
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbView, Me.ToolStripSeparator4, Me.tsbDelete, Me.tsbClearSelection, Me.tsbClearTransactionParms, Me.tsbResetTrackingPanels, Me.ToolStripSeparator1, Me.tsbPrintScreen, Me.ToolStripSeparator3, Me.tsbExpandCollapse, Me.tspStop, Me.tsbStopSearching})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(894, 31)
        Me.tsMain.TabIndex = 13
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbView
        '
        Me.tsbView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbView.Name = "tsbView"
        Me.tsbView.Size = New System.Drawing.Size(23, 28)
        Me.tsbView.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelete.Text = "ToolStripButton1"
        '
        'tsbClearSelection
        '
        Me.tsbClearSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearSelection.Image = CType(resources.GetObject("tsbClearSelection.Image"), System.Drawing.Image)
        Me.tsbClearSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearSelection.Name = "tsbClearSelection"
        Me.tsbClearSelection.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearSelection.Text = "ToolStripButton1"
        '
        'tsbClearTransactionParms
        '
        Me.tsbClearTransactionParms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearTransactionParms.Image = CType(resources.GetObject("tsbClearTransactionParms.Image"), System.Drawing.Image)
        Me.tsbClearTransactionParms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearTransactionParms.Name = "tsbClearTransactionParms"
        Me.tsbClearTransactionParms.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearTransactionParms.Text = "ToolStripButton1"
        '
        'tsbResetTrackingPanels
        '
        Me.tsbResetTrackingPanels.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbResetTrackingPanels.Image = CType(resources.GetObject("tsbResetTrackingPanels.Image"), System.Drawing.Image)
        Me.tsbResetTrackingPanels.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbResetTrackingPanels.Name = "tsbResetTrackingPanels"
        Me.tsbResetTrackingPanels.Size = New System.Drawing.Size(28, 28)
        Me.tsbResetTrackingPanels.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator3.Visible = False
        '
        'tsbExpandCollapse
        '
        Me.tsbExpandCollapse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExpandCollapse.Image = CType(resources.GetObject("tsbExpandCollapse.Image"), System.Drawing.Image)
        Me.tsbExpandCollapse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExpandCollapse.Name = "tsbExpandCollapse"
        Me.tsbExpandCollapse.Size = New System.Drawing.Size(28, 28)
        Me.tsbExpandCollapse.Text = "ToolStripButton1"
        Me.tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"
        Me.tsbExpandCollapse.Visible = False
        '
        'tspStop
        '
        Me.tspStop.Name = "tspStop"
        Me.tspStop.Size = New System.Drawing.Size(6, 31)
        Me.tspStop.Visible = False
        '
        'tsbStopSearching
        '
        Me.tsbStopSearching.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tsbStopSearching.Image = CType(resources.GetObject("tsbStopSearching.Image"), System.Drawing.Image)
        Me.tsbStopSearching.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStopSearching.Name = "tsbStopSearching"
        Me.tsbStopSearching.Size = New System.Drawing.Size(106, 28)
        Me.tsbStopSearching.Text = "Stop searching"
        Me.tsbStopSearching.Visible = False
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuWindow, Me.mnuHelp, Me.mnuView})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(894, 24)
        Me.mnuMain.TabIndex = 12
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.ToolStripMenuItem1, Me.tsmExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(195, 22)
        Me.tsmShowStatus.Text = "Show Status"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(192, 6)
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmExit.Size = New System.Drawing.Size(195, 22)
        Me.tsmExit.Text = "Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmView, Me.ToolStripSeparator5, Me.tsmDelete, Me.tsmClearSelection, Me.tsmClearTransactionParms, Me.tsmResetTrackingPanels, Me.ToolStripSeparator11, Me.tsmPrintScreen, Me.tsmExpandCollapse, Me.ToolStripSeparator2, Me.tsmStopSearching})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(56, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'tsmView
        '
        Me.tsmView.Name = "tsmView"
        Me.tsmView.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmView.Size = New System.Drawing.Size(287, 22)
        Me.tsmView.Text = "Retrieve Data"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(284, 6)
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDelete.Size = New System.Drawing.Size(287, 22)
        Me.tsmDelete.Text = "&Delete current transaction panel"
        '
        'tsmClearSelection
        '
        Me.tsmClearSelection.AutoSize = False
        Me.tsmClearSelection.Name = "tsmClearSelection"
        Me.tsmClearSelection.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearSelection.Size = New System.Drawing.Size(200, 22)
        Me.tsmClearSelection.Text = "Clear Selection"
        '
        'tsmClearTransactionParms
        '
        Me.tsmClearTransactionParms.Name = "tsmClearTransactionParms"
        Me.tsmClearTransactionParms.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearTransactionParms.Size = New System.Drawing.Size(287, 22)
        Me.tsmClearTransactionParms.Text = "C&lear Transaction Parms"
        '
        'tsmResetTrackingPanels
        '
        Me.tsmResetTrackingPanels.Name = "tsmResetTrackingPanels"
        Me.tsmResetTrackingPanels.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmResetTrackingPanels.Size = New System.Drawing.Size(287, 22)
        Me.tsmResetTrackingPanels.Text = "Reset &Transaction Selection"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(284, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(287, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'tsmExpandCollapse
        '
        Me.tsmExpandCollapse.Name = "tsmExpandCollapse"
        Me.tsmExpandCollapse.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmExpandCollapse.Size = New System.Drawing.Size(287, 22)
        Me.tsmExpandCollapse.Text = "Collapse Search Panel"
        Me.tsmExpandCollapse.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(284, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'tsmStopSearching
        '
        Me.tsmStopSearching.Name = "tsmStopSearching"
        Me.tsmStopSearching.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.tsmStopSearching.Size = New System.Drawing.Size(287, 22)
        Me.tsmStopSearching.Text = "Stop Searching"
        Me.tsmStopSearching.Visible = False
        '
        'mnuWindow
        '
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(57, 20)
        Me.mnuWindow.Text = "&Window"
        Me.mnuWindow.Visible = False
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        Me.mnuHelp.Visible = False
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewSearchStatus})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "View"
        Me.mnuView.Visible = False
        '
        'mnuViewSearchStatus
        '
        Me.mnuViewSearchStatus.CheckOnClick = True
        Me.mnuViewSearchStatus.Name = "mnuViewSearchStatus"
        Me.mnuViewSearchStatus.Size = New System.Drawing.Size(152, 22)
        Me.mnuViewSearchStatus.Text = "Search Status"
        '
        'pnlContainer
        '
        Me.pnlContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContainer.BackColor = System.Drawing.Color.Silver
        Me.pnlContainer.BorderColor = System.Drawing.Color.Black
        Me.pnlContainer.Curvature = 10
        Me.pnlContainer.Location = New System.Drawing.Point(12, 88)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlContainer.Size = New System.Drawing.Size(870, 631)
        Me.pnlContainer.TabIndex = 14
        '
        'frmStockTracking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 754)
        Me.Controls.Add(Me.pnlContainer)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmStockTracking"
        Me.Text = "Stores - Stock Activity Lookup (SKTRCK)"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbView As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExpandCollapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspStop As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbStopSearching As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExpandCollapse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmStopSearching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSearchStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlContainer As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmResetTrackingPanels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearTransactionParms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClearTransactionParms As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbResetTrackingPanels As System.Windows.Forms.ToolStripButton
End Class
