<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSearchMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAddBatch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmExtend = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmModifyHeader = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmInspect = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmChange = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem
        Me.tssSearchMenu1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem
        Me.tssSearchMenu2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmOutputGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClear = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmExpandCollapse = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmTools = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmStockTracking = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmProgramOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmFinanceReports = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAddToFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmRemoveFromFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveFavoriteTop = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveFavoriteUp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveFavoriteDown = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMoveFavoriteBottom = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClearFavorites = New System.Windows.Forms.ToolStripMenuItem
        Me.tssFavorites = New System.Windows.Forms.ToolStripSeparator
        Me.tsmHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton
        Me.tsbAddBatch = New System.Windows.Forms.ToolStripButton
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        Me.tsbExtend = New System.Windows.Forms.ToolStripButton
        Me.tsbModifyHeader = New System.Windows.Forms.ToolStripButton
        Me.tsbInspect = New System.Windows.Forms.ToolStripButton
        Me.tsbChange = New System.Windows.Forms.ToolStripButton
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tssToolbar1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton
        Me.tsbNext = New System.Windows.Forms.ToolStripButton
        Me.tsbLast = New System.Windows.Forms.ToolStripButton
        Me.tssToolbar2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbOutputGrid = New System.Windows.Forms.ToolStripButton
        Me.tsbClear = New System.Windows.Forms.ToolStripButton
        Me.tsbExpandCollapse = New System.Windows.Forms.ToolStripButton
        Me.tssToolbar3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbTrackStock = New System.Windows.Forms.ToolStripButton
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.treeAP = New System.Windows.Forms.TreeView
        Me.pnlSearchWorkspace = New System.Windows.Forms.Panel
        Me.lblWorkspaceHint = New System.Windows.Forms.Label
        Me.msMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.pnlSearchWorkspace.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmSearchMenu, Me.tsmTools, Me.tsmFavorites, Me.tsmHelp})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(1016, 24)
        Me.msMain.TabIndex = 0
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmExit})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Text = "&File"
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.Text = "E&xit"
        '
        'tsmSearchMenu
        '
        Me.tsmSearchMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSearch, Me.tsmAdd, Me.tsmAddBatch, Me.tsmCopy, Me.tsmExtend, Me.tsmModifyHeader, Me.tsmInspect, Me.tsmChange, Me.tsmDelete, Me.tsmSave, Me.tssSearchMenu1, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.tssSearchMenu2, Me.tsmOutputGrid, Me.tsmClear, Me.tsmExpandCollapse})
        Me.tsmSearchMenu.Name = "tsmSearchMenu"
        Me.tsmSearchMenu.Text = "&Search"
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.tsmSearch.Text = "&Search"
        '
        'tsmAdd
        '
        Me.tsmAdd.Name = "tsmAdd"
        Me.tsmAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmAdd.Text = "&Add"
        '
        'tsmAddBatch
        '
        Me.tsmAddBatch.Name = "tsmAddBatch"
        Me.tsmAddBatch.Text = "Add &batch"
        '
        'tsmCopy
        '
        Me.tsmCopy.Name = "tsmCopy"
        Me.tsmCopy.Text = "C&opy issue"
        '
        'tsmExtend
        '
        Me.tsmExtend.Name = "tsmExtend"
        Me.tsmExtend.Text = "E&xtend"
        '
        'tsmModifyHeader
        '
        Me.tsmModifyHeader.Name = "tsmModifyHeader"
        Me.tsmModifyHeader.Text = "&Modify order header"
        '
        'tsmInspect
        '
        Me.tsmInspect.Name = "tsmInspect"
        Me.tsmInspect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.tsmInspect.Text = "&Inspect"
        '
        'tsmChange
        '
        Me.tsmChange.Name = "tsmChange"
        Me.tsmChange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmChange.Text = "&Change"
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.Text = "&Delete"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.Text = "Sa&ve approvals"
        '
        'tssSearchMenu1
        '
        Me.tssSearchMenu1.Name = "tssSearchMenu1"
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Home), System.Windows.Forms.Keys)
        Me.tsmFirst.Text = "&First"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.PageUp), System.Windows.Forms.Keys)
        Me.tsmPrevious.Text = "&Previous"
        '
        'tsmNext
        '
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.PageDown), System.Windows.Forms.Keys)
        Me.tsmNext.Text = "&Next"
        '
        'tsmLast
        '
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.End), System.Windows.Forms.Keys)
        Me.tsmLast.Text = "&Last"
        '
        'tssSearchMenu2
        '
        Me.tssSearchMenu2.Name = "tssSearchMenu2"
        '
        'tsmOutputGrid
        '
        Me.tsmOutputGrid.Name = "tsmOutputGrid"
        Me.tsmOutputGrid.Text = "&Output grid"
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.Text = "C&lear"
        '
        'tsmExpandCollapse
        '
        Me.tsmExpandCollapse.Name = "tsmExpandCollapse"
        Me.tsmExpandCollapse.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmExpandCollapse.Text = "Collapse search panel"
        '
        'tsmTools
        '
        Me.tsmTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmStockTracking, Me.tsmProgramOptions, Me.tsmFinanceReports})
        Me.tsmTools.Name = "tsmTools"
        Me.tsmTools.Text = "&Tools"
        '
        'tsmStockTracking
        '
        Me.tsmStockTracking.Name = "tsmStockTracking"
        Me.tsmStockTracking.Text = "Stock &activity lookup"
        '
        'tsmProgramOptions
        '
        Me.tsmProgramOptions.Name = "tsmProgramOptions"
        Me.tsmProgramOptions.Text = "&Program options and odometers"
        '
        'tsmFinanceReports
        '
        Me.tsmFinanceReports.Name = "tsmFinanceReports"
        Me.tsmFinanceReports.Text = "&Finance reports"
        '
        'tsmFavorites
        '
        Me.tsmFavorites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddToFavorites, Me.tsmRemoveFromFavorites, Me.tsmMoveFavoriteTop, Me.tsmMoveFavoriteUp, Me.tsmMoveFavoriteDown, Me.tsmMoveFavoriteBottom, Me.tsmClearFavorites, Me.tssFavorites})
        Me.tsmFavorites.Name = "tsmFavorites"
        Me.tsmFavorites.Text = "F&avorites"
        '
        'tsmAddToFavorites
        '
        Me.tsmAddToFavorites.Name = "tsmAddToFavorites"
        Me.tsmAddToFavorites.Text = "&Add to favorites"
        '
        'tsmRemoveFromFavorites
        '
        Me.tsmRemoveFromFavorites.Name = "tsmRemoveFromFavorites"
        Me.tsmRemoveFromFavorites.Text = "&Remove from favorites"
        '
        'tsmMoveFavoriteTop
        '
        Me.tsmMoveFavoriteTop.Name = "tsmMoveFavoriteTop"
        Me.tsmMoveFavoriteTop.Text = "Move to &top"
        '
        'tsmMoveFavoriteUp
        '
        Me.tsmMoveFavoriteUp.Name = "tsmMoveFavoriteUp"
        Me.tsmMoveFavoriteUp.Text = "Move &up"
        '
        'tsmMoveFavoriteDown
        '
        Me.tsmMoveFavoriteDown.Name = "tsmMoveFavoriteDown"
        Me.tsmMoveFavoriteDown.Text = "Move &down"
        '
        'tsmMoveFavoriteBottom
        '
        Me.tsmMoveFavoriteBottom.Name = "tsmMoveFavoriteBottom"
        Me.tsmMoveFavoriteBottom.Text = "Move to &bottom"
        '
        'tsmClearFavorites
        '
        Me.tsmClearFavorites.Name = "tsmClearFavorites"
        Me.tsmClearFavorites.Text = "&Clear favorites"
        '
        'tssFavorites
        '
        Me.tssFavorites.Name = "tssFavorites"
        '
        'tsmHelp
        '
        Me.tsmHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAbout})
        Me.tsmHelp.Name = "tsmHelp"
        Me.tsmHelp.Text = "&Help"
        '
        'tsmAbout
        '
        Me.tsmAbout.Name = "tsmAbout"
        Me.tsmAbout.Text = "&About"
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearch, Me.tsbAdd, Me.tsbAddBatch, Me.tsbCopy, Me.tsbExtend, Me.tsbModifyHeader, Me.tsbInspect, Me.tsbChange, Me.tsbDelete, Me.tsbSave, Me.tssToolbar1, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.tssToolbar2, Me.tsbOutputGrid, Me.tsbClear, Me.tsbExpandCollapse, Me.tssToolbar3, Me.tsbTrackStock})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1016, 25)
        Me.tsMain.TabIndex = 1
        '
        'tsbSearch
        '
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSearch.Text = "Search"
        Me.tsbSearch.ToolTipText = "Search [F3]"
        '
        'tsbAdd
        '
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAdd.Text = "Add"
        Me.tsbAdd.ToolTipText = "Add"
        '
        'tsbAddBatch
        '
        Me.tsbAddBatch.Name = "tsbAddBatch"
        Me.tsbAddBatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAddBatch.Text = "Add batch"
        Me.tsbAddBatch.ToolTipText = "Add batch"
        '
        'tsbCopy
        '
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCopy.Text = "Copy"
        Me.tsbCopy.ToolTipText = "Copy an issue"
        '
        'tsbExtend
        '
        Me.tsbExtend.Name = "tsbExtend"
        Me.tsbExtend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExtend.Text = "Extend"
        Me.tsbExtend.ToolTipText = "Extend"
        '
        'tsbModifyHeader
        '
        Me.tsbModifyHeader.Name = "tsbModifyHeader"
        Me.tsbModifyHeader.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbModifyHeader.Text = "Modify header"
        Me.tsbModifyHeader.ToolTipText = "Modify order header"
        '
        'tsbInspect
        '
        Me.tsbInspect.Name = "tsbInspect"
        Me.tsbInspect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbInspect.Text = "Inspect"
        Me.tsbInspect.ToolTipText = "Inspect"
        '
        'tsbChange
        '
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbChange.Text = "Change"
        Me.tsbChange.ToolTipText = "Change"
        '
        'tsbDelete
        '
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDelete.Text = "Delete"
        Me.tsbDelete.ToolTipText = "Delete"
        '
        'tsbSave
        '
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save approvals"
        '
        'tssToolbar1
        '
        Me.tssToolbar1.Name = "tssToolbar1"
        '
        'tsbFirst
        '
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbFirst.Text = "First"
        Me.tsbFirst.ToolTipText = "First"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrevious.Text = "Previous"
        Me.tsbPrevious.ToolTipText = "Previous"
        '
        'tsbNext
        '
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNext.Text = "Next"
        Me.tsbNext.ToolTipText = "Next"
        '
        'tsbLast
        '
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbLast.Text = "Last"
        Me.tsbLast.ToolTipText = "Last"
        '
        'tssToolbar2
        '
        Me.tssToolbar2.Name = "tssToolbar2"
        '
        'tsbOutputGrid
        '
        Me.tsbOutputGrid.Name = "tsbOutputGrid"
        Me.tsbOutputGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbOutputGrid.Text = "Output grid"
        Me.tsbOutputGrid.ToolTipText = "Output grid"
        '
        'tsbClear
        '
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbClear.Text = "Clear"
        Me.tsbClear.ToolTipText = "Clear"
        '
        'tsbExpandCollapse
        '
        Me.tsbExpandCollapse.Name = "tsbExpandCollapse"
        Me.tsbExpandCollapse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExpandCollapse.Text = "Expand/collapse"
        Me.tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"
        '
        'tssToolbar3
        '
        Me.tssToolbar3.Name = "tssToolbar3"
        '
        'tsbTrackStock
        '
        Me.tsbTrackStock.Name = "tsbTrackStock"
        Me.tsbTrackStock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbTrackStock.Text = "Track stock"
        Me.tsbTrackStock.ToolTipText = "Stock activity lookup"
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 49)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.treeAP)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.pnlSearchWorkspace)
        Me.scMain.Size = New System.Drawing.Size(1016, 657)
        Me.scMain.SplitterDistance = 240
        Me.scMain.TabIndex = 2
        '
        'treeAP
        '
        Me.treeAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeAP.HideSelection = False
        Me.treeAP.Location = New System.Drawing.Point(0, 0)
        Me.treeAP.Name = "treeAP"
        Me.treeAP.Size = New System.Drawing.Size(240, 657)
        Me.treeAP.TabIndex = 0
        '
        'pnlSearchWorkspace
        '
        Me.pnlSearchWorkspace.AutoScroll = True
        Me.pnlSearchWorkspace.Controls.Add(Me.lblWorkspaceHint)
        Me.pnlSearchWorkspace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSearchWorkspace.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchWorkspace.Name = "pnlSearchWorkspace"
        Me.pnlSearchWorkspace.Size = New System.Drawing.Size(772, 657)
        Me.pnlSearchWorkspace.TabIndex = 0
        '
        'lblWorkspaceHint
        '
        Me.lblWorkspaceHint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWorkspaceHint.Location = New System.Drawing.Point(0, 0)
        Me.lblWorkspaceHint.Name = "lblWorkspaceHint"
        Me.lblWorkspaceHint.Size = New System.Drawing.Size(772, 657)
        Me.lblWorkspaceHint.TabIndex = 0
        Me.lblWorkspaceHint.Text = "Select a task in the tree to open its search, or double-click a report to open its request form."
        Me.lblWorkspaceHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 706)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.msMain)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.msMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stores"
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.pnlSearchWorkspace.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSearchMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddBatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExtend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModifyHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmInspect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSearchMenu1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSearchMenu2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmOutputGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExpandCollapse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmStockTracking As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmProgramOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFinanceReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddToFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRemoveFromFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveFavoriteTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveFavoriteUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveFavoriteDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveFavoriteBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssFavorites As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAddBatch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExtend As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbModifyHeader As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbInspect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbChange As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssToolbar1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssToolbar2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbOutputGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExpandCollapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssToolbar3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbTrackStock As System.Windows.Forms.ToolStripButton
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents treeAP As System.Windows.Forms.TreeView
    Friend WithEvents pnlSearchWorkspace As System.Windows.Forms.Panel
    Friend WithEvents lblWorkspaceHint As System.Windows.Forms.Label
End Class
