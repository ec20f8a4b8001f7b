<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteReceipts
    Inherits frmMasterfileMaintenanceFormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.TeltanorPanel2 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdReceipts = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colROrderDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRPoNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRVendorNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBackOrderQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyRcv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyDmg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBORecd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReceiptValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReceiptDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.chkSelectAll = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkDeleteBO = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblSkDesc = New System.Windows.Forms.Label()
        Me.lblSkNo = New System.Windows.Forms.Label()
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
        Me.TeltanorPanel2.SuspendLayout()
        CType(Me.grdReceipts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TeltanorPanel1.SuspendLayout()
        Me.cmsContext1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel2
        '
        Me.TeltanorPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel2.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel2.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel2.Controls.Add(Me.grdReceipts)
        Me.TeltanorPanel2.Curvature = 10
        Me.TeltanorPanel2.Location = New System.Drawing.Point(0, 332)
        Me.TeltanorPanel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TeltanorPanel2.Name = "TeltanorPanel2"
        Me.TeltanorPanel2.Padding = New System.Windows.Forms.Padding(15, 15, 15, 15)
        Me.TeltanorPanel2.Size = New System.Drawing.Size(1064, 617)
        Me.TeltanorPanel2.TabIndex = 17
        '
        'grdReceipts
        '
        Me.grdReceipts.AllowAddNew = False
        Me.grdReceipts.AllowUserToAddRows = False
        Me.grdReceipts.AllowUserToDeleteRows = False
        Me.grdReceipts.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdReceipts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdReceipts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdReceipts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdReceipts.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdReceipts.AutoTabInReadOnlyCell = False
        Me.grdReceipts.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReceipts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdReceipts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdReceipts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colOrderNo, Me.colROrderDate, Me.colRPoNo, Me.colRVendorNo, Me.colSelect, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colOrderQty, Me.colBackOrderQty, Me.colQtyRcv, Me.colQtyDmg, Me.colBORecd, Me.colReceiptValue, Me.colReceiptDate, Me.colRAddedBy, Me.colRDateAdded, Me.colRChangedBy, Me.colRDateChanged, Me.colRTimeStamp})
        Me.grdReceipts.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Standard
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReceipts.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdReceipts.Editable = False
        Me.grdReceipts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdReceipts.FileSaveLocation = ""
        Me.grdReceipts.GlobalGLDSYSDistrict = Nothing
        Me.grdReceipts.GridBold = False
        Me.grdReceipts.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReceipts.GrowingCombo = False
        Me.grdReceipts.HeaderBold = False
        Me.grdReceipts.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReceipts.ImportAllowFixedLengthFile = False
        Me.grdReceipts.ImportAppendData = True
        Me.grdReceipts.ImportBypassRowsWithDuplicateData = False
        Me.grdReceipts.ImportColumns = 0
        Me.grdReceipts.ImportFileLocation = Nothing
        Me.grdReceipts.ImportFixedLengthFileFilter = ""
        Me.grdReceipts.ImportFixedLengthFileFilterCol = -1
        Me.grdReceipts.ImportMaximumRows = 10000
        Me.grdReceipts.ImportProcessEveryAcctLine = False
        Me.grdReceipts.ImportRemoveHeader = True
        Me.grdReceipts.ImportReturnFixedLengthFileRow = False
        Me.grdReceipts.InterceptTabs = True
        Me.grdReceipts.JustCalculateNoOfPages = False
        Me.grdReceipts.Location = New System.Drawing.Point(12, 20)
        Me.grdReceipts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grdReceipts.MultiSelect = False
        Me.grdReceipts.Name = "grdReceipts"
        Me.grdReceipts.Persistence = False
        Me.grdReceipts.PresetNewAccountClassColumnWithWildCards = False
        Me.grdReceipts.ProcessBackTabKeyPressed = False
        Me.grdReceipts.RowHeadersWidth = 20
        Me.grdReceipts.RowHeight = 22
        Me.grdReceipts.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdReceipts.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdReceipts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdReceipts.Size = New System.Drawing.Size(1034, 577)
        Me.grdReceipts.SmartCombo = False
        Me.grdReceipts.TabIndex = 0
        Me.grdReceipts.WordWrap = True
        '
        'colWH
        '
        Me.colWH.HeaderText = "WH"
        Me.colWH.Name = "colWH"
        Me.colWH.ReadOnly = True
        Me.colWH.Visible = False
        Me.colWH.Width = 32
        '
        'colFY
        '
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = True
        Me.colFY.Visible = False
        Me.colFY.Width = 26
        '
        'colOrderNo
        '
        Me.colOrderNo.HeaderText = "Order No"
        Me.colOrderNo.Name = "colOrderNo"
        Me.colOrderNo.ReadOnly = True
        Me.colOrderNo.Visible = False
        Me.colOrderNo.Width = 56
        '
        'colROrderDate
        '
        Me.colROrderDate.HeaderText = "Order date"
        Me.colROrderDate.Name = "colROrderDate"
        Me.colROrderDate.Visible = False
        Me.colROrderDate.Width = 63
        '
        'colRPoNo
        '
        Me.colRPoNo.HeaderText = "PO No"
        Me.colRPoNo.Name = "colRPoNo"
        Me.colRPoNo.ReadOnly = True
        Me.colRPoNo.Visible = False
        Me.colRPoNo.Width = 45
        '
        'colRVendorNo
        '
        Me.colRVendorNo.HeaderText = "Vendor No"
        Me.colRVendorNo.Name = "colRVendorNo"
        Me.colRVendorNo.ReadOnly = True
        Me.colRVendorNo.Visible = False
        Me.colRVendorNo.Width = 64
        '
        'colSelect
        '
        Me.colSelect.HeaderText = "Select"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelect.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelect.Width = 81
        '
        'colLine
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle4
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.Visible = False
        Me.colLine.Width = 52
        '
        'colSkNo
        '
        Me.colSkNo.HeaderText = "Sk No"
        Me.colSkNo.Name = "colSkNo"
        Me.colSkNo.ReadOnly = True
        Me.colSkNo.Visible = False
        Me.colSkNo.Width = 62
        '
        'colSkDescription
        '
        Me.colSkDescription.HeaderText = "Sk description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Visible = False
        Me.colSkDescription.Width = 99
        '
        'colOrderQty
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOrderQty.DefaultCellStyle = DataGridViewCellStyle5
        Me.colOrderQty.HeaderText = "Order Qty"
        Me.colOrderQty.Name = "colOrderQty"
        Me.colOrderQty.ReadOnly = True
        Me.colOrderQty.Visible = False
        Me.colOrderQty.Width = 77
        '
        'colBackOrderQty
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBackOrderQty.DefaultCellStyle = DataGridViewCellStyle6
        Me.colBackOrderQty.HeaderText = "Backorder Qty"
        Me.colBackOrderQty.Name = "colBackOrderQty"
        Me.colBackOrderQty.ReadOnly = True
        Me.colBackOrderQty.Visible = False
        '
        'colQtyRcv
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyRcv.DefaultCellStyle = DataGridViewCellStyle7
        Me.colQtyRcv.HeaderText = "Receipt Qty"
        Me.colQtyRcv.Name = "colQtyRcv"
        Me.colQtyRcv.ReadOnly = True
        Me.colQtyRcv.Width = 112
        '
        'colQtyDmg
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyDmg.DefaultCellStyle = DataGridViewCellStyle8
        Me.colQtyDmg.HeaderText = "Receipt damaged Qty"
        Me.colQtyDmg.Name = "colQtyDmg"
        Me.colQtyDmg.ReadOnly = True
        Me.colQtyDmg.Width = 154
        '
        'colBORecd
        '
        Me.colBORecd.HeaderText = "Backorders received"
        Me.colBORecd.Name = "colBORecd"
        Me.colBORecd.ReadOnly = True
        Me.colBORecd.Width = 171
        '
        'colReceiptValue
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colReceiptValue.DefaultCellStyle = DataGridViewCellStyle9
        Me.colReceiptValue.HeaderText = "Receipt value"
        Me.colReceiptValue.Name = "colReceiptValue"
        Me.colReceiptValue.ReadOnly = True
        Me.colReceiptValue.Width = 123
        '
        'colReceiptDate
        '
        Me.colReceiptDate.HeaderText = "Receipt date"
        Me.colReceiptDate.Name = "colReceiptDate"
        Me.colReceiptDate.ReadOnly = True
        Me.colReceiptDate.Width = 117
        '
        'colRAddedBy
        '
        Me.colRAddedBy.HeaderText = "Added by"
        Me.colRAddedBy.Name = "colRAddedBy"
        Me.colRAddedBy.ReadOnly = True
        Me.colRAddedBy.Width = 95
        '
        'colRDateAdded
        '
        Me.colRDateAdded.HeaderText = "Date added"
        Me.colRDateAdded.Name = "colRDateAdded"
        Me.colRDateAdded.ReadOnly = True
        Me.colRDateAdded.Width = 110
        '
        'colRChangedBy
        '
        Me.colRChangedBy.HeaderText = "Changed by"
        Me.colRChangedBy.Name = "colRChangedBy"
        Me.colRChangedBy.ReadOnly = True
        Me.colRChangedBy.Width = 112
        '
        'colRDateChanged
        '
        Me.colRDateChanged.HeaderText = "Date changed"
        Me.colRDateChanged.Name = "colRDateChanged"
        Me.colRDateChanged.ReadOnly = True
        Me.colRDateChanged.Width = 126
        '
        'colRTimeStamp
        '
        Me.colRTimeStamp.HeaderText = "Time"
        Me.colRTimeStamp.Name = "colRTimeStamp"
        Me.colRTimeStamp.ReadOnly = True
        Me.colRTimeStamp.Width = 71
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.chkSelectAll)
        Me.TeltanorPanel1.Controls.Add(Me.chkDeleteBO)
        Me.TeltanorPanel1.Controls.Add(Me.lblSkDesc)
        Me.TeltanorPanel1.Controls.Add(Me.lblSkNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorName)
        Me.TeltanorPanel1.Controls.Add(Me.lblPONo)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDescription)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblFY)
        Me.TeltanorPanel1.Controls.Add(Me.lblWH)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDate)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(0, 125)
        Me.TeltanorPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(15, 15, 15, 15)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(1064, 198)
        Me.TeltanorPanel1.TabIndex = 16
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Editable = True
        Me.chkSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelectAll.Location = New System.Drawing.Point(51, 152)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(104, 24)
        Me.chkSelectAll.TabIndex = 201
        Me.chkSelectAll.Text = "Select all"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'chkDeleteBO
        '
        Me.chkDeleteBO.AutoSize = True
        Me.chkDeleteBO.Editable = True
        Me.chkDeleteBO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeleteBO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDeleteBO.Location = New System.Drawing.Point(357, 152)
        Me.chkDeleteBO.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDeleteBO.Name = "chkDeleteBO"
        Me.chkDeleteBO.Size = New System.Drawing.Size(263, 24)
        Me.chkDeleteBO.TabIndex = 202
        Me.chkDeleteBO.Tag = "Delete outstanding backorders"
        Me.chkDeleteBO.Text = "Delete outstanding backorders"
        Me.chkDeleteBO.UseVisualStyleBackColor = True
        '
        'lblSkDesc
        '
        Me.lblSkDesc.AutoSize = True
        Me.lblSkDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkDesc.Location = New System.Drawing.Point(352, 112)
        Me.lblSkDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSkDesc.Name = "lblSkDesc"
        Me.lblSkDesc.Size = New System.Drawing.Size(83, 20)
        Me.lblSkDesc.TabIndex = 199
        Me.lblSkDesc.Tag = "Sk Desc :  "
        Me.lblSkDesc.Text = "Sk Desc :"
        '
        'lblSkNo
        '
        Me.lblSkNo.AutoSize = True
        Me.lblSkNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkNo.Location = New System.Drawing.Point(46, 112)
        Me.lblSkNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSkNo.Name = "lblSkNo"
        Me.lblSkNo.Size = New System.Drawing.Size(64, 20)
        Me.lblSkNo.TabIndex = 198
        Me.lblSkNo.Tag = "Sk No :  "
        Me.lblSkNo.Text = "Sk No :"
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(15, 80)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(98, 20)
        Me.lblVendorNo.TabIndex = 167
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No :"
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.Location = New System.Drawing.Point(320, 80)
        Me.lblVendorName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Size = New System.Drawing.Size(118, 20)
        Me.lblVendorName.TabIndex = 168
        Me.lblVendorName.Tag = "Vendor name : "
        Me.lblVendorName.Text = "Vendor name :"
        '
        'lblPONo
        '
        Me.lblPONo.AutoSize = True
        Me.lblPONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONo.Location = New System.Drawing.Point(860, 15)
        Me.lblPONo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPONo.Name = "lblPONo"
        Me.lblPONo.Size = New System.Drawing.Size(69, 20)
        Me.lblPONo.TabIndex = 166
        Me.lblPONo.Tag = "PO No : "
        Me.lblPONo.Text = "PO No :"
        '
        'lblOrderDescription
        '
        Me.lblOrderDescription.AutoSize = True
        Me.lblOrderDescription.Location = New System.Drawing.Point(10, 48)
        Me.lblOrderDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDescription.Name = "lblOrderDescription"
        Me.lblOrderDescription.Size = New System.Drawing.Size(98, 20)
        Me.lblOrderDescription.TabIndex = 17
        Me.lblOrderDescription.Tag = "Order Desc : "
        Me.lblOrderDescription.Text = "Order Desc :"
        '
        'lblOrderNo
        '
        Me.lblOrderNo.AutoSize = True
        Me.lblOrderNo.Location = New System.Drawing.Point(350, 15)
        Me.lblOrderNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(81, 20)
        Me.lblOrderNo.TabIndex = 163
        Me.lblOrderNo.Tag = "Order No : "
        Me.lblOrderNo.Text = "Order No :"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(72, 15)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(38, 20)
        Me.lblFY.TabIndex = 7
        Me.lblFY.Tag = "FY : "
        Me.lblFY.Text = "FY :"
        '
        'lblWH
        '
        Me.lblWH.AutoSize = True
        Me.lblWH.Location = New System.Drawing.Point(147, 15)
        Me.lblWH.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(44, 20)
        Me.lblWH.TabIndex = 162
        Me.lblWH.Tag = "WH : "
        Me.lblWH.Text = "WH :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(645, 15)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(85, 20)
        Me.lblOrderDate.TabIndex = 164
        Me.lblOrderDate.Tag = "Order Dt :  "
        Me.lblOrderDate.Text = "Order Dt :"
        '
        'cmsContext1
        '
        Me.cmsContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmInspectStock, Me.csmTrackStock})
        Me.cmsContext1.Name = "cmsContext1"
        Me.cmsContext1.Size = New System.Drawing.Size(189, 64)
        '
        'csmInspectStock
        '
        Me.csmInspectStock.Name = "csmInspectStock"
        Me.csmInspectStock.Size = New System.Drawing.Size(188, 30)
        Me.csmInspectStock.Text = "&Inspect stock"
        '
        'csmTrackStock
        '
        Me.csmTrackStock.Name = "csmTrackStock"
        Me.csmTrackStock.Size = New System.Drawing.Size(188, 30)
        Me.csmTrackStock.Text = "&Track stock"
        '
        'frmDeleteReceipts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1064, 991)
        Me.Controls.Add(Me.TeltanorPanel2)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.MinimumSize = New System.Drawing.Size(1076, 1020)
        Me.Name = "frmDeleteReceipts"
        Me.Text = "Delete receipts"
        Me.Controls.SetChildIndex(Me.TeltanorPanel1, 0)
        Me.Controls.SetChildIndex(Me.TeltanorPanel2, 0)
        Me.TeltanorPanel2.ResumeLayout(False)
        CType(Me.grdReceipts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.cmsContext1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TeltanorPanel2 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdReceipts As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblSkDesc As System.Windows.Forms.Label
    Friend WithEvents lblSkNo As System.Windows.Forms.Label
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents lblVendorName As System.Windows.Forms.Label
    Friend WithEvents lblPONo As System.Windows.Forms.Label
    Friend WithEvents lblOrderDescription As System.Windows.Forms.Label
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents chkSelectAll As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkDeleteBO As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents cmsContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csmInspectStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmTrackStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colROrderDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRPoNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRVendorNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBackOrderQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyRcv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyDmg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBORecd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRDateAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
