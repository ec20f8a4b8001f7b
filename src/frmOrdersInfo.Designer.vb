Partial Class frmOrdersInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdersInfo))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.QssPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTax = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHandlingCharge = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblOrderTax = New System.Windows.Forms.Label()
        Me.lblOrderTotal = New System.Windows.Forms.Label()
        Me.lblTotalAddtlCost = New System.Windows.Forms.Label()
        Me.lblOrderCost = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.tsmIssueItemsGridPanel = New System.Windows.Forms.ToolStrip()
        Me.tsbRemoveIssueOrOrderItemLine = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearUnsavedIssueOrOrderItems = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbIssueOrOrderItemGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendorNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCommitStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUOI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotalCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnStockLookup = New System.Windows.Forms.Button()
        Me.lblUOO = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblStockDesc = New System.Windows.Forms.Label()
        Me.lblOrderItemCost = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUnitPrice = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtQtyOrdered = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtStockNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.tsAddItemPanel = New System.Windows.Forms.ToolStrip()
        Me.tsbAddItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator_4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblVendorNo = New System.Windows.Forms.Label()
        Me.lblVendorName = New System.Windows.Forms.Label()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.lblOrderDescription = New System.Windows.Forms.Label()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmTrackStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.QssPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tsmIssueItemsGridPanel.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tsAddItemPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.cmsContext1.SuspendLayout()
        Me.SuspendLayout()
        '
        'QssPanel1
        '
        Me.QssPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QssPanel1.BackColor = System.Drawing.Color.Silver
        Me.QssPanel1.BorderColor = System.Drawing.Color.Black
        Me.QssPanel1.Controls.Add(Me.Label3)
        Me.QssPanel1.Controls.Add(Me.txtTax)
        Me.QssPanel1.Controls.Add(Me.Label2)
        Me.QssPanel1.Controls.Add(Me.txtHandlingCharge)
        Me.QssPanel1.Controls.Add(Me.lblOrderTax)
        Me.QssPanel1.Controls.Add(Me.lblOrderTotal)
        Me.QssPanel1.Controls.Add(Me.lblTotalAddtlCost)
        Me.QssPanel1.Controls.Add(Me.lblOrderCost)
        Me.QssPanel1.Controls.Add(Me.Label17)
        Me.QssPanel1.Controls.Add(Me.Label14)
        Me.QssPanel1.Controls.Add(Me.Label13)
        Me.QssPanel1.Controls.Add(Me.Label8)
        Me.QssPanel1.Controls.Add(Me.GroupBox3)
        Me.QssPanel1.Controls.Add(Me.GroupBox2)
        Me.QssPanel1.Controls.Add(Me.GroupBox1)
        Me.QssPanel1.Curvature = 10
        Me.QssPanel1.Location = New System.Drawing.Point(12, 81)
        Me.QssPanel1.Name = "QssPanel1"
        Me.QssPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.QssPanel1.Size = New System.Drawing.Size(717, 587)
        Me.QssPanel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(151, 539)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 267
        Me.Label3.Text = "Tax amt :"
        '
        'txtTax
        '
        Me.txtTax.AllowNegativeNumbers = False
        Me.txtTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTax.AssociateLabel = Nothing
        Me.txtTax.AssociateLabelAutoSize = False
        Me.txtTax.AssociateLabelHighlightOnFocus = False
        Me.txtTax.AssociateLabelPadding = 0
        Me.txtTax.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtTax.AssociateLabelText = Nothing
        Me.txtTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTax.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTax.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTax.ChangeBackColorOnFocus = True
        Me.txtTax.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.CurrencyText
        Me.txtTax.Editable = True
        Me.txtTax.EnforceLowerCase = False
        Me.txtTax.EnforceNormalCase = False
        Me.txtTax.EnforceUpperCase = False
        Me.txtTax.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTax.HasAssociateLabel = False
        Me.txtTax.Location = New System.Drawing.Point(58, 535)
        Me.txtTax.MaxLength = 12
        Me.txtTax.MoneyPrecision = 4
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(90, 21)
        Me.txtTax.StripTabsAndNewlinesFromClipboardText = True
        Me.txtTax.StripTabsFromClipboardText = True
        Me.txtTax.TabIndex = 1
        Me.txtTax.TabStop = False
        Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 539)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 265
        Me.Label2.Text = "Tax % :"
        '
        'txtHandlingCharge
        '
        Me.txtHandlingCharge.AllowNegativeNumbers = False
        Me.txtHandlingCharge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHandlingCharge.AssociateLabel = Nothing
        Me.txtHandlingCharge.AssociateLabelAutoSize = False
        Me.txtHandlingCharge.AssociateLabelHighlightOnFocus = False
        Me.txtHandlingCharge.AssociateLabelPadding = 0
        Me.txtHandlingCharge.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtHandlingCharge.AssociateLabelText = Nothing
        Me.txtHandlingCharge.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHandlingCharge.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHandlingCharge.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtHandlingCharge.ChangeBackColorOnFocus = True
        Me.txtHandlingCharge.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.CurrencyText
        Me.txtHandlingCharge.Editable = True
        Me.txtHandlingCharge.EnforceLowerCase = False
        Me.txtHandlingCharge.EnforceNormalCase = False
        Me.txtHandlingCharge.EnforceUpperCase = False
        Me.txtHandlingCharge.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHandlingCharge.HasAssociateLabel = False
        Me.txtHandlingCharge.Location = New System.Drawing.Point(406, 535)
        Me.txtHandlingCharge.MaxLength = 12
        Me.txtHandlingCharge.MoneyPrecision = 2
        Me.txtHandlingCharge.Name = "txtHandlingCharge"
        Me.txtHandlingCharge.Size = New System.Drawing.Size(90, 21)
        Me.txtHandlingCharge.StripTabsAndNewlinesFromClipboardText = True
        Me.txtHandlingCharge.StripTabsFromClipboardText = True
        Me.txtHandlingCharge.TabIndex = 2
        Me.txtHandlingCharge.TabStop = False
        Me.txtHandlingCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOrderTax
        '
        Me.lblOrderTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrderTax.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOrderTax.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTax.Location = New System.Drawing.Point(202, 539)
        Me.lblOrderTax.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTax.Name = "lblOrderTax"
        Me.lblOrderTax.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderTax.TabIndex = 260
        Me.lblOrderTax.Tag = ""
        Me.lblOrderTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderTotal
        '
        Me.lblOrderTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrderTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOrderTotal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTotal.Location = New System.Drawing.Point(605, 559)
        Me.lblOrderTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTotal.Name = "lblOrderTotal"
        Me.lblOrderTotal.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderTotal.TabIndex = 258
        Me.lblOrderTotal.Tag = ""
        Me.lblOrderTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAddtlCost
        '
        Me.lblTotalAddtlCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalAddtlCost.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAddtlCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalAddtlCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAddtlCost.Location = New System.Drawing.Point(605, 539)
        Me.lblTotalAddtlCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalAddtlCost.Name = "lblTotalAddtlCost"
        Me.lblTotalAddtlCost.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalAddtlCost.TabIndex = 257
        Me.lblTotalAddtlCost.Tag = ""
        Me.lblTotalAddtlCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderCost
        '
        Me.lblOrderCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrderCost.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOrderCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderCost.Location = New System.Drawing.Point(605, 519)
        Me.lblOrderCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderCost.Name = "lblOrderCost"
        Me.lblOrderCost.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderCost.TabIndex = 256
        Me.lblOrderCost.Tag = ""
        Me.lblOrderCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(543, 559)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 255
        Me.Label17.Text = "Order total :"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(519, 539)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 254
        Me.Label14.Text = "Total addtl cost :"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(543, 519)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 253
        Me.Label13.Text = "Order cost :"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(307, 539)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 252
        Me.Label8.Text = "Handling charges :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.tsmIssueItemsGridPanel)
        Me.GroupBox3.Controls.Add(Me.grdSearchResults)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 221)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(697, 285)
        Me.GroupBox3.TabIndex = 250
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Order items"
        '
        'tsmIssueItemsGridPanel
        '
        Me.tsmIssueItemsGridPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbRemoveIssueOrOrderItemLine, Me.ToolStripSeparator_1, Me.tsbClearUnsavedIssueOrOrderItems, Me.ToolStripSeparator_3, Me.tsbIssueOrOrderItemGridOutput})
        Me.tsmIssueItemsGridPanel.Location = New System.Drawing.Point(3, 16)
        Me.tsmIssueItemsGridPanel.Name = "tsmIssueItemsGridPanel"
        Me.tsmIssueItemsGridPanel.Size = New System.Drawing.Size(691, 25)
        Me.tsmIssueItemsGridPanel.TabIndex = 264
        Me.tsmIssueItemsGridPanel.Text = "ToolStrip1"
        '
        'tsbRemoveIssueOrOrderItemLine
        '
        Me.tsbRemoveIssueOrOrderItemLine.Image = CType(resources.GetObject("tsbRemoveIssueOrOrderItemLine.Image"), System.Drawing.Image)
        Me.tsbRemoveIssueOrOrderItemLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemoveIssueOrOrderItemLine.Name = "tsbRemoveIssueOrOrderItemLine"
        Me.tsbRemoveIssueOrOrderItemLine.Size = New System.Drawing.Size(238, 22)
        Me.tsbRemoveIssueOrOrderItemLine.Text = "Remove order item line [Ctrl + Alt +  F8]"
        '
        'ToolStripSeparator_1
        '
        Me.ToolStripSeparator_1.Name = "ToolStripSeparator_1"
        Me.ToolStripSeparator_1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbClearUnsavedIssueOrOrderItems
        '
        Me.tsbClearUnsavedIssueOrOrderItems.Image = CType(resources.GetObject("tsbClearUnsavedIssueOrOrderItems.Image"), System.Drawing.Image)
        Me.tsbClearUnsavedIssueOrOrderItems.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearUnsavedIssueOrOrderItems.Name = "tsbClearUnsavedIssueOrOrderItems"
        Me.tsbClearUnsavedIssueOrOrderItems.Size = New System.Drawing.Size(263, 22)
        Me.tsbClearUnsavedIssueOrOrderItems.Text = "Remove all order item lines [Alt + Shift +  F1]"
        '
        'ToolStripSeparator_3
        '
        Me.ToolStripSeparator_3.Name = "ToolStripSeparator_3"
        Me.ToolStripSeparator_3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbIssueOrOrderItemGridOutput
        '
        Me.tsbIssueOrOrderItemGridOutput.Image = CType(resources.GetObject("tsbIssueOrOrderItemGridOutput.Image"), System.Drawing.Image)
        Me.tsbIssueOrOrderItemGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbIssueOrOrderItemGridOutput.Name = "tsbIssueOrOrderItemGridOutput"
        Me.tsbIssueOrOrderItemGridOutput.Size = New System.Drawing.Size(181, 20)
        Me.tsbIssueOrOrderItemGridOutput.Text = "&Grid output[Alt + Shift + F11]"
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
        Me.grdSearchResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colIssueNo, Me.colIssueDate, Me.colIssueDescription, Me.colVendorNo, Me.colVendorName, Me.colLine, Me.colCommitStatus, Me.colSkNo, Me.colSkDescription, Me.colUOI, Me.colQtyIssued, Me.colIssueUnitPrice, Me.colTotalCost, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdSearchResults.ColumnType = QSSSystem.GUI.Controls.QSSGridNET.GridColumnType.[Default]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.Editable = False
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSearchResults.FileSaveLocation = Nothing
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = False
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.grdSearchResults.Location = New System.Drawing.Point(9, 44)
        Me.grdSearchResults.MultiSelect = False
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.Size = New System.Drawing.Size(677, 235)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 8
        Me.grdSearchResults.TabStop = False
        Me.grdSearchResults.WordWrap = True
        '
        'colWH
        '
        Me.colWH.HeaderText = "WH"
        Me.colWH.Name = "colWH"
        Me.colWH.ReadOnly = True
        Me.colWH.Visible = False
        Me.colWH.Width = 27
        '
        'colFY
        '
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Visible = False
        Me.colFY.Width = 27
        '
        'colIssueNo
        '
        Me.colIssueNo.HeaderText = "Order No"
        Me.colIssueNo.Name = "colIssueNo"
        Me.colIssueNo.ReadOnly = True
        Me.colIssueNo.Visible = False
        Me.colIssueNo.Width = 69
        '
        'colIssueDate
        '
        Me.colIssueDate.HeaderText = "Order date"
        Me.colIssueDate.Name = "colIssueDate"
        Me.colIssueDate.ReadOnly = True
        Me.colIssueDate.Visible = False
        Me.colIssueDate.Width = 83
        '
        'colIssueDescription
        '
        Me.colIssueDescription.HeaderText = "Order description"
        Me.colIssueDescription.Name = "colIssueDescription"
        Me.colIssueDescription.ReadOnly = True
        Me.colIssueDescription.Visible = False
        Me.colIssueDescription.Width = 132
        '
        'colVendorNo
        '
        Me.colVendorNo.HeaderText = "Vendor No"
        Me.colVendorNo.Name = "colVendorNo"
        Me.colVendorNo.ReadOnly = True
        Me.colVendorNo.Visible = False
        Me.colVendorNo.Width = 76
        '
        'colVendorName
        '
        Me.colVendorName.HeaderText = "Vendor name"
        Me.colVendorName.Name = "colVendorName"
        Me.colVendorName.ReadOnly = True
        Me.colVendorName.Visible = False
        Me.colVendorName.Width = 90
        '
        'colLine
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle5
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.Width = 60
        '
        'colCommitStatus
        '
        Me.colCommitStatus.HeaderText = "Commit status"
        Me.colCommitStatus.Name = "colCommitStatus"
        Me.colCommitStatus.ReadOnly = True
        Me.colCommitStatus.Visible = False
        Me.colCommitStatus.Width = 123
        '
        'colSkNo
        '
        Me.colSkNo.HeaderText = "Stock No"
        Me.colSkNo.Name = "colSkNo"
        Me.colSkNo.ReadOnly = True
        Me.colSkNo.Width = 69
        '
        'colSkDescription
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSkDescription.DefaultCellStyle = DataGridViewCellStyle6
        Me.colSkDescription.HeaderText = "Stock description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 138
        '
        'colUOI
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colUOI.DefaultCellStyle = DataGridViewCellStyle7
        Me.colUOI.HeaderText = "UOO"
        Me.colUOI.Name = "colUOI"
        Me.colUOI.ReadOnly = True
        Me.colUOI.Width = 53
        '
        'colQtyIssued
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyIssued.DefaultCellStyle = DataGridViewCellStyle8
        Me.colQtyIssued.HeaderText = "Qty ordered"
        Me.colQtyIssued.Name = "colQtyIssued"
        Me.colQtyIssued.ReadOnly = True
        '
        'colIssueUnitPrice
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIssueUnitPrice.DefaultCellStyle = DataGridViewCellStyle9
        Me.colIssueUnitPrice.HeaderText = "Unit price"
        Me.colIssueUnitPrice.Name = "colIssueUnitPrice"
        Me.colIssueUnitPrice.ReadOnly = True
        Me.colIssueUnitPrice.Width = 94
        '
        'colTotalCost
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotalCost.DefaultCellStyle = DataGridViewCellStyle10
        Me.colTotalCost.HeaderText = "Cost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.ReadOnly = True
        Me.colTotalCost.Width = 60
        '
        'colAddedBy
        '
        Me.colAddedBy.HeaderText = "Added by"
        Me.colAddedBy.Name = "colAddedBy"
        Me.colAddedBy.ReadOnly = True
        Me.colAddedBy.Width = 69
        '
        'colDateAdded
        '
        Me.colDateAdded.HeaderText = "Date added"
        Me.colDateAdded.Name = "colDateAdded"
        Me.colDateAdded.ReadOnly = True
        Me.colDateAdded.Width = 94
        '
        'colChangedBy
        '
        Me.colChangedBy.HeaderText = "Changed by"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.ReadOnly = True
        Me.colChangedBy.Width = 81
        '
        'colDateChanged
        '
        Me.colDateChanged.HeaderText = "Date changed"
        Me.colDateChanged.Name = "colDateChanged"
        Me.colDateChanged.ReadOnly = True
        Me.colDateChanged.Width = 106
        '
        'colTimeStamp
        '
        Me.colTimeStamp.HeaderText = "Time"
        Me.colTimeStamp.Name = "colTimeStamp"
        Me.colTimeStamp.ReadOnly = True
        Me.colTimeStamp.Width = 60
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnStockLookup)
        Me.GroupBox2.Controls.Add(Me.lblUOO)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.lblStockDesc)
        Me.GroupBox2.Controls.Add(Me.lblOrderItemCost)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtUnitPrice)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtQtyOrdered)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.txtStockNo)
        Me.GroupBox2.Controls.Add(Me.tsAddItemPanel)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(694, 117)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Order item entry"
        '
        'btnStockLookup
        '
        Me.btnStockLookup.CausesValidation = False
        Me.btnStockLookup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockLookup.ForeColor = System.Drawing.Color.Blue
        Me.btnStockLookup.Location = New System.Drawing.Point(6, 68)
        Me.btnStockLookup.Name = "btnStockLookup"
        Me.btnStockLookup.Size = New System.Drawing.Size(28, 23)
        Me.btnStockLookup.TabIndex = 280
        Me.btnStockLookup.TabStop = False
        Me.btnStockLookup.Text = "L"
        Me.btnStockLookup.UseVisualStyleBackColor = True
        '
        'lblUOO
        '
        Me.lblUOO.BackColor = System.Drawing.Color.Transparent
        Me.lblUOO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUOO.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOO.Location = New System.Drawing.Point(436, 73)
        Me.lblUOO.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUOO.Name = "lblUOO"
        Me.lblUOO.Size = New System.Drawing.Size(99, 13)
        Me.lblUOO.TabIndex = 279
        Me.lblUOO.Tag = ""
        Me.lblUOO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(433, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 13)
        Me.Label38.TabIndex = 278
        Me.Label38.Text = "UOO Desc"
        '
        'lblStockDesc
        '
        Me.lblStockDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblStockDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStockDesc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStockDesc.Location = New System.Drawing.Point(106, 95)
        Me.lblStockDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStockDesc.Name = "lblStockDesc"
        Me.lblStockDesc.Size = New System.Drawing.Size(378, 13)
        Me.lblStockDesc.TabIndex = 277
        Me.lblStockDesc.Tag = ""
        Me.lblStockDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderItemCost
        '
        Me.lblOrderItemCost.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderItemCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOrderItemCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderItemCost.Location = New System.Drawing.Point(308, 73)
        Me.lblOrderItemCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderItemCost.Name = "lblOrderItemCost"
        Me.lblOrderItemCost.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderItemCost.TabIndex = 275
        Me.lblOrderItemCost.Tag = ""
        Me.lblOrderItemCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(52, 95)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 13)
        Me.Label23.TabIndex = 276
        Me.Label23.Text = "Desc :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(379, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 274
        Me.Label1.Text = "Cost"
        '
        'txtUnitPrice
        '
        Me.txtUnitPrice.AllowNegativeNumbers = False
        Me.txtUnitPrice.AssociateLabel = Nothing
        Me.txtUnitPrice.AssociateLabelAutoSize = False
        Me.txtUnitPrice.AssociateLabelHighlightOnFocus = False
        Me.txtUnitPrice.AssociateLabelPadding = 0
        Me.txtUnitPrice.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtUnitPrice.AssociateLabelText = Nothing
        Me.txtUnitPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitPrice.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitPrice.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitPrice.ChangeBackColorOnFocus = True
        Me.txtUnitPrice.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.CurrencyText
        Me.txtUnitPrice.Editable = True
        Me.txtUnitPrice.EnforceLowerCase = False
        Me.txtUnitPrice.EnforceNormalCase = False
        Me.txtUnitPrice.EnforceUpperCase = False
        Me.txtUnitPrice.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitPrice.HasAssociateLabel = False
        Me.txtUnitPrice.Location = New System.Drawing.Point(199, 68)
        Me.txtUnitPrice.MaxLength = 12
        Me.txtUnitPrice.MoneyPrecision = 4
        Me.txtUnitPrice.Name = "txtUnitPrice"
        Me.txtUnitPrice.Size = New System.Drawing.Size(90, 21)
        Me.txtUnitPrice.StripTabsAndNewlinesFromClipboardText = True
        Me.txtUnitPrice.StripTabsFromClipboardText = True
        Me.txtUnitPrice.TabIndex = 2
        Me.txtUnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(216, 52)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 13)
        Me.Label36.TabIndex = 272
        Me.Label36.Text = "Unit Price"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(123, 52)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 271
        Me.Label32.Text = "Qty to order"
        '
        'txtQtyOrdered
        '
        Me.txtQtyOrdered.AllowNegativeNumbers = False
        Me.txtQtyOrdered.AssociateLabel = Nothing
        Me.txtQtyOrdered.AssociateLabelAutoSize = False
        Me.txtQtyOrdered.AssociateLabelHighlightOnFocus = False
        Me.txtQtyOrdered.AssociateLabelPadding = 0
        Me.txtQtyOrdered.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtQtyOrdered.AssociateLabelText = Nothing
        Me.txtQtyOrdered.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyOrdered.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyOrdered.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyOrdered.ChangeBackColorOnFocus = True
        Me.txtQtyOrdered.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.IntegerText
        Me.txtQtyOrdered.Editable = True
        Me.txtQtyOrdered.EnforceLowerCase = False
        Me.txtQtyOrdered.EnforceNormalCase = False
        Me.txtQtyOrdered.EnforceUpperCase = False
        Me.txtQtyOrdered.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyOrdered.HasAssociateLabel = False
        Me.txtQtyOrdered.Location = New System.Drawing.Point(106, 68)
        Me.txtQtyOrdered.MaxLength = 10
        Me.txtQtyOrdered.MoneyPrecision = 2
        Me.txtQtyOrdered.Name = "txtQtyOrdered"
        Me.txtQtyOrdered.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyOrdered.StripTabsAndNewlinesFromClipboardText = True
        Me.txtQtyOrdered.StripTabsFromClipboardText = True
        Me.txtQtyOrdered.TabIndex = 1
        Me.txtQtyOrdered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(39, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 270
        Me.Label30.Text = "Stock No"
        '
        'txtStockNo
        '
        Me.txtStockNo.AllowDrop = True
        Me.txtStockNo.AllowNegativeNumbers = False
        Me.txtStockNo.AssociateLabel = Nothing
        Me.txtStockNo.AssociateLabelAutoSize = False
        Me.txtStockNo.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo.AssociateLabelPadding = 0
        Me.txtStockNo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.txtStockNo.AssociateLabelText = Nothing
        Me.txtStockNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo.ChangeBackColorOnFocus = True
        Me.txtStockNo.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.IntegerText
        Me.txtStockNo.Editable = True
        Me.txtStockNo.EnforceLowerCase = False
        Me.txtStockNo.EnforceNormalCase = False
        Me.txtStockNo.EnforceUpperCase = False
        Me.txtStockNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo.HasAssociateLabel = False
        Me.txtStockNo.Location = New System.Drawing.Point(40, 68)
        Me.txtStockNo.MaxLength = 6
        Me.txtStockNo.MoneyPrecision = 2
        Me.txtStockNo.Name = "txtStockNo"
        Me.txtStockNo.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo.StripTabsAndNewlinesFromClipboardText = True
        Me.txtStockNo.StripTabsFromClipboardText = True
        Me.txtStockNo.TabIndex = 0
        '
        'tsAddItemPanel
        '
        Me.tsAddItemPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddItem, Me.ToolStripSeparator_2, Me.tsbClearItem, Me.ToolStripSeparator_4})
        Me.tsAddItemPanel.Location = New System.Drawing.Point(3, 16)
        Me.tsAddItemPanel.Name = "tsAddItemPanel"
        Me.tsAddItemPanel.Size = New System.Drawing.Size(688, 25)
        Me.tsAddItemPanel.TabIndex = 263
        Me.tsAddItemPanel.Text = "ToolStrip1"
        '
        'tsbAddItem
        '
        Me.tsbAddItem.Image = CType(resources.GetObject("tsbAddItem.Image"), System.Drawing.Image)
        Me.tsbAddItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddItem.Name = "tsbAddItem"
        Me.tsbAddItem.Size = New System.Drawing.Size(145, 22)
        Me.tsbAddItem.Text = "Add order item [Enter]"
        Me.tsbAddItem.ToolTipText = "Add issue item [Enter]"
        '
        'ToolStripSeparator_2
        '
        Me.ToolStripSeparator_2.Name = "ToolStripSeparator_2"
        Me.ToolStripSeparator_2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbClearItem
        '
        Me.tsbClearItem.Image = CType(resources.GetObject("tsbClearItem.Image"), System.Drawing.Image)
        Me.tsbClearItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearItem.Name = "tsbClearItem"
        Me.tsbClearItem.Size = New System.Drawing.Size(221, 22)
        Me.tsbClearItem.Text = "Clear order item info [Ctrl + Alt + F1]"
        '
        'ToolStripSeparator_4
        '
        Me.ToolStripSeparator_4.Name = "ToolStripSeparator_4"
        Me.ToolStripSeparator_4.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblVendorNo)
        Me.GroupBox1.Controls.Add(Me.lblVendorName)
        Me.GroupBox1.Controls.Add(Me.lblPONo)
        Me.GroupBox1.Controls.Add(Me.lblOrderDescription)
        Me.GroupBox1.Controls.Add(Me.lblOrderNo)
        Me.GroupBox1.Controls.Add(Me.lblFY)
        Me.GroupBox1.Controls.Add(Me.lblWH)
        Me.GroupBox1.Controls.Add(Me.lblOrderDate)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(694, 79)
        Me.GroupBox1.TabIndex = 248
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Order header"
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(10, 56)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(67, 13)
        Me.lblVendorNo.TabIndex = 175
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No : "
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.Location = New System.Drawing.Point(209, 56)
        Me.lblVendorName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Size = New System.Drawing.Size(76, 13)
        Me.lblVendorName.TabIndex = 176
        Me.lblVendorName.Tag = "Vendor name : "
        Me.lblVendorName.Text = "Vendor name :"
        '
        'lblPONo
        '
        Me.lblPONo.AutoSize = True
        Me.lblPONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONo.Location = New System.Drawing.Point(569, 16)
        Me.lblPONo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPONo.Name = "lblPONo"
        Me.lblPONo.Size = New System.Drawing.Size(45, 13)
        Me.lblPONo.TabIndex = 174
        Me.lblPONo.Tag = "PO No : "
        Me.lblPONo.Text = "PO No :"
        '
        'lblOrderDescription
        '
        Me.lblOrderDescription.AutoSize = True
        Me.lblOrderDescription.Location = New System.Drawing.Point(6, 36)
        Me.lblOrderDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDescription.Name = "lblOrderDescription"
        Me.lblOrderDescription.Size = New System.Drawing.Size(67, 13)
        Me.lblOrderDescription.TabIndex = 170
        Me.lblOrderDescription.Tag = "Order Desc : "
        Me.lblOrderDescription.Text = "Order Desc :"
        '
        'lblOrderNo
        '
        Me.lblOrderNo.AutoSize = True
        Me.lblOrderNo.Location = New System.Drawing.Point(229, 16)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(56, 13)
        Me.lblOrderNo.TabIndex = 172
        Me.lblOrderNo.Tag = "Order No : "
        Me.lblOrderNo.Text = "Order No :"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(47, 16)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(26, 13)
        Me.lblFY.TabIndex = 169
        Me.lblFY.Tag = "FY : "
        Me.lblFY.Text = "FY :"
        '
        'lblWH
        '
        Me.lblWH.AutoSize = True
        Me.lblWH.Location = New System.Drawing.Point(94, 16)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(32, 13)
        Me.lblWH.TabIndex = 171
        Me.lblWH.Tag = "WH : "
        Me.lblWH.Text = "WH :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(426, 16)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(53, 13)
        Me.lblOrderDate.TabIndex = 173
        Me.lblOrderDate.Tag = "Order Dt :  "
        Me.lblOrderDate.Text = "Order Dt :"
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmInspectStock, Me.csmTrackStock})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(144, 48)
        '
        'csmInspectStock
        '
        Me.csmInspectStock.Name = "csmInspectStock"
        Me.csmInspectStock.Size = New System.Drawing.Size(143, 22)
        Me.csmInspectStock.Text = "&Inspect stock"
        '
        'csmTrackStock
        '
        Me.csmTrackStock.Name = "csmTrackStock"
        Me.csmTrackStock.Size = New System.Drawing.Size(143, 22)
        Me.csmTrackStock.Text = "&Track stock"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmOrdersInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(741, 700)
        Me.Controls.Add(Me.QssPanel1)
        Me.Name = "frmOrdersInfo"
        Me.ShowInTaskbar = False
        Me.Text = "Orders Maintenance"
        Me.Controls.SetChildIndex(Me.QssPanel1, 0)
        Me.QssPanel1.ResumeLayout(False)
        Me.QssPanel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tsmIssueItemsGridPanel.ResumeLayout(False)
        Me.tsmIssueItemsGridPanel.PerformLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tsAddItemPanel.ResumeLayout(False)
        Me.tsAddItemPanel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsContext1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents QssPanel1 As QSSSystem.GUI.Controls.QSSPanel

End Class
