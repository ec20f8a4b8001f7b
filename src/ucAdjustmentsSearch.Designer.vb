<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAdjustmentsSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblSearchParms = New System.Windows.Forms.Label()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmInspect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmChangeDescription = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grpXferDirection = New System.Windows.Forms.GroupBox()
        Me.cmbWHTransferFlag = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbAdjustmentType = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNoDesc = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtAuditID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.dtpAuditDtFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.dtpAuditDtTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.dtpAdjDateFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dtpAdjDateTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtXFerWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpStockNo = New System.Windows.Forms.GroupBox()
        Me.txtStockNo_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.ttTFNewItem = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStockNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStockDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOffsetWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAdjValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colrDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSearchResults.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsContext1.SuspendLayout()
        Me.pnlSearchParms.SuspendLayout()
        Me.grpXferDirection.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpStockNo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.lblSearchParms)
        Me.pnlSearchResults.Controls.Add(Me.grdSearchResults)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(13, 251)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(756, 492)
        Me.pnlSearchResults.TabIndex = 1
        '
        'lblSearchParms
        '
        Me.lblSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchParms.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSearchParms.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchParms.Location = New System.Drawing.Point(10, 9)
        Me.lblSearchParms.Name = "lblSearchParms"
        Me.lblSearchParms.Size = New System.Drawing.Size(736, 31)
        Me.lblSearchParms.TabIndex = 2
        Me.lblSearchParms.Text = "WH: 00 FY: 00 Adj Date: 00/00/00 - <undefined> Adj type: AD Xfer direction: from X" & _
            "fer WH: 00"
        Me.lblSearchParms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSearchParms.Visible = False
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFY, Me.colAdjSource, Me.colStockNo, Me.colStockDesc, Me.colAdjQty, Me.colAdjDate, Me.colWH, Me.colOffsetWH, Me.colAdjValue, Me.colrDesc, Me.colAuditID, Me.colAuditDate, Me.colAuditTime})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType._NotChecked
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.Editable = False
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSearchResults.FileSaveLocation = ""
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = False
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.ImportAllowFixedLengthFile = False
        Me.grdSearchResults.ImportAppendData = True
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.grdSearchResults.ImportColumns = 0
        Me.grdSearchResults.ImportFileLocation = Nothing
        Me.grdSearchResults.ImportFixedLengthFileFilter = ""
        Me.grdSearchResults.ImportFixedLengthFileFilterCol = -1
        Me.grdSearchResults.ImportMaximumRows = 10000
        Me.grdSearchResults.ImportProcessEveryAcctLine = False
        Me.grdSearchResults.ImportRemoveHeader = True
        Me.grdSearchResults.ImportReturnFixedLengthFileRow = False
        Me.grdSearchResults.InterceptTabs = True
        Me.grdSearchResults.JustCalculateNoOfPages = False
        Me.grdSearchResults.Location = New System.Drawing.Point(10, 43)
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        Me.grdSearchResults.Size = New System.Drawing.Size(736, 436)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 0
        Me.grdSearchResults.WordWrap = True
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmInspect, Me.tsmTrack, Me.tsmChangeDescription})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(179, 70)
        '
        'tsmInspect
        '
        Me.tsmInspect.Name = "tsmInspect"
        Me.tsmInspect.Size = New System.Drawing.Size(178, 22)
        Me.tsmInspect.Text = "&Inspect stock"
        '
        'tsmTrack
        '
        Me.tsmTrack.Name = "tsmTrack"
        Me.tsmTrack.Size = New System.Drawing.Size(178, 22)
        Me.tsmTrack.Text = "&Track stock"
        '
        'tsmChangeDescription
        '
        Me.tsmChangeDescription.Name = "tsmChangeDescription"
        Me.tsmChangeDescription.Size = New System.Drawing.Size(178, 22)
        Me.tsmChangeDescription.Text = "Change Description"
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.grpXferDirection)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox2)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox1)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox8)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox9)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox10)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox4)
        Me.pnlSearchParms.Controls.Add(Me.grpStockNo)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(13, 25)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(756, 220)
        Me.pnlSearchParms.TabIndex = 0
        '
        'grpXferDirection
        '
        Me.grpXferDirection.Controls.Add(Me.cmbWHTransferFlag)
        Me.grpXferDirection.Location = New System.Drawing.Point(494, 16)
        Me.grpXferDirection.Name = "grpXferDirection"
        Me.grpXferDirection.Size = New System.Drawing.Size(166, 50)
        Me.grpXferDirection.TabIndex = 3
        Me.grpXferDirection.TabStop = False
        Me.grpXferDirection.Tag = "&Xfer direction to/from WH "
        Me.grpXferDirection.Text = "&Xfer direction to/from WH"
        '
        'cmbWHTransferFlag
        '
        Me.cmbWHTransferFlag.AssociateLabel = Nothing
        Me.cmbWHTransferFlag.AssociateLabelAutoSize = False
        Me.cmbWHTransferFlag.AssociateLabelHighlightOnFocus = False
        Me.cmbWHTransferFlag.AssociateLabelPadding = 0
        Me.cmbWHTransferFlag.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.cmbWHTransferFlag.AssociateLabelText = Nothing
        Me.cmbWHTransferFlag.BackColor = System.Drawing.Color.White
        Me.cmbWHTransferFlag.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbWHTransferFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWHTransferFlag.Editable = True
        Me.cmbWHTransferFlag.FormattingEnabled = True
        Me.cmbWHTransferFlag.GrowOnGotFocus = False
        Me.cmbWHTransferFlag.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs._None
        Me.cmbWHTransferFlag.HasAssociateLabel = False
        Me.cmbWHTransferFlag.IsMasterFile = False
        Me.cmbWHTransferFlag.Location = New System.Drawing.Point(15, 21)
        Me.cmbWHTransferFlag.Name = "cmbWHTransferFlag"
        Me.cmbWHTransferFlag.Size = New System.Drawing.Size(114, 21)
        Me.cmbWHTransferFlag.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbAdjustmentType)
        Me.GroupBox2.Location = New System.Drawing.Point(350, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(138, 50)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "&Adjustment type"
        '
        'cmbAdjustmentType
        '
        Me.cmbAdjustmentType.AssociateLabel = Nothing
        Me.cmbAdjustmentType.AssociateLabelAutoSize = False
        Me.cmbAdjustmentType.AssociateLabelHighlightOnFocus = False
        Me.cmbAdjustmentType.AssociateLabelPadding = 0
        Me.cmbAdjustmentType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.cmbAdjustmentType.AssociateLabelText = Nothing
        Me.cmbAdjustmentType.BackColor = System.Drawing.Color.White
        Me.cmbAdjustmentType.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbAdjustmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAdjustmentType.Editable = True
        Me.cmbAdjustmentType.FormattingEnabled = True
        Me.cmbAdjustmentType.GrowOnGotFocus = False
        Me.cmbAdjustmentType.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs._None
        Me.cmbAdjustmentType.HasAssociateLabel = False
        Me.cmbAdjustmentType.IsMasterFile = False
        Me.cmbAdjustmentType.Location = New System.Drawing.Point(8, 20)
        Me.cmbAdjustmentType.Name = "cmbAdjustmentType"
        Me.cmbAdjustmentType.Size = New System.Drawing.Size(114, 21)
        Me.cmbAdjustmentType.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNoDesc)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 132)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(452, 75)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "C"
        Me.GroupBox1.Text = "Adjustment &description (up to 60 characters)"
        '
        'chkNoDesc
        '
        Me.chkNoDesc.AutoSize = True
        Me.chkNoDesc.Editable = True
        Me.chkNoDesc.Location = New System.Drawing.Point(232, 11)
        Me.chkNoDesc.Name = "chkNoDesc"
        Me.chkNoDesc.Size = New System.Drawing.Size(210, 17)
        Me.chkNoDesc.TabIndex = 0
        Me.chkNoDesc.Text = "&Search adjustments with no description"
        Me.chkNoDesc.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.AllowNegativeNumbers = False
        Me.txtDescription.AssociateLabel = Nothing
        Me.txtDescription.AssociateLabelAutoSize = False
        Me.txtDescription.AssociateLabelHighlightOnFocus = False
        Me.txtDescription.AssociateLabelPadding = 0
        Me.txtDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._AnyText
        Me.txtDescription.Editable = True
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(16, 34)
        Me.txtDescription.MaxLength = 60
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(427, 21)
        Me.txtDescription.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDescription.StripTabsFromClipboardText = True
        Me.txtDescription.TabIndex = 1
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtAuditID)
        Me.GroupBox8.Controls.Add(Me.dtpAuditDtFrom)
        Me.GroupBox8.Controls.Add(Me.dtpAuditDtTo)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Location = New System.Drawing.Point(468, 132)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(263, 75)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "A&udit ID                 Audit date range"
        '
        'txtAuditID
        '
        Me.txtAuditID.AllowNegativeNumbers = False
        Me.txtAuditID.AssociateLabel = Nothing
        Me.txtAuditID.AssociateLabelAutoSize = False
        Me.txtAuditID.AssociateLabelHighlightOnFocus = False
        Me.txtAuditID.AssociateLabelPadding = 0
        Me.txtAuditID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtAuditID.AssociateLabelText = Nothing
        Me.txtAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAuditID.ChangeBackColorOnFocus = True
        Me.txtAuditID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._AnyText
        Me.txtAuditID.Editable = True
        Me.txtAuditID.EnforceLowerCase = False
        Me.txtAuditID.EnforceNormalCase = False
        Me.txtAuditID.EnforceUpperCase = False
        Me.txtAuditID.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuditID.HasAssociateLabel = False
        Me.txtAuditID.Location = New System.Drawing.Point(11, 34)
        Me.txtAuditID.MaxLength = 4
        Me.txtAuditID.MoneyPrecision = 2
        Me.txtAuditID.Name = "txtAuditID"
        Me.txtAuditID.Size = New System.Drawing.Size(36, 21)
        Me.txtAuditID.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAuditID.StripTabsFromClipboardText = True
        Me.txtAuditID.TabIndex = 0
        '
        'dtpAuditDtFrom
        '
        Me.dtpAuditDtFrom.AssociateLabel = Nothing
        Me.dtpAuditDtFrom.AssociateLabelAutoSize = False
        Me.dtpAuditDtFrom.AssociateLabelHighlightOnFocus = False
        Me.dtpAuditDtFrom.AssociateLabelPadding = 0
        Me.dtpAuditDtFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.dtpAuditDtFrom.AssociateLabelText = Nothing
        Me.dtpAuditDtFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAuditDtFrom.CustomFormat = "MM/dd/yyyy"
        Me.dtpAuditDtFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs._NoticeOfError
        Me.dtpAuditDtFrom.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.dtpAuditDtFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat._ShortDate
        Me.dtpAuditDtFrom.Editable = True
        Me.dtpAuditDtFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAuditDtFrom.HasAssociateLabel = False
        Me.dtpAuditDtFrom.Location = New System.Drawing.Point(62, 34)
        Me.dtpAuditDtFrom.Name = "dtpAuditDtFrom"
        Me.dtpAuditDtFrom.Size = New System.Drawing.Size(83, 20)
        Me.dtpAuditDtFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle._XSquare
        Me.dtpAuditDtFrom.TabIndex = 1
        Me.dtpAuditDtFrom.TabStop = False
        Me.dtpAuditDtFrom.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'dtpAuditDtTo
        '
        Me.dtpAuditDtTo.AssociateLabel = Nothing
        Me.dtpAuditDtTo.AssociateLabelAutoSize = False
        Me.dtpAuditDtTo.AssociateLabelHighlightOnFocus = False
        Me.dtpAuditDtTo.AssociateLabelPadding = 0
        Me.dtpAuditDtTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.dtpAuditDtTo.AssociateLabelText = Nothing
        Me.dtpAuditDtTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAuditDtTo.CustomFormat = "MM/dd/yyyy"
        Me.dtpAuditDtTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs._NoticeOfError
        Me.dtpAuditDtTo.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.dtpAuditDtTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat._ShortDate
        Me.dtpAuditDtTo.Editable = True
        Me.dtpAuditDtTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAuditDtTo.HasAssociateLabel = False
        Me.dtpAuditDtTo.Location = New System.Drawing.Point(164, 34)
        Me.dtpAuditDtTo.Name = "dtpAuditDtTo"
        Me.dtpAuditDtTo.Size = New System.Drawing.Size(83, 20)
        Me.dtpAuditDtTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle._XSquare
        Me.dtpAuditDtTo.TabIndex = 2
        Me.dtpAuditDtTo.TabStop = False
        Me.dtpAuditDtTo.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(142, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "to"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.dtpAdjDateFrom)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.dtpAdjDateTo)
        Me.GroupBox9.Location = New System.Drawing.Point(145, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(199, 50)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Tag = "C"
        Me.GroupBox9.Text = "Adjustment date &range"
        '
        'dtpAdjDateFrom
        '
        Me.dtpAdjDateFrom.AssociateLabel = Nothing
        Me.dtpAdjDateFrom.AssociateLabelAutoSize = False
        Me.dtpAdjDateFrom.AssociateLabelHighlightOnFocus = False
        Me.dtpAdjDateFrom.AssociateLabelPadding = 0
        Me.dtpAdjDateFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.dtpAdjDateFrom.AssociateLabelText = Nothing
        Me.dtpAdjDateFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAdjDateFrom.CustomFormat = "MM/dd/yyyy"
        Me.dtpAdjDateFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs._NoticeOfError
        Me.dtpAdjDateFrom.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.dtpAdjDateFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat._ShortDate
        Me.dtpAdjDateFrom.Editable = True
        Me.dtpAdjDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAdjDateFrom.HasAssociateLabel = False
        Me.dtpAdjDateFrom.Location = New System.Drawing.Point(6, 20)
        Me.dtpAdjDateFrom.Name = "dtpAdjDateFrom"
        Me.dtpAdjDateFrom.Size = New System.Drawing.Size(83, 20)
        Me.dtpAdjDateFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle._XSquare
        Me.dtpAdjDateFrom.TabIndex = 0
        Me.dtpAdjDateFrom.TabStop = False
        Me.dtpAdjDateFrom.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(86, 24)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(16, 13)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "to"
        '
        'dtpAdjDateTo
        '
        Me.dtpAdjDateTo.AssociateLabel = Nothing
        Me.dtpAdjDateTo.AssociateLabelAutoSize = False
        Me.dtpAdjDateTo.AssociateLabelHighlightOnFocus = False
        Me.dtpAdjDateTo.AssociateLabelPadding = 0
        Me.dtpAdjDateTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.dtpAdjDateTo.AssociateLabelText = Nothing
        Me.dtpAdjDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpAdjDateTo.CustomFormat = "MM/dd/yyyy"
        Me.dtpAdjDateTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs._NoticeOfError
        Me.dtpAdjDateTo.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.dtpAdjDateTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat._ShortDate
        Me.dtpAdjDateTo.Editable = True
        Me.dtpAdjDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAdjDateTo.HasAssociateLabel = False
        Me.dtpAdjDateTo.Location = New System.Drawing.Point(108, 20)
        Me.dtpAdjDateTo.Name = "dtpAdjDateTo"
        Me.dtpAdjDateTo.Size = New System.Drawing.Size(83, 20)
        Me.dtpAdjDateTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle._XSquare
        Me.dtpAdjDateTo.TabIndex = 2
        Me.dtpAdjDateTo.TabStop = False
        Me.dtpAdjDateTo.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtFY)
        Me.GroupBox10.Controls.Add(Me.txtWarehouse)
        Me.GroupBox10.Location = New System.Drawing.Point(10, 16)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(129, 50)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "&Warehouse         FY"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(88, 20)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFY.StripTabsFromClipboardText = True
        Me.txtFY.TabIndex = 1
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AllowNegativeNumbers = False
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = False
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = False
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = True
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtWarehouse.Editable = True
        Me.txtWarehouse.EnforceLowerCase = False
        Me.txtWarehouse.EnforceNormalCase = False
        Me.txtWarehouse.EnforceUpperCase = False
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarehouse.HasAssociateLabel = False
        Me.txtWarehouse.Location = New System.Drawing.Point(16, 20)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
        Me.txtWarehouse.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWarehouse.StripTabsFromClipboardText = True
        Me.txtWarehouse.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtXFerWH)
        Me.GroupBox4.Location = New System.Drawing.Point(666, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(65, 50)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = "C"
        Me.GroupBox4.Text = "Xfer W&H"
        '
        'txtXFerWH
        '
        Me.txtXFerWH.AllowNegativeNumbers = False
        Me.txtXFerWH.AssociateLabel = Nothing
        Me.txtXFerWH.AssociateLabelAutoSize = False
        Me.txtXFerWH.AssociateLabelHighlightOnFocus = False
        Me.txtXFerWH.AssociateLabelPadding = 0
        Me.txtXFerWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtXFerWH.AssociateLabelText = Nothing
        Me.txtXFerWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtXFerWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtXFerWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtXFerWH.ChangeBackColorOnFocus = True
        Me.txtXFerWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtXFerWH.Editable = True
        Me.txtXFerWH.EnforceLowerCase = False
        Me.txtXFerWH.EnforceNormalCase = False
        Me.txtXFerWH.EnforceUpperCase = False
        Me.txtXFerWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXFerWH.HasAssociateLabel = False
        Me.txtXFerWH.Location = New System.Drawing.Point(14, 20)
        Me.txtXFerWH.MaxLength = 2
        Me.txtXFerWH.MoneyPrecision = 2
        Me.txtXFerWH.Name = "txtXFerWH"
        Me.txtXFerWH.Size = New System.Drawing.Size(22, 21)
        Me.txtXFerWH.StripTabsAndNewlinesFromClipboardText = False
        Me.txtXFerWH.StripTabsFromClipboardText = True
        Me.txtXFerWH.TabIndex = 0
        '
        'grpStockNo
        '
        Me.grpStockNo.Controls.Add(Me.txtStockNo_6)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_5)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_10)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_9)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_4)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_3)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_8)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_7)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_2)
        Me.grpStockNo.Controls.Add(Me.txtStockNo_1)
        Me.grpStockNo.Location = New System.Drawing.Point(10, 72)
        Me.grpStockNo.Name = "grpStockNo"
        Me.grpStockNo.Size = New System.Drawing.Size(721, 54)
        Me.grpStockNo.TabIndex = 5
        Me.grpStockNo.TabStop = False
        Me.grpStockNo.Tag = "C"
        Me.grpStockNo.Text = "Stoc&k numbers (up to 10 stock numbers)"
        '
        'txtStockNo_6
        '
        Me.txtStockNo_6.AllowNegativeNumbers = False
        Me.txtStockNo_6.AssociateLabel = Nothing
        Me.txtStockNo_6.AssociateLabelAutoSize = False
        Me.txtStockNo_6.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_6.AssociateLabelPadding = 0
        Me.txtStockNo_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_6.AssociateLabelText = Nothing
        Me.txtStockNo_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_6.ChangeBackColorOnFocus = True
        Me.txtStockNo_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_6.Editable = True
        Me.txtStockNo_6.EnforceLowerCase = False
        Me.txtStockNo_6.EnforceNormalCase = False
        Me.txtStockNo_6.EnforceUpperCase = False
        Me.txtStockNo_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_6.HasAssociateLabel = False
        Me.txtStockNo_6.Location = New System.Drawing.Point(376, 19)
        Me.txtStockNo_6.MaxLength = 6
        Me.txtStockNo_6.MoneyPrecision = 2
        Me.txtStockNo_6.Name = "txtStockNo_6"
        Me.txtStockNo_6.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_6.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_6.StripTabsFromClipboardText = True
        Me.txtStockNo_6.TabIndex = 5
        '
        'txtStockNo_5
        '
        Me.txtStockNo_5.AllowNegativeNumbers = False
        Me.txtStockNo_5.AssociateLabel = Nothing
        Me.txtStockNo_5.AssociateLabelAutoSize = False
        Me.txtStockNo_5.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_5.AssociateLabelPadding = 0
        Me.txtStockNo_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_5.AssociateLabelText = Nothing
        Me.txtStockNo_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_5.ChangeBackColorOnFocus = True
        Me.txtStockNo_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_5.Editable = True
        Me.txtStockNo_5.EnforceLowerCase = False
        Me.txtStockNo_5.EnforceNormalCase = False
        Me.txtStockNo_5.EnforceUpperCase = False
        Me.txtStockNo_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_5.HasAssociateLabel = False
        Me.txtStockNo_5.Location = New System.Drawing.Point(304, 19)
        Me.txtStockNo_5.MaxLength = 6
        Me.txtStockNo_5.MoneyPrecision = 2
        Me.txtStockNo_5.Name = "txtStockNo_5"
        Me.txtStockNo_5.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_5.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_5.StripTabsFromClipboardText = True
        Me.txtStockNo_5.TabIndex = 4
        '
        'txtStockNo_10
        '
        Me.txtStockNo_10.AllowNegativeNumbers = False
        Me.txtStockNo_10.AssociateLabel = Nothing
        Me.txtStockNo_10.AssociateLabelAutoSize = False
        Me.txtStockNo_10.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_10.AssociateLabelPadding = 0
        Me.txtStockNo_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_10.AssociateLabelText = Nothing
        Me.txtStockNo_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_10.ChangeBackColorOnFocus = True
        Me.txtStockNo_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_10.Editable = True
        Me.txtStockNo_10.EnforceLowerCase = False
        Me.txtStockNo_10.EnforceNormalCase = False
        Me.txtStockNo_10.EnforceUpperCase = False
        Me.txtStockNo_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_10.HasAssociateLabel = False
        Me.txtStockNo_10.Location = New System.Drawing.Point(664, 19)
        Me.txtStockNo_10.MaxLength = 6
        Me.txtStockNo_10.MoneyPrecision = 2
        Me.txtStockNo_10.Name = "txtStockNo_10"
        Me.txtStockNo_10.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_10.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_10.StripTabsFromClipboardText = True
        Me.txtStockNo_10.TabIndex = 9
        '
        'txtStockNo_9
        '
        Me.txtStockNo_9.AllowNegativeNumbers = False
        Me.txtStockNo_9.AssociateLabel = Nothing
        Me.txtStockNo_9.AssociateLabelAutoSize = False
        Me.txtStockNo_9.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_9.AssociateLabelPadding = 0
        Me.txtStockNo_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_9.AssociateLabelText = Nothing
        Me.txtStockNo_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_9.ChangeBackColorOnFocus = True
        Me.txtStockNo_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_9.Editable = True
        Me.txtStockNo_9.EnforceLowerCase = False
        Me.txtStockNo_9.EnforceNormalCase = False
        Me.txtStockNo_9.EnforceUpperCase = False
        Me.txtStockNo_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_9.HasAssociateLabel = False
        Me.txtStockNo_9.Location = New System.Drawing.Point(592, 19)
        Me.txtStockNo_9.MaxLength = 6
        Me.txtStockNo_9.MoneyPrecision = 2
        Me.txtStockNo_9.Name = "txtStockNo_9"
        Me.txtStockNo_9.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_9.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_9.StripTabsFromClipboardText = True
        Me.txtStockNo_9.TabIndex = 8
        '
        'txtStockNo_4
        '
        Me.txtStockNo_4.AllowNegativeNumbers = False
        Me.txtStockNo_4.AssociateLabel = Nothing
        Me.txtStockNo_4.AssociateLabelAutoSize = False
        Me.txtStockNo_4.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_4.AssociateLabelPadding = 0
        Me.txtStockNo_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_4.AssociateLabelText = Nothing
        Me.txtStockNo_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_4.ChangeBackColorOnFocus = True
        Me.txtStockNo_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_4.Editable = True
        Me.txtStockNo_4.EnforceLowerCase = False
        Me.txtStockNo_4.EnforceNormalCase = False
        Me.txtStockNo_4.EnforceUpperCase = False
        Me.txtStockNo_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_4.HasAssociateLabel = False
        Me.txtStockNo_4.Location = New System.Drawing.Point(232, 19)
        Me.txtStockNo_4.MaxLength = 6
        Me.txtStockNo_4.MoneyPrecision = 2
        Me.txtStockNo_4.Name = "txtStockNo_4"
        Me.txtStockNo_4.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_4.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_4.StripTabsFromClipboardText = True
        Me.txtStockNo_4.TabIndex = 3
        '
        'txtStockNo_3
        '
        Me.txtStockNo_3.AllowNegativeNumbers = False
        Me.txtStockNo_3.AssociateLabel = Nothing
        Me.txtStockNo_3.AssociateLabelAutoSize = False
        Me.txtStockNo_3.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_3.AssociateLabelPadding = 0
        Me.txtStockNo_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_3.AssociateLabelText = Nothing
        Me.txtStockNo_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_3.ChangeBackColorOnFocus = True
        Me.txtStockNo_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_3.Editable = True
        Me.txtStockNo_3.EnforceLowerCase = False
        Me.txtStockNo_3.EnforceNormalCase = False
        Me.txtStockNo_3.EnforceUpperCase = False
        Me.txtStockNo_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_3.HasAssociateLabel = False
        Me.txtStockNo_3.Location = New System.Drawing.Point(160, 19)
        Me.txtStockNo_3.MaxLength = 6
        Me.txtStockNo_3.MoneyPrecision = 2
        Me.txtStockNo_3.Name = "txtStockNo_3"
        Me.txtStockNo_3.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_3.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_3.StripTabsFromClipboardText = True
        Me.txtStockNo_3.TabIndex = 2
        '
        'txtStockNo_8
        '
        Me.txtStockNo_8.AllowNegativeNumbers = False
        Me.txtStockNo_8.AssociateLabel = Nothing
        Me.txtStockNo_8.AssociateLabelAutoSize = False
        Me.txtStockNo_8.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_8.AssociateLabelPadding = 0
        Me.txtStockNo_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_8.AssociateLabelText = Nothing
        Me.txtStockNo_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_8.ChangeBackColorOnFocus = True
        Me.txtStockNo_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_8.Editable = True
        Me.txtStockNo_8.EnforceLowerCase = False
        Me.txtStockNo_8.EnforceNormalCase = False
        Me.txtStockNo_8.EnforceUpperCase = False
        Me.txtStockNo_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_8.HasAssociateLabel = False
        Me.txtStockNo_8.Location = New System.Drawing.Point(520, 19)
        Me.txtStockNo_8.MaxLength = 6
        Me.txtStockNo_8.MoneyPrecision = 2
        Me.txtStockNo_8.Name = "txtStockNo_8"
        Me.txtStockNo_8.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_8.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_8.StripTabsFromClipboardText = True
        Me.txtStockNo_8.TabIndex = 7
        '
        'txtStockNo_7
        '
        Me.txtStockNo_7.AllowNegativeNumbers = False
        Me.txtStockNo_7.AssociateLabel = Nothing
        Me.txtStockNo_7.AssociateLabelAutoSize = False
        Me.txtStockNo_7.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_7.AssociateLabelPadding = 0
        Me.txtStockNo_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_7.AssociateLabelText = Nothing
        Me.txtStockNo_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_7.ChangeBackColorOnFocus = True
        Me.txtStockNo_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_7.Editable = True
        Me.txtStockNo_7.EnforceLowerCase = False
        Me.txtStockNo_7.EnforceNormalCase = False
        Me.txtStockNo_7.EnforceUpperCase = False
        Me.txtStockNo_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_7.HasAssociateLabel = False
        Me.txtStockNo_7.Location = New System.Drawing.Point(448, 19)
        Me.txtStockNo_7.MaxLength = 6
        Me.txtStockNo_7.MoneyPrecision = 2
        Me.txtStockNo_7.Name = "txtStockNo_7"
        Me.txtStockNo_7.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_7.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_7.StripTabsFromClipboardText = True
        Me.txtStockNo_7.TabIndex = 6
        '
        'txtStockNo_2
        '
        Me.txtStockNo_2.AllowNegativeNumbers = False
        Me.txtStockNo_2.AssociateLabel = Nothing
        Me.txtStockNo_2.AssociateLabelAutoSize = False
        Me.txtStockNo_2.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_2.AssociateLabelPadding = 0
        Me.txtStockNo_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_2.AssociateLabelText = Nothing
        Me.txtStockNo_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_2.ChangeBackColorOnFocus = True
        Me.txtStockNo_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_2.Editable = True
        Me.txtStockNo_2.EnforceLowerCase = False
        Me.txtStockNo_2.EnforceNormalCase = False
        Me.txtStockNo_2.EnforceUpperCase = False
        Me.txtStockNo_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_2.HasAssociateLabel = False
        Me.txtStockNo_2.Location = New System.Drawing.Point(88, 19)
        Me.txtStockNo_2.MaxLength = 6
        Me.txtStockNo_2.MoneyPrecision = 2
        Me.txtStockNo_2.Name = "txtStockNo_2"
        Me.txtStockNo_2.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_2.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_2.StripTabsFromClipboardText = True
        Me.txtStockNo_2.TabIndex = 1
        '
        'txtStockNo_1
        '
        Me.txtStockNo_1.AllowNegativeNumbers = False
        Me.txtStockNo_1.AssociateLabel = Nothing
        Me.txtStockNo_1.AssociateLabelAutoSize = False
        Me.txtStockNo_1.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo_1.AssociateLabelPadding = 0
        Me.txtStockNo_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition._Left
        Me.txtStockNo_1.AssociateLabelText = Nothing
        Me.txtStockNo_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo_1.ChangeBackColorOnFocus = True
        Me.txtStockNo_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec._WholeNumbers
        Me.txtStockNo_1.Editable = True
        Me.txtStockNo_1.EnforceLowerCase = False
        Me.txtStockNo_1.EnforceNormalCase = False
        Me.txtStockNo_1.EnforceUpperCase = False
        Me.txtStockNo_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo_1.HasAssociateLabel = False
        Me.txtStockNo_1.Location = New System.Drawing.Point(16, 19)
        Me.txtStockNo_1.MaxLength = 6
        Me.txtStockNo_1.MoneyPrecision = 2
        Me.txtStockNo_1.Name = "txtStockNo_1"
        Me.txtStockNo_1.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo_1.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo_1.StripTabsFromClipboardText = True
        Me.txtStockNo_1.TabIndex = 0
        '
        'ttTFNewItem
        '
        Me.ttTFNewItem.BackColor = System.Drawing.Color.Pink
        Me.ttTFNewItem.IsBalloon = True
        Me.ttTFNewItem.ShowAlways = True
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblCaption.Location = New System.Drawing.Point(282, 9)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(152, 13)
        Me.lblCaption.TabIndex = 5
        Me.lblCaption.Text = "SEARCH ADJUSTMENTS"
        '
        'colFY
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colFY.DefaultCellStyle = DataGridViewCellStyle5
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Visible = False
        Me.colFY.Width = 30
        '
        'colAdjSource
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colAdjSource.DefaultCellStyle = DataGridViewCellStyle6
        Me.colAdjSource.HeaderText = "Adjust Type"
        Me.colAdjSource.Name = "colAdjSource"
        Me.colAdjSource.ReadOnly = True
        Me.colAdjSource.Width = 40
        '
        'colStockNo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colStockNo.DefaultCellStyle = DataGridViewCellStyle7
        Me.colStockNo.HeaderText = "Stock"
        Me.colStockNo.Name = "colStockNo"
        Me.colStockNo.ReadOnly = True
        Me.colStockNo.Width = 60
        '
        'colStockDesc
        '
        Me.colStockDesc.HeaderText = "Stock Desc"
        Me.colStockDesc.Name = "colStockDesc"
        Me.colStockDesc.ReadOnly = True
        Me.colStockDesc.Width = 200
        '
        'colAdjQty
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdjQty.DefaultCellStyle = DataGridViewCellStyle8
        Me.colAdjQty.HeaderText = "Adj Qty"
        Me.colAdjQty.Name = "colAdjQty"
        Me.colAdjQty.ReadOnly = True
        Me.colAdjQty.Width = 40
        '
        'colAdjDate
        '
        Me.colAdjDate.HeaderText = "Adj Date"
        Me.colAdjDate.Name = "colAdjDate"
        Me.colAdjDate.ReadOnly = True
        Me.colAdjDate.Width = 80
        '
        'colWH
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colWH.DefaultCellStyle = DataGridViewCellStyle9
        Me.colWH.HeaderText = "WH"
        Me.colWH.Name = "colWH"
        Me.colWH.ReadOnly = True
        Me.colWH.Width = 30
        '
        'colOffsetWH
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colOffsetWH.DefaultCellStyle = DataGridViewCellStyle10
        Me.colOffsetWH.HeaderText = "Xfer WH"
        Me.colOffsetWH.Name = "colOffsetWH"
        Me.colOffsetWH.ReadOnly = True
        Me.colOffsetWH.Width = 40
        '
        'colAdjValue
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAdjValue.DefaultCellStyle = DataGridViewCellStyle11
        Me.colAdjValue.HeaderText = "Adj Value"
        Me.colAdjValue.Name = "colAdjValue"
        Me.colAdjValue.ReadOnly = True
        Me.colAdjValue.Width = 90
        '
        'colrDesc
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colrDesc.DefaultCellStyle = DataGridViewCellStyle12
        Me.colrDesc.HeaderText = "Adj Description"
        Me.colrDesc.Name = "colrDesc"
        Me.colrDesc.ReadOnly = True
        Me.colrDesc.Width = 250
        '
        'colAuditID
        '
        Me.colAuditID.HeaderText = "Audit ID"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = True
        Me.colAuditID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditID.Width = 50
        '
        'colAuditDate
        '
        Me.colAuditDate.HeaderText = "Audit Date"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = True
        Me.colAuditDate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAuditDate.Width = 80
        '
        'colAuditTime
        '
        Me.colAuditTime.HeaderText = "Time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = True
        Me.colAuditTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ucAdjustmentsSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Name = "ucAdjustmentsSearch"
        Me.Size = New System.Drawing.Size(783, 760)
        Me.pnlSearchResults.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsContext1.ResumeLayout(False)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.grpXferDirection.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpStockNo.ResumeLayout(False)
        Me.grpStockNo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAuditID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpAdjDateTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents dtpAdjDateFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents dtpAuditDtFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtWarehouse As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents grpStockNo As System.Windows.Forms.GroupBox
    Friend WithEvents txtStockNo_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtXFerWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpAuditDtTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents cmbWHTransferFlag As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents chkNoDesc As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbAdjustmentType As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents grpXferDirection As System.Windows.Forms.GroupBox
    Friend WithEvents cmsContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ttTFNewItem As System.Windows.Forms.ToolTip
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents tsmInspect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSearchParms As System.Windows.Forms.Label
    Friend WithEvents tsmChangeDescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOffsetWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdjValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colrDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
