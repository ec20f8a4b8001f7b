<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyIssue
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyIssue))
        Me.ssStatus = New System.Windows.Forms.StatusStrip()
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangeAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbProcess = New System.Windows.Forms.ToolStripButton()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbChangeAccount = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.cboItems = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.cboFY = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.lblFY = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtCopyIssueNum = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbUnselectAll = New System.Windows.Forms.ToolStripButton()
        Me.lblAcctClassHeader = New System.Windows.Forms.Label()
        Me.btnIACLU = New System.Windows.Forms.Button()
        Me.acctIAC = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.bwAcctIAC = New System.ComponentModel.BackgroundWorker()
        Me.ssStatus.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssStatus
        '
        Me.ssStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.ssStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus})
        Me.ssStatus.Location = New System.Drawing.Point(0, 49)
        Me.ssStatus.Name = "ssStatus"
        Me.ssStatus.Size = New System.Drawing.Size(686, 22)
        Me.ssStatus.TabIndex = 83
        Me.ssStatus.Text = "StatusStrip1"
        '
        'tslStatus
        '
        Me.tslStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslStatus.Name = "tslStatus"
        Me.tslStatus.Size = New System.Drawing.Size(671, 17)
        Me.tslStatus.Spring = True
        Me.tslStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(163, 22)
        Me.mnuSave.Text = "Copy"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'mnuProcess
        '
        Me.mnuProcess.Name = "mnuProcess"
        Me.mnuProcess.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuProcess.Size = New System.Drawing.Size(163, 22)
        Me.mnuProcess.Text = "Process"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProcess, Me.mnuSave, Me.mnuChangeAccount})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'mnuChangeAccount
        '
        Me.mnuChangeAccount.Name = "mnuChangeAccount"
        Me.mnuChangeAccount.Size = New System.Drawing.Size(163, 22)
        Me.mnuChangeAccount.Text = "Change Account"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(128, 22)
        Me.mnuExit.Text = "Close"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.OptionsToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(686, 24)
        Me.mnuMain.TabIndex = 80
        '
        'tsbSave
        '
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(39, 22)
        Me.tsbSave.Text = "Copy"
        '
        'tsbProcess
        '
        Me.tsbProcess.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProcess.Name = "tsbProcess"
        Me.tsbProcess.Size = New System.Drawing.Size(51, 22)
        Me.tsbProcess.Text = "Process"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProcess, Me.tsbSave, Me.tsbChangeAccount, Me.tsbClose})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(686, 25)
        Me.tsMain.TabIndex = 79
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbChangeAccount
        '
        Me.tsbChangeAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChangeAccount.Name = "tsbChangeAccount"
        Me.tsbChangeAccount.Size = New System.Drawing.Size(100, 22)
        Me.tsbChangeAccount.Text = "Change Account"
        '
        'tsbClose
        '
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(40, 22)
        Me.tsbClose.Text = "Close"
        '
        'grdMain
        '
        Me.grdMain.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        Me.grdMain.AllowUserToOrderColumns = True
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Regular
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle13
        Me.grdMain.Editable = False
        Me.grdMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdMain.FileSaveLocation = ""
        Me.grdMain.GlobalGLDSYSDistrict = Nothing
        Me.grdMain.GridBold = False
        Me.grdMain.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.GrowingCombo = False
        Me.grdMain.HeaderBold = False
        Me.grdMain.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.ImportAllowFixedLengthFile = False
        Me.grdMain.ImportAppendData = True
        Me.grdMain.ImportBypassRowsWithDuplicateData = False
        Me.grdMain.ImportColumns = 0
        Me.grdMain.ImportFileLocation = Nothing
        Me.grdMain.ImportFixedLengthFileFilter = ""
        Me.grdMain.ImportFixedLengthFileFilterCol = -1
        Me.grdMain.ImportMaximumRows = 10000
        Me.grdMain.ImportProcessEveryAcctLine = False
        Me.grdMain.ImportRemoveHeader = True
        Me.grdMain.ImportReturnFixedLengthFileRow = False
        Me.grdMain.InterceptTabs = True
        Me.grdMain.JustCalculateNoOfPages = False
        Me.grdMain.Location = New System.Drawing.Point(11, 185)
        Me.grdMain.MultiSelect = False
        Me.grdMain.Name = "grdMain"
        Me.grdMain.Persistence = False
        Me.grdMain.PresetNewAccountClassColumnWithWildCards = False
        Me.grdMain.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdMain.RowHeight = 22
        Me.grdMain.Size = New System.Drawing.Size(662, 176)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 4
        Me.grdMain.WordWrap = True
        '
        'cboItems
        '
        Me.cboItems.AssociateLabel = Nothing
        Me.cboItems.AssociateLabelAutoSize = False
        Me.cboItems.AssociateLabelHighlightOnFocus = False
        Me.cboItems.AssociateLabelPadding = 0
        Me.cboItems.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboItems.AssociateLabelText = Nothing
        Me.cboItems.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboItems.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboItems.BackColor = System.Drawing.Color.White
        Me.cboItems.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItems.Editable = True
        Me.cboItems.FormattingEnabled = True
        Me.cboItems.GrowOnGotFocus = False
        Me.cboItems.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboItems.HasAssociateLabel = False
        Me.cboItems.IsMasterFile = False
        Me.cboItems.Location = New System.Drawing.Point(481, 100)
        Me.cboItems.Name = "cboItems"
        Me.cboItems.Size = New System.Drawing.Size(71, 21)
        Me.cboItems.TabIndex = 2
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel1.Location = New System.Drawing.Point(440, 103)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel1.TabIndex = 82
        Me.TeltanorLabel1.Text = "Items:"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'cboFY
        '
        Me.cboFY.AssociateLabel = Nothing
        Me.cboFY.AssociateLabelAutoSize = False
        Me.cboFY.AssociateLabelHighlightOnFocus = False
        Me.cboFY.AssociateLabelPadding = 0
        Me.cboFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboFY.AssociateLabelText = Nothing
        Me.cboFY.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboFY.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFY.BackColor = System.Drawing.Color.White
        Me.cboFY.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.Editable = True
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.GrowOnGotFocus = False
        Me.cboFY.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboFY.HasAssociateLabel = False
        Me.cboFY.IsMasterFile = False
        Me.cboFY.Location = New System.Drawing.Point(370, 100)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(40, 21)
        Me.cboFY.TabIndex = 1
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BorderColor = System.Drawing.Color.Blue
        Me.lblFY.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblFY.BorderWidth = CType(1.3!, Single)
        Me.lblFY.Location = New System.Drawing.Point(302, 103)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblFY.Size = New System.Drawing.Size(62, 13)
        Me.lblFY.TabIndex = 78
        Me.lblFY.Text = "Fiscal Year:"
        Me.lblFY.WillDrawBorder = True
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel12.Location = New System.Drawing.Point(135, 103)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(89, 13)
        Me.TeltanorLabel12.TabIndex = 76
        Me.TeltanorLabel12.Text = "Source Issue No:"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'txtCopyIssueNum
        '
        Me.txtCopyIssueNum.AllowNegativeNumbers = False
        Me.txtCopyIssueNum.AssociateLabel = Nothing
        Me.txtCopyIssueNum.AssociateLabelAutoSize = False
        Me.txtCopyIssueNum.AssociateLabelHighlightOnFocus = False
        Me.txtCopyIssueNum.AssociateLabelPadding = 0
        Me.txtCopyIssueNum.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCopyIssueNum.AssociateLabelText = Nothing
        Me.txtCopyIssueNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCopyIssueNum.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCopyIssueNum.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCopyIssueNum.ChangeBackColorOnFocus = True
        Me.txtCopyIssueNum.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtCopyIssueNum.Editable = True
        Me.txtCopyIssueNum.EnforceLowerCase = False
        Me.txtCopyIssueNum.EnforceNormalCase = False
        Me.txtCopyIssueNum.EnforceUpperCase = False
        Me.txtCopyIssueNum.HasAssociateLabel = False
        Me.txtCopyIssueNum.Location = New System.Drawing.Point(230, 100)
        Me.txtCopyIssueNum.MaxLength = 6
        Me.txtCopyIssueNum.MoneyPrecision = 2
        Me.txtCopyIssueNum.Name = "txtCopyIssueNum"
        Me.txtCopyIssueNum.Size = New System.Drawing.Size(48, 20)
        Me.txtCopyIssueNum.StripTabsAndNewlinesFromClipboardText = False
        Me.txtCopyIssueNum.StripTabsFromClipboardText = True
        Me.txtCopyIssueNum.TabIndex = 0
        '
        'tsGrid
        '
        Me.tsGrid.Dock = System.Windows.Forms.DockStyle.None
        Me.tsGrid.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelectAll, Me.tsbUnselectAll})
        Me.tsGrid.Location = New System.Drawing.Point(11, 155)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(175, 27)
        Me.tsGrid.TabIndex = 84
        Me.tsGrid.Text = "ToolStrip1"
        '
        'tsbSelectAll
        '
        Me.tsbSelectAll.Image = CType(resources.GetObject("tsbSelectAll.Image"), System.Drawing.Image)
        Me.tsbSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectAll.Name = "tsbSelectAll"
        Me.tsbSelectAll.Size = New System.Drawing.Size(79, 24)
        Me.tsbSelectAll.Text = "Select All"
        '
        'tsbUnselectAll
        '
        Me.tsbUnselectAll.Image = CType(resources.GetObject("tsbUnselectAll.Image"), System.Drawing.Image)
        Me.tsbUnselectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUnselectAll.Name = "tsbUnselectAll"
        Me.tsbUnselectAll.Size = New System.Drawing.Size(93, 24)
        Me.tsbUnselectAll.Text = "Unselect All"
        '
        'lblAcctClassHeader
        '
        Me.lblAcctClassHeader.AutoSize = True
        Me.lblAcctClassHeader.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctClassHeader.Location = New System.Drawing.Point(270, 134)
        Me.lblAcctClassHeader.Name = "lblAcctClassHeader"
        Me.lblAcctClassHeader.Size = New System.Drawing.Size(357, 14)
        Me.lblAcctClassHeader.TabIndex = 265
        Me.lblAcctClassHeader.Text = "--------------------------------------------------"
        '
        'btnIACLU
        '
        Me.btnIACLU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIACLU.ForeColor = System.Drawing.Color.Blue
        Me.btnIACLU.Location = New System.Drawing.Point(236, 155)
        Me.btnIACLU.Name = "btnIACLU"
        Me.btnIACLU.Size = New System.Drawing.Size(28, 23)
        Me.btnIACLU.TabIndex = 263
        Me.btnIACLU.TabStop = False
        Me.btnIACLU.Text = "L"
        Me.btnIACLU.UseVisualStyleBackColor = True
        '
        'acctIAC
        '
        Me.acctIAC.AcctTitle = "Set Fields"
        Me.acctIAC.AllowDropList = False
        Me.acctIAC.AllowLookUp = False
        Me.acctIAC.AllowPseudo = True
        Me.acctIAC.AllowQuestionMark = True
        Me.acctIAC.AllowQuestionMarksHistory = False
        Me.acctIAC.AssociateLabelAutoSize = False
        Me.acctIAC.AssociateLabelHighlightOnFocus = True
        Me.acctIAC.AssociateLabelPadding = 5
        Me.acctIAC.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Top
        Me.acctIAC.AssociateLabelText = "Set Fields"
        Me.acctIAC.BackColor = System.Drawing.Color.White
        Me.acctIAC.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.acctIAC.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.acctIAC.ChangeBackColorOnFocus = True
        Me.acctIAC.ClipText = ""
        Me.acctIAC.DataName = "Account"
        Me.acctIAC.Editable = True
        Me.acctIAC.FldCount = 0
        Me.acctIAC.FldPresetAllFields = ""
        Me.acctIAC.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.acctIAC.FormattedText = ""
        Me.acctIAC.FormattingEnabled = True
        Me.acctIAC.GrowOnGotFocus = False
        Me.acctIAC.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.acctIAC.HasAssociateLabel = False
        Me.acctIAC.HeaderToolTip = "([Shift]+F1 for Help)"
        Me.acctIAC.IsMasterFile = False
        Me.acctIAC.Location = New System.Drawing.Point(270, 155)
        Me.acctIAC.Name = "acctIAC"
        Me.acctIAC.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.acctIAC.PseudoMode = False
        Me.acctIAC.SelLength = 0
        Me.acctIAC.SelStart = 0
        Me.acctIAC.Size = New System.Drawing.Size(403, 22)
        Me.acctIAC.TabIndex = 264
        '
        'bwAcctIAC
        '
        '
        'frmCopyIssue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 391)
        Me.Controls.Add(Me.lblAcctClassHeader)
        Me.Controls.Add(Me.btnIACLU)
        Me.Controls.Add(Me.acctIAC)
        Me.Controls.Add(Me.tsGrid)
        Me.Controls.Add(Me.grdMain)
        Me.Controls.Add(Me.ssStatus)
        Me.Controls.Add(Me.cboItems)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.cboFY)
        Me.Controls.Add(Me.lblFY)
        Me.Controls.Add(Me.TeltanorLabel12)
        Me.Controls.Add(Me.txtCopyIssueNum)
        Me.Name = "frmCopyIssue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCopyIssue"
        Me.ssStatus.ResumeLayout(False)
        Me.ssStatus.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cboItems As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProcess As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboFY As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents lblFY As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtCopyIssueNum As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsbChangeAccount As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUnselectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuChangeAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAcctClassHeader As System.Windows.Forms.Label
    Friend WithEvents btnIACLU As System.Windows.Forms.Button
    Friend WithEvents acctIAC As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents bwAcctIAC As System.ComponentModel.BackgroundWorker
End Class
