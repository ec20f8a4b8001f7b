<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucOrdersSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTrackStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmChangeOrderItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBackorderAdjustment = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPoNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendorNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyOrd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyBor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyRcv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBalOnOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOnBackOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBackOrdersReceived = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
        Me.lblTotalOrdered = New System.Windows.Forms.Label()
        Me.lblOrderTax = New System.Windows.Forms.Label()
        Me.lblTotalReceived = New System.Windows.Forms.Label()
        Me.lblHandlingCharges = New System.Windows.Forms.Label()
        Me.lblOrderTotal = New System.Windows.Forms.Label()
        Me.lblTotalAddtlCost = New System.Windows.Forms.Label()
        Me.lblOrderCost = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblRemitAddress = New System.Windows.Forms.Label()
        Me.lblVendorAddress = New System.Windows.Forms.Label()
        Me.lblVendorName = New System.Windows.Forms.Label()
        Me.lblVendorNo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblOrderDescription = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtOrderNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.cmsContext1.SuspendLayout()
        Me.pnlSearchResults.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearchParms.SuspendLayout()
        Me.pnlAudit.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmInspectStock, Me.tsmTrackStock, Me.tsmCancelItem, Me.tsmChangeOrderItem, Me.tsmBackorderAdjustment})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(196, 114)
        '
        'tsmInspectStock
        '
        Me.tsmInspectStock.Name = "tsmInspectStock"
        Me.tsmInspectStock.Size = New System.Drawing.Size(195, 22)
        Me.tsmInspectStock.Text = "&Inspect stock"
        '
        'tsmTrackStock
        '
        Me.tsmTrackStock.Name = "tsmTrackStock"
        Me.tsmTrackStock.Size = New System.Drawing.Size(195, 22)
        Me.tsmTrackStock.Text = "&Track stock"
        '
        'tsmCancelItem
        '
        Me.tsmCancelItem.Name = "tsmCancelItem"
        Me.tsmCancelItem.Size = New System.Drawing.Size(195, 22)
        Me.tsmCancelItem.Text = "&Cancel order item"
        '
        'tsmChangeOrderItem
        '
        Me.tsmChangeOrderItem.Name = "tsmChangeOrderItem"
        Me.tsmChangeOrderItem.Size = New System.Drawing.Size(195, 22)
        Me.tsmChangeOrderItem.Text = "Change order item &line"
        '
        'tsmBackorderAdjustment
        '
        Me.tsmBackorderAdjustment.Name = "tsmBackorderAdjustment"
        Me.tsmBackorderAdjustment.Size = New System.Drawing.Size(195, 22)
        Me.tsmBackorderAdjustment.Text = "&Backorder adjustment"
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.grdSearchResults)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(4, 358)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(601, 249)
        Me.pnlSearchResults.TabIndex = 6
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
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
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colOrderNo, Me.colOrderDate, Me.colPoNo, Me.colVendorNo, Me.colVendorName, Me.colOrderDescription, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colItemCost, Me.colQtyOrd, Me.colOrderCost, Me.colQtyBor, Me.colQtyRcv, Me.colBalOnOrder, Me.colOnBackOrder, Me.colBackOrdersReceived, Me.Column1, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdSearchResults.ColumnType = QSSSystem.GUI.Controls.QSSGridNET.GridColumnType.gridDefaultCell
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.grdSearchResults.Location = New System.Drawing.Point(10, 10)
        Me.grdSearchResults.MultiSelect = False
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.ShowCellToolTips = False
        Me.grdSearchResults.Size = New System.Drawing.Size(581, 229)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 7
        Me.grdSearchResults.WordWrap = True
        '
        'colWH
        '
        Me.colWH.Frozen = True
        Me.colWH.HeaderText = "WH"
        Me.colWH.Name = "colWH"
        Me.colWH.ReadOnly = True
        Me.colWH.Visible = False
        Me.colWH.Width = 32
        '
        'colFY
        '
        Me.colFY.Frozen = True
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Visible = False
        Me.colFY.Width = 26
        '
        'colOrderNo
        '
        Me.colOrderNo.Frozen = True
        Me.colOrderNo.HeaderText = "Order No"
        Me.colOrderNo.Name = "colOrderNo"
        Me.colOrderNo.ReadOnly = True
        Me.colOrderNo.Visible = False
        Me.colOrderNo.Width = 56
        '
        'colOrderDate
        '
        Me.colOrderDate.Frozen = True
        Me.colOrderDate.HeaderText = "Order date"
        Me.colOrderDate.Name = "colOrderDate"
        Me.colOrderDate.ReadOnly = True
        Me.colOrderDate.Visible = False
        Me.colOrderDate.Width = 63
        '
        'colPoNo
        '
        Me.colPoNo.Frozen = True
        Me.colPoNo.HeaderText = "PO No"
        Me.colPoNo.Name = "colPoNo"
        Me.colPoNo.ReadOnly = True
        Me.colPoNo.Visible = False
        Me.colPoNo.Width = 45
        '
        'colVendorNo
        '
        Me.colVendorNo.Frozen = True
        Me.colVendorNo.HeaderText = "Vendor No"
        Me.colVendorNo.Name = "colVendorNo"
        Me.colVendorNo.ReadOnly = True
        Me.colVendorNo.Visible = False
        Me.colVendorNo.Width = 64
        '
        'colVendorName
        '
        Me.colVendorName.Frozen = True
        Me.colVendorName.HeaderText = "Vendor name"
        Me.colVendorName.Name = "colVendorName"
        Me.colVendorName.ReadOnly = True
        Me.colVendorName.Visible = False
        Me.colVendorName.Width = 76
        '
        'colOrderDescription
        '
        Me.colOrderDescription.Frozen = True
        Me.colOrderDescription.HeaderText = "Order description"
        Me.colOrderDescription.Name = "colOrderDescription"
        Me.colOrderDescription.ReadOnly = True
        Me.colOrderDescription.Visible = False
        Me.colOrderDescription.Width = 93
        '
        'colLine
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle4
        Me.colLine.Frozen = True
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.Width = 52
        '
        'colSkNo
        '
        Me.colSkNo.Frozen = True
        Me.colSkNo.HeaderText = "Sk No"
        Me.colSkNo.Name = "colSkNo"
        Me.colSkNo.ReadOnly = True
        Me.colSkNo.Width = 62
        '
        'colSkDescription
        '
        Me.colSkDescription.Frozen = True
        Me.colSkDescription.HeaderText = "Sk description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 99
        '
        'colItemCost
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCost.DefaultCellStyle = DataGridViewCellStyle5
        Me.colItemCost.HeaderText = "Order unit price"
        Me.colItemCost.Name = "colItemCost"
        Me.colItemCost.ReadOnly = True
        Me.colItemCost.Width = 75
        '
        'colQtyOrd
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyOrd.DefaultCellStyle = DataGridViewCellStyle6
        Me.colQtyOrd.HeaderText = "Original order Qty"
        Me.colQtyOrd.Name = "colQtyOrd"
        Me.colQtyOrd.ReadOnly = True
        Me.colQtyOrd.Width = 89
        '
        'colOrderCost
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOrderCost.DefaultCellStyle = DataGridViewCellStyle7
        Me.colOrderCost.HeaderText = "Net order cost"
        Me.colOrderCost.Name = "colOrderCost"
        Me.colOrderCost.ReadOnly = True
        Me.colOrderCost.Width = 91
        '
        'colQtyBor
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyBor.DefaultCellStyle = DataGridViewCellStyle8
        Me.colQtyBor.HeaderText = "Cancelled Qty"
        Me.colQtyBor.Name = "colQtyBor"
        Me.colQtyBor.ReadOnly = True
        Me.colQtyBor.Width = 90
        '
        'colQtyRcv
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyRcv.DefaultCellStyle = DataGridViewCellStyle9
        Me.colQtyRcv.HeaderText = "Received Qty"
        Me.colQtyRcv.Name = "colQtyRcv"
        Me.colQtyRcv.ReadOnly = True
        Me.colQtyRcv.Width = 89
        '
        'colBalOnOrder
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBalOnOrder.DefaultCellStyle = DataGridViewCellStyle10
        Me.colBalOnOrder.HeaderText = "Balance on order"
        Me.colBalOnOrder.Name = "colBalOnOrder"
        Me.colBalOnOrder.ReadOnly = True
        Me.colBalOnOrder.Width = 82
        '
        'colOnBackOrder
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOnBackOrder.DefaultCellStyle = DataGridViewCellStyle11
        Me.colOnBackOrder.HeaderText = "Backorders placed"
        Me.colOnBackOrder.Name = "colOnBackOrder"
        Me.colOnBackOrder.ReadOnly = True
        Me.colOnBackOrder.Width = 111
        '
        'colBackOrdersReceived
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBackOrdersReceived.DefaultCellStyle = DataGridViewCellStyle12
        Me.colBackOrdersReceived.HeaderText = "Backorders received"
        Me.colBackOrdersReceived.Name = "colBackOrdersReceived"
        Me.colBackOrdersReceived.ReadOnly = True
        Me.colBackOrdersReceived.Width = 119
        '
        'Column1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column1.HeaderText = "Backorders remaining"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 123
        '
        'colAddedBy
        '
        Me.colAddedBy.HeaderText = "Added by"
        Me.colAddedBy.Name = "colAddedBy"
        Me.colAddedBy.ReadOnly = True
        Me.colAddedBy.Width = 71
        '
        'colDateAdded
        '
        Me.colDateAdded.HeaderText = "Date added"
        Me.colDateAdded.Name = "colDateAdded"
        Me.colDateAdded.ReadOnly = True
        Me.colDateAdded.Width = 81
        '
        'colChangedBy
        '
        Me.colChangedBy.HeaderText = "Changed by"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.ReadOnly = True
        Me.colChangedBy.Width = 82
        '
        'colDateChanged
        '
        Me.colDateChanged.HeaderText = "Date changed"
        Me.colDateChanged.Name = "colDateChanged"
        Me.colDateChanged.ReadOnly = True
        Me.colDateChanged.Width = 92
        '
        'colTimeStamp
        '
        Me.colTimeStamp.HeaderText = "Time"
        Me.colTimeStamp.Name = "colTimeStamp"
        Me.colTimeStamp.ReadOnly = True
        Me.colTimeStamp.Width = 55
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Controls.Add(Me.lblTotalOrdered)
        Me.pnlSearchParms.Controls.Add(Me.lblOrderTax)
        Me.pnlSearchParms.Controls.Add(Me.lblTotalReceived)
        Me.pnlSearchParms.Controls.Add(Me.lblHandlingCharges)
        Me.pnlSearchParms.Controls.Add(Me.lblOrderTotal)
        Me.pnlSearchParms.Controls.Add(Me.lblTotalAddtlCost)
        Me.pnlSearchParms.Controls.Add(Me.lblOrderCost)
        Me.pnlSearchParms.Controls.Add(Me.Label17)
        Me.pnlSearchParms.Controls.Add(Me.Label16)
        Me.pnlSearchParms.Controls.Add(Me.Label15)
        Me.pnlSearchParms.Controls.Add(Me.Label14)
        Me.pnlSearchParms.Controls.Add(Me.Label13)
        Me.pnlSearchParms.Controls.Add(Me.lblRemitAddress)
        Me.pnlSearchParms.Controls.Add(Me.lblVendorAddress)
        Me.pnlSearchParms.Controls.Add(Me.lblVendorName)
        Me.pnlSearchParms.Controls.Add(Me.lblVendorNo)
        Me.pnlSearchParms.Controls.Add(Me.Label8)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.lblPONo)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.lblOrderDescription)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.txtOrderNo)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.lblOrderDate)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(3, 35)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(601, 317)
        Me.pnlSearchParms.TabIndex = 5
        '
        'pnlAudit
        '
        Me.pnlAudit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(13, 272)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(575, 40)
        Me.pnlAudit.TabIndex = 181
        '
        'lblLastChangedBy
        '
        Me.lblLastChangedBy.AutoSize = True
        Me.lblLastChangedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChangedBy.Location = New System.Drawing.Point(19, 22)
        Me.lblLastChangedBy.Name = "lblLastChangedBy"
        Me.lblLastChangedBy.Size = New System.Drawing.Size(84, 15)
        Me.lblLastChangedBy.TabIndex = 2
        Me.lblLastChangedBy.Tag = "Changed by:"
        Me.lblLastChangedBy.Text = "Changed by:"
        '
        'lblAddedBy
        '
        Me.lblAddedBy.AutoSize = True
        Me.lblAddedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddedBy.Location = New System.Drawing.Point(33, 7)
        Me.lblAddedBy.Name = "lblAddedBy"
        Me.lblAddedBy.Size = New System.Drawing.Size(70, 15)
        Me.lblAddedBy.TabIndex = 1
        Me.lblAddedBy.Tag = "Added by:"
        Me.lblAddedBy.Text = "Added by:"
        '
        'lblTotalOrdered
        '
        Me.lblTotalOrdered.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalOrdered.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOrdered.Location = New System.Drawing.Point(92, 256)
        Me.lblTotalOrdered.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalOrdered.Name = "lblTotalOrdered"
        Me.lblTotalOrdered.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalOrdered.TabIndex = 179
        Me.lblTotalOrdered.Tag = ""
        Me.lblTotalOrdered.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderTax
        '
        Me.lblOrderTax.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTax.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTax.Location = New System.Drawing.Point(92, 240)
        Me.lblOrderTax.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTax.Name = "lblOrderTax"
        Me.lblOrderTax.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderTax.TabIndex = 178
        Me.lblOrderTax.Tag = ""
        Me.lblOrderTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalReceived
        '
        Me.lblTotalReceived.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalReceived.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalReceived.Location = New System.Drawing.Point(300, 256)
        Me.lblTotalReceived.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalReceived.Name = "lblTotalReceived"
        Me.lblTotalReceived.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalReceived.TabIndex = 177
        Me.lblTotalReceived.Tag = ""
        Me.lblTotalReceived.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHandlingCharges
        '
        Me.lblHandlingCharges.BackColor = System.Drawing.Color.Transparent
        Me.lblHandlingCharges.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHandlingCharges.Location = New System.Drawing.Point(300, 240)
        Me.lblHandlingCharges.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHandlingCharges.Name = "lblHandlingCharges"
        Me.lblHandlingCharges.Size = New System.Drawing.Size(99, 13)
        Me.lblHandlingCharges.TabIndex = 176
        Me.lblHandlingCharges.Tag = ""
        Me.lblHandlingCharges.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderTotal
        '
        Me.lblOrderTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTotal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTotal.Location = New System.Drawing.Point(492, 256)
        Me.lblOrderTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTotal.Name = "lblOrderTotal"
        Me.lblOrderTotal.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderTotal.TabIndex = 175
        Me.lblOrderTotal.Tag = ""
        Me.lblOrderTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAddtlCost
        '
        Me.lblTotalAddtlCost.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAddtlCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAddtlCost.Location = New System.Drawing.Point(492, 240)
        Me.lblTotalAddtlCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalAddtlCost.Name = "lblTotalAddtlCost"
        Me.lblTotalAddtlCost.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalAddtlCost.TabIndex = 174
        Me.lblTotalAddtlCost.Tag = ""
        Me.lblTotalAddtlCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderCost
        '
        Me.lblOrderCost.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderCost.Location = New System.Drawing.Point(492, 223)
        Me.lblOrderCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderCost.Name = "lblOrderCost"
        Me.lblOrderCost.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderCost.TabIndex = 173
        Me.lblOrderCost.Tag = ""
        Me.lblOrderCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(430, 255)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 171
        Me.Label17.Text = "Order total :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(217, 255)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 13)
        Me.Label16.TabIndex = 170
        Me.Label16.Text = "Total received :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(10, 255)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 169
        Me.Label15.Text = "Total ordered :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(406, 239)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 168
        Me.Label14.Text = "Total addtl cost :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(430, 223)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 167
        Me.Label13.Text = "Order cost :"
        '
        'lblRemitAddress
        '
        Me.lblRemitAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRemitAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemitAddress.Location = New System.Drawing.Point(294, 113)
        Me.lblRemitAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRemitAddress.Name = "lblRemitAddress"
        Me.lblRemitAddress.Size = New System.Drawing.Size(258, 91)
        Me.lblRemitAddress.TabIndex = 166
        Me.lblRemitAddress.Text = "Remit address:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblVendorAddress
        '
        Me.lblVendorAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVendorAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorAddress.Location = New System.Drawing.Point(25, 113)
        Me.lblVendorAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorAddress.Name = "lblVendorAddress"
        Me.lblVendorAddress.Size = New System.Drawing.Size(258, 91)
        Me.lblVendorAddress.TabIndex = 165
        Me.lblVendorAddress.Text = "Vendor address:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.Location = New System.Drawing.Point(294, 90)
        Me.lblVendorName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Size = New System.Drawing.Size(76, 13)
        Me.lblVendorName.TabIndex = 164
        Me.lblVendorName.Tag = "Vendor name : "
        Me.lblVendorName.Text = "Vendor name :"
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(25, 90)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(67, 13)
        Me.lblVendorNo.TabIndex = 163
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No : "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(202, 239)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 162
        Me.Label8.Text = "Handling charges :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(29, 239)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 161
        Me.Label4.Text = "Order tax :"
        '
        'lblPONo
        '
        Me.lblPONo.AutoSize = True
        Me.lblPONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONo.Location = New System.Drawing.Point(325, 43)
        Me.lblPONo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPONo.Name = "lblPONo"
        Me.lblPONo.Size = New System.Drawing.Size(45, 13)
        Me.lblPONo.TabIndex = 160
        Me.lblPONo.Tag = "PO No : "
        Me.lblPONo.Text = "PO No :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 67)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 158
        Me.Label5.Tag = ""
        Me.Label5.Text = "Order Desc :"
        '
        'lblOrderDescription
        '
        Me.lblOrderDescription.AutoSize = True
        Me.lblOrderDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblOrderDescription.Location = New System.Drawing.Point(89, 64)
        Me.lblOrderDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDescription.Name = "lblOrderDescription"
        Me.lblOrderDescription.Size = New System.Drawing.Size(288, 16)
        Me.lblOrderDescription.TabIndex = 156
        Me.lblOrderDescription.Text = "........................................"
        Me.lblOrderDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Top
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Store_Multidigit_INT
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(95, 13)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(21, 21)
        Me.txtFY.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFY.StripTabsFromClipboardText = True
        Me.txtFY.TabIndex = 1
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(189, 15)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(120, 16)
        Me.lblWHName.TabIndex = 145
        Me.lblWHName.Text = "................"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "F&Y :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(314, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "&Order No :"
        '
        'txtOrderNo
        '
        Me.txtOrderNo.AllowNegativeNumbers = False
        Me.txtOrderNo.AssociateLabel = Nothing
        Me.txtOrderNo.AssociateLabelAutoSize = False
        Me.txtOrderNo.AssociateLabelHighlightOnFocus = False
        Me.txtOrderNo.AssociateLabelPadding = 0
        Me.txtOrderNo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Top
        Me.txtOrderNo.AssociateLabelText = Nothing
        Me.txtOrderNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOrderNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtOrderNo.ChangeBackColorOnFocus = True
        Me.txtOrderNo.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Store_Multidigit_INT
        Me.txtOrderNo.Editable = True
        Me.txtOrderNo.EnforceLowerCase = False
        Me.txtOrderNo.EnforceNormalCase = False
        Me.txtOrderNo.EnforceUpperCase = False
        Me.txtOrderNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNo.HasAssociateLabel = False
        Me.txtOrderNo.Location = New System.Drawing.Point(376, 12)
        Me.txtOrderNo.MaxLength = 6
        Me.txtOrderNo.MoneyPrecision = 2
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.Size = New System.Drawing.Size(51, 21)
        Me.txtOrderNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtOrderNo.StripTabsFromClipboardText = True
        Me.txtOrderNo.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "&WH :"
        '
        'txtWH
        '
        Me.txtWH.AllowNegativeNumbers = False
        Me.txtWH.AssociateLabel = Nothing
        Me.txtWH.AssociateLabelAutoSize = False
        Me.txtWH.AssociateLabelHighlightOnFocus = False
        Me.txtWH.AssociateLabelPadding = 0
        Me.txtWH.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Top
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Store_Multidigit_INT
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(162, 13)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(21, 21)
        Me.txtWH.StripTabsAndNewlinesFromClipboardText = False
        Me.txtWH.StripTabsFromClipboardText = True
        Me.txtWH.TabIndex = 3
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(36, 43)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(53, 13)
        Me.lblOrderDate.TabIndex = 148
        Me.lblOrderDate.Tag = "Order Dt :  "
        Me.lblOrderDate.Text = "Order Dt :"
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.LightGreen
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.StripAmpersands = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Stores help"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblCaption.Location = New System.Drawing.Point(255, 19)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(57, 13)
        Me.lblCaption.TabIndex = 7
        Me.lblCaption.Text = "SEARCH"
        '
        'ucOrdersSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "ucOrdersSearch"
        Me.Size = New System.Drawing.Size(608, 614)
        Me.cmsContext1.ResumeLayout(False)
        Me.pnlSearchResults.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmsContext1 As ContextMenuStrip
    Friend WithEvents tsmInspectStock As ToolStripMenuItem
    Friend WithEvents tsmTrackStock As ToolStripMenuItem
    Friend WithEvents pnlSearchResults As QSSSystem.GUI.Controls.QSSPanel
    Friend WithEvents grdSearchResults As QSSSystem.GUI.Controls.QSSGridNET
    Friend WithEvents pnlSearchParms As QSSSystem.GUI.Controls.QSSPanel
    Friend WithEvents pnlAudit As QSSSystem.GUI.Controls.QSSPanel
    Friend WithEvents lblLastChangedBy As Label
    Friend WithEvents lblAddedBy As Label
    Friend WithEvents lblTotalOrdered As Label
    Friend WithEvents lblOrderTax As Label
    Friend WithEvents lblTotalReceived As Label
    Friend WithEvents lblHandlingCharges As Label
    Friend WithEvents lblOrderTotal As Label
    Friend WithEvents lblTotalAddtlCost As Label
    Friend WithEvents lblOrderCost As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents lblRemitAddress As Label
    Friend WithEvents lblVendorAddress As Label
    Friend WithEvents lblVendorName As Label
    Friend WithEvents lblVendorNo As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblPONo As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblOrderDescription As Label
    Friend WithEvents txtFY As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents lblWHName As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtOrderNo As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtWH As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents lblOrderDate As Label
    Friend WithEvents tsmCancelItem As ToolStripMenuItem
    Friend WithEvents tsmChangeOrderItem As ToolStripMenuItem
    Friend WithEvents tsmBackorderAdjustment As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblCaption As Label
    Friend WithEvents colWH As DataGridViewTextBoxColumn
    Friend WithEvents colFY As DataGridViewTextBoxColumn
    Friend WithEvents colOrderNo As DataGridViewTextBoxColumn
    Friend WithEvents colOrderDate As DataGridViewTextBoxColumn
    Friend WithEvents colPoNo As DataGridViewTextBoxColumn
    Friend WithEvents colVendorNo As DataGridViewTextBoxColumn
    Friend WithEvents colVendorName As DataGridViewTextBoxColumn
    Friend WithEvents colOrderDescription As DataGridViewTextBoxColumn
    Friend WithEvents colLine As DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As DataGridViewTextBoxColumn
    Friend WithEvents colItemCost As DataGridViewTextBoxColumn
    Friend WithEvents colQtyOrd As DataGridViewTextBoxColumn
    Friend WithEvents colOrderCost As DataGridViewTextBoxColumn
    Friend WithEvents colQtyBor As DataGridViewTextBoxColumn
    Friend WithEvents colQtyRcv As DataGridViewTextBoxColumn
    Friend WithEvents colBalOnOrder As DataGridViewTextBoxColumn
    Friend WithEvents colOnBackOrder As DataGridViewTextBoxColumn
    Friend WithEvents colBackOrdersReceived As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As DataGridViewTextBoxColumn
End Class
