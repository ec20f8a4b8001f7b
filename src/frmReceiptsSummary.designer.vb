<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceiptsSummary
    Inherits frmMasterfileMaintenanceFormBase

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdOrderItems = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.lblVendorNo = New System.Windows.Forms.Label()
        Me.lblVendorName = New System.Windows.Forms.Label()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.lblOrderDescription = New System.Windows.Forms.Label()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.TeltanorPanel2 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdReceipts = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colROrderDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRPoNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRVendorNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBackOrderQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyRcv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyDmg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReceiptValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReceiptDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmTrackStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIOrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPONo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendorNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVendorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TeltanorPanel2.SuspendLayout()
        CType(Me.grdReceipts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsContext1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 77)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TeltanorPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TeltanorPanel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(709, 598)
        Me.SplitContainer1.SplitterDistance = 292
        Me.SplitContainer1.TabIndex = 16
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalOrdered)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderTax)
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalReceived)
        Me.TeltanorPanel1.Controls.Add(Me.lblHandlingCharges)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderTotal)
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalAddtlCost)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderCost)
        Me.TeltanorPanel1.Controls.Add(Me.Label17)
        Me.TeltanorPanel1.Controls.Add(Me.Label16)
        Me.TeltanorPanel1.Controls.Add(Me.Label15)
        Me.TeltanorPanel1.Controls.Add(Me.Label14)
        Me.TeltanorPanel1.Controls.Add(Me.Label13)
        Me.TeltanorPanel1.Controls.Add(Me.Label8)
        Me.TeltanorPanel1.Controls.Add(Me.Label4)
        Me.TeltanorPanel1.Controls.Add(Me.grdOrderItems)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorName)
        Me.TeltanorPanel1.Controls.Add(Me.lblPONo)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDescription)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblFY)
        Me.TeltanorPanel1.Controls.Add(Me.lblWH)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDate)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(0, 3)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(709, 289)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'lblTotalOrdered
        '
        Me.lblTotalOrdered.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalOrdered.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOrdered.Location = New System.Drawing.Point(83, 90)
        Me.lblTotalOrdered.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalOrdered.Name = "lblTotalOrdered"
        Me.lblTotalOrdered.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalOrdered.TabIndex = 196
        Me.lblTotalOrdered.Tag = ""
        Me.lblTotalOrdered.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderTax
        '
        Me.lblOrderTax.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTax.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTax.Location = New System.Drawing.Point(83, 70)
        Me.lblOrderTax.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTax.Name = "lblOrderTax"
        Me.lblOrderTax.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderTax.TabIndex = 195
        Me.lblOrderTax.Tag = ""
        Me.lblOrderTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalReceived
        '
        Me.lblTotalReceived.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalReceived.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalReceived.Location = New System.Drawing.Point(291, 90)
        Me.lblTotalReceived.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalReceived.Name = "lblTotalReceived"
        Me.lblTotalReceived.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalReceived.TabIndex = 194
        Me.lblTotalReceived.Tag = ""
        Me.lblTotalReceived.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHandlingCharges
        '
        Me.lblHandlingCharges.BackColor = System.Drawing.Color.Transparent
        Me.lblHandlingCharges.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHandlingCharges.Location = New System.Drawing.Point(291, 70)
        Me.lblHandlingCharges.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHandlingCharges.Name = "lblHandlingCharges"
        Me.lblHandlingCharges.Size = New System.Drawing.Size(99, 13)
        Me.lblHandlingCharges.TabIndex = 193
        Me.lblHandlingCharges.Tag = ""
        Me.lblHandlingCharges.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderTotal
        '
        Me.lblOrderTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTotal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTotal.Location = New System.Drawing.Point(516, 89)
        Me.lblOrderTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTotal.Name = "lblOrderTotal"
        Me.lblOrderTotal.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderTotal.TabIndex = 192
        Me.lblOrderTotal.Tag = ""
        Me.lblOrderTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAddtlCost
        '
        Me.lblTotalAddtlCost.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAddtlCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAddtlCost.Location = New System.Drawing.Point(516, 69)
        Me.lblTotalAddtlCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalAddtlCost.Name = "lblTotalAddtlCost"
        Me.lblTotalAddtlCost.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalAddtlCost.TabIndex = 191
        Me.lblTotalAddtlCost.Tag = ""
        Me.lblTotalAddtlCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderCost
        '
        Me.lblOrderCost.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderCost.Location = New System.Drawing.Point(516, 49)
        Me.lblOrderCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderCost.Name = "lblOrderCost"
        Me.lblOrderCost.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderCost.TabIndex = 190
        Me.lblOrderCost.Tag = ""
        Me.lblOrderCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(454, 89)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 189
        Me.Label17.Text = "Order total :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(208, 90)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 13)
        Me.Label16.TabIndex = 188
        Me.Label16.Text = "Total received :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1, 90)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 187
        Me.Label15.Text = "Total ordered :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(430, 69)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 186
        Me.Label14.Text = "Total addtl cost :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(454, 49)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 185
        Me.Label13.Text = "Order cost :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(193, 70)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 184
        Me.Label8.Text = "Handling charges :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 70)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 183
        Me.Label4.Text = "Order tax :"
        '
        'grdOrderItems
        '
        Me.grdOrderItems.AllowAddNew = False
        Me.grdOrderItems.AllowUserToAddRows = False
        Me.grdOrderItems.AllowUserToDeleteRows = False
        Me.grdOrderItems.AllowUserToOrderColumns = True
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdOrderItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.grdOrderItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdOrderItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdOrderItems.AutoTabInReadOnlyCell = False
        Me.grdOrderItems.ChangeCellOnRightClick = False
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.grdOrderItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOrderItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.colIOrderNo, Me.colOrderDate, Me.colPONo, Me.colVendorNo, Me.colVendorName, Me.colOrderDescription, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Column1, Me.Column2, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.Column3, Me.DataGridViewTextBoxColumn11, Me.Column4, Me.Column5, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdOrderItems.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.DateOnly
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderItems.DefaultCellStyle = DataGridViewCellStyle29
        Me.grdOrderItems.Editable = False
        Me.grdOrderItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdOrderItems.FileSaveLocation = ""
        Me.grdOrderItems.GlobalGLDSYSDistrict = Nothing
        Me.grdOrderItems.GridBold = False
        Me.grdOrderItems.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrderItems.GrowingCombo = False
        Me.grdOrderItems.HeaderBold = False
        Me.grdOrderItems.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrderItems.ImportAppendData = True
        Me.grdOrderItems.ImportBypassRowsWithDuplicateData = False
        Me.grdOrderItems.ImportColumns = 0
        Me.grdOrderItems.ImportFileLocation = Nothing
        Me.grdOrderItems.ImportMaximumRows = 10000
        Me.grdOrderItems.ImportProcessEveryAcctLine = False
        Me.grdOrderItems.ImportRemoveHeader = True
        Me.grdOrderItems.InterceptTabs = True
        Me.grdOrderItems.JustCalculateNoOfPages = False
        Me.grdOrderItems.Location = New System.Drawing.Point(10, 117)
        Me.grdOrderItems.MultiSelect = False
        Me.grdOrderItems.Name = "grdOrderItems"
        Me.grdOrderItems.Persistence = False
        Me.grdOrderItems.PresetNewAccountClassColumnWithWildCards = False
        Me.grdOrderItems.ProcessBackTabKeyPressed = False
        Me.grdOrderItems.RowHeadersWidth = 20
        Me.grdOrderItems.RowHeight = 22
        Me.grdOrderItems.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdOrderItems.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdOrderItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOrderItems.Size = New System.Drawing.Size(689, 169)
        Me.grdOrderItems.SmartCombo = False
        Me.grdOrderItems.TabIndex = 0
        Me.grdOrderItems.WordWrap = True
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(10, 50)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(67, 13)
        Me.lblVendorNo.TabIndex = 167
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No : "
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.Location = New System.Drawing.Point(213, 50)
        Me.lblVendorName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Size = New System.Drawing.Size(76, 13)
        Me.lblVendorName.TabIndex = 168
        Me.lblVendorName.Tag = "Vendor name : "
        Me.lblVendorName.Text = "Vendor name :"
        '
        'lblPONo
        '
        Me.lblPONo.AutoSize = True
        Me.lblPONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONo.Location = New System.Drawing.Point(573, 10)
        Me.lblPONo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPONo.Name = "lblPONo"
        Me.lblPONo.Size = New System.Drawing.Size(45, 13)
        Me.lblPONo.TabIndex = 166
        Me.lblPONo.Tag = "PO No : "
        Me.lblPONo.Text = "PO No :"
        '
        'lblOrderDescription
        '
        Me.lblOrderDescription.AutoSize = True
        Me.lblOrderDescription.Location = New System.Drawing.Point(10, 30)
        Me.lblOrderDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDescription.Name = "lblOrderDescription"
        Me.lblOrderDescription.Size = New System.Drawing.Size(67, 13)
        Me.lblOrderDescription.TabIndex = 17
        Me.lblOrderDescription.Tag = "Order Desc : "
        Me.lblOrderDescription.Text = "Order Desc :"
        '
        'lblOrderNo
        '
        Me.lblOrderNo.AutoSize = True
        Me.lblOrderNo.Location = New System.Drawing.Point(233, 10)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(56, 13)
        Me.lblOrderNo.TabIndex = 163
        Me.lblOrderNo.Tag = "Order No : "
        Me.lblOrderNo.Text = "Order No :"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(51, 10)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(26, 13)
        Me.lblFY.TabIndex = 7
        Me.lblFY.Tag = "FY : "
        Me.lblFY.Text = "FY :"
        '
        'lblWH
        '
        Me.lblWH.AutoSize = True
        Me.lblWH.Location = New System.Drawing.Point(98, 10)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(32, 13)
        Me.lblWH.TabIndex = 162
        Me.lblWH.Tag = "WH : "
        Me.lblWH.Text = "WH :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(430, 10)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(53, 13)
        Me.lblOrderDate.TabIndex = 164
        Me.lblOrderDate.Tag = "Order Dt :  "
        Me.lblOrderDate.Text = "Order Dt :"
        '
        'TeltanorPanel2
        '
        Me.TeltanorPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel2.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel2.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel2.Controls.Add(Me.grdReceipts)
        Me.TeltanorPanel2.Curvature = 10
        Me.TeltanorPanel2.Location = New System.Drawing.Point(0, 3)
        Me.TeltanorPanel2.Name = "TeltanorPanel2"
        Me.TeltanorPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel2.Size = New System.Drawing.Size(709, 296)
        Me.TeltanorPanel2.TabIndex = 0
        '
        'grdReceipts
        '
        Me.grdReceipts.AllowAddNew = False
        Me.grdReceipts.AllowUserToAddRows = False
        Me.grdReceipts.AllowUserToDeleteRows = False
        Me.grdReceipts.AllowUserToOrderColumns = True
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdReceipts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle30
        Me.grdReceipts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdReceipts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdReceipts.AutoTabInReadOnlyCell = False
        Me.grdReceipts.ChangeCellOnRightClick = False
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReceipts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grdReceipts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdReceipts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colOrderNo, Me.colROrderDate, Me.colRPoNo, Me.colRVendorNo, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colOrderQty, Me.colBackOrderQty, Me.colQtyRcv, Me.colQtyDmg, Me.colReceiptValue, Me.colReceiptDate, Me.colRAddedBy, Me.colRDateAdded, Me.colRChangedBy, Me.colRDateChanged, Me.colRTimeStamp})
        Me.grdReceipts.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.DateOnly
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReceipts.DefaultCellStyle = DataGridViewCellStyle32
        Me.grdReceipts.Editable = False
        Me.grdReceipts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdReceipts.FileSaveLocation = ""
        Me.grdReceipts.GlobalGLDSYSDistrict = Nothing
        Me.grdReceipts.GridBold = False
        Me.grdReceipts.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReceipts.GrowingCombo = False
        Me.grdReceipts.HeaderBold = False
        Me.grdReceipts.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReceipts.ImportAppendData = True
        Me.grdReceipts.ImportBypassRowsWithDuplicateData = False
        Me.grdReceipts.ImportColumns = 0
        Me.grdReceipts.ImportFileLocation = Nothing
        Me.grdReceipts.ImportMaximumRows = 10000
        Me.grdReceipts.ImportProcessEveryAcctLine = False
        Me.grdReceipts.ImportRemoveHeader = True
        Me.grdReceipts.InterceptTabs = True
        Me.grdReceipts.JustCalculateNoOfPages = False
        Me.grdReceipts.Location = New System.Drawing.Point(10, 10)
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
        Me.grdReceipts.Size = New System.Drawing.Size(689, 273)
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
        'colLine
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle33
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.Visible = False
        Me.colLine.Width = 33
        '
        'colSkNo
        '
        Me.colSkNo.HeaderText = "Sk No"
        Me.colSkNo.Name = "colSkNo"
        Me.colSkNo.ReadOnly = True
        Me.colSkNo.Visible = False
        Me.colSkNo.Width = 43
        '
        'colSkDescription
        '
        Me.colSkDescription.HeaderText = "Sk description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Visible = False
        Me.colSkDescription.Width = 80
        '
        'colOrderQty
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOrderQty.DefaultCellStyle = DataGridViewCellStyle34
        Me.colOrderQty.HeaderText = "Order Qty"
        Me.colOrderQty.Name = "colOrderQty"
        Me.colOrderQty.ReadOnly = True
        Me.colOrderQty.Visible = False
        Me.colOrderQty.Width = 58
        '
        'colBackOrderQty
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBackOrderQty.DefaultCellStyle = DataGridViewCellStyle35
        Me.colBackOrderQty.HeaderText = "Backorder Qty"
        Me.colBackOrderQty.Name = "colBackOrderQty"
        Me.colBackOrderQty.ReadOnly = True
        Me.colBackOrderQty.Visible = False
        Me.colBackOrderQty.Width = 81
        '
        'colQtyRcv
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyRcv.DefaultCellStyle = DataGridViewCellStyle36
        Me.colQtyRcv.HeaderText = "Receipt Qty"
        Me.colQtyRcv.Name = "colQtyRcv"
        Me.colQtyRcv.ReadOnly = True
        Me.colQtyRcv.Width = 88
        '
        'colQtyDmg
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyDmg.DefaultCellStyle = DataGridViewCellStyle37
        Me.colQtyDmg.HeaderText = "Damaged Qty"
        Me.colQtyDmg.Name = "colQtyDmg"
        Me.colQtyDmg.ReadOnly = True
        Me.colQtyDmg.Width = 97
        '
        'colReceiptValue
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colReceiptValue.DefaultCellStyle = DataGridViewCellStyle38
        Me.colReceiptValue.HeaderText = "Receipt value"
        Me.colReceiptValue.Name = "colReceiptValue"
        Me.colReceiptValue.ReadOnly = True
        Me.colReceiptValue.Width = 98
        '
        'colReceiptDate
        '
        Me.colReceiptDate.HeaderText = "Receipt date"
        Me.colReceiptDate.Name = "colReceiptDate"
        Me.colReceiptDate.ReadOnly = True
        Me.colReceiptDate.Width = 93
        '
        'colRAddedBy
        '
        Me.colRAddedBy.HeaderText = "Added by"
        Me.colRAddedBy.Name = "colRAddedBy"
        Me.colRAddedBy.ReadOnly = True
        Me.colRAddedBy.Width = 77
        '
        'colRDateAdded
        '
        Me.colRDateAdded.HeaderText = "Date added"
        Me.colRDateAdded.Name = "colRDateAdded"
        Me.colRDateAdded.ReadOnly = True
        Me.colRDateAdded.Width = 88
        '
        'colRChangedBy
        '
        Me.colRChangedBy.HeaderText = "Changed by"
        Me.colRChangedBy.Name = "colRChangedBy"
        Me.colRChangedBy.ReadOnly = True
        Me.colRChangedBy.Width = 89
        '
        'colRDateChanged
        '
        Me.colRDateChanged.HeaderText = "Date changed"
        Me.colRDateChanged.Name = "colRDateChanged"
        Me.colRDateChanged.ReadOnly = True
        '
        'colRTimeStamp
        '
        Me.colRTimeStamp.HeaderText = "Time"
        Me.colRTimeStamp.Name = "colRTimeStamp"
        Me.colRTimeStamp.ReadOnly = True
        Me.colRTimeStamp.Width = 55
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
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "WH"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 32
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "FY"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 26
        '
        'colIOrderNo
        '
        Me.colIOrderNo.HeaderText = "Order No"
        Me.colIOrderNo.Name = "colIOrderNo"
        Me.colIOrderNo.ReadOnly = True
        Me.colIOrderNo.Visible = False
        Me.colIOrderNo.Width = 56
        '
        'colOrderDate
        '
        Me.colOrderDate.HeaderText = "Order date"
        Me.colOrderDate.Name = "colOrderDate"
        Me.colOrderDate.ReadOnly = True
        Me.colOrderDate.Visible = False
        Me.colOrderDate.Width = 63
        '
        'colPONo
        '
        Me.colPONo.HeaderText = "PO No"
        Me.colPONo.Name = "colPONo"
        Me.colPONo.ReadOnly = True
        Me.colPONo.Visible = False
        Me.colPONo.Width = 45
        '
        'colVendorNo
        '
        Me.colVendorNo.HeaderText = "Vendor No"
        Me.colVendorNo.Name = "colVendorNo"
        Me.colVendorNo.ReadOnly = True
        Me.colVendorNo.Visible = False
        Me.colVendorNo.Width = 64
        '
        'colVendorName
        '
        Me.colVendorName.HeaderText = "Vendor name"
        Me.colVendorName.Name = "colVendorName"
        Me.colVendorName.ReadOnly = True
        Me.colVendorName.Visible = False
        Me.colVendorName.Width = 76
        '
        'colOrderDescription
        '
        Me.colOrderDescription.HeaderText = "Order description"
        Me.colOrderDescription.Name = "colOrderDescription"
        Me.colOrderDescription.ReadOnly = True
        Me.colOrderDescription.Visible = False
        Me.colOrderDescription.Width = 93
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn3.HeaderText = "Line"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 52
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Sk No"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 62
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Sk description"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 99
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn6.HeaderText = "Order Unit price"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 77
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn7.HeaderText = "Original Order Qty"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 91
        '
        'Column1
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle42
        Me.Column1.HeaderText = "Net Order Cost"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 94
        '
        'Column2
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle43
        Me.Column2.HeaderText = "Cancelled Qty"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 90
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn8.HeaderText = "Receipt Qty"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 81
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn9.HeaderText = "Receipt Value"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 91
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn10.HeaderText = "Damaged Qty"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 89
        '
        'Column3
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle47
        Me.Column3.HeaderText = "Balance on Order"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 82
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn11.HeaderText = "Backorders Placed"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 112
        '
        'Column4
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle49
        Me.Column4.HeaderText = "Backorders Adjusted"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 119
        '
        'Column5
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle50
        Me.Column5.HeaderText = "Backorders Remaining"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 127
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
        'frmReceiptsSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 697)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmReceiptsSummary"
        Me.Text = "Receipts Summary"
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TeltanorPanel2.ResumeLayout(False)
        CType(Me.grdReceipts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsContext1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdOrderItems As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents lblVendorName As System.Windows.Forms.Label
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents lblPONo As System.Windows.Forms.Label
    Friend WithEvents lblOrderDescription As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents TeltanorPanel2 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdReceipts As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents lblTotalOrdered As System.Windows.Forms.Label
    Friend WithEvents lblOrderTax As System.Windows.Forms.Label
    Friend WithEvents lblTotalReceived As System.Windows.Forms.Label
    Friend WithEvents lblHandlingCharges As System.Windows.Forms.Label
    Friend WithEvents lblOrderTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalAddtlCost As System.Windows.Forms.Label
    Friend WithEvents lblOrderCost As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmsContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csmInspectStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmTrackStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colROrderDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRPoNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRVendorNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBackOrderQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyRcv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyDmg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRDateAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIOrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVendorNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVendorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
