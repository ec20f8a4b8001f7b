<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TeltanorPanel2 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdReceipts = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyRcv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyDmg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReceiptValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReceiptDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdOrderItems = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblVendorName = New System.Windows.Forms.Label()
        Me.lblVendorNo = New System.Windows.Forms.Label()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.TeltanorPanel2.SuspendLayout()
        CType(Me.grdReceipts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TeltanorPanel1.SuspendLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TeltanorPanel2
        '
        Me.TeltanorPanel2.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel2.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel2.Controls.Add(Me.grdReceipts)
        Me.TeltanorPanel2.Curvature = 10
        Me.TeltanorPanel2.Location = New System.Drawing.Point(27, 272)
        Me.TeltanorPanel2.Name = "TeltanorPanel2"
        Me.TeltanorPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel2.Size = New System.Drawing.Size(685, 328)
        Me.TeltanorPanel2.TabIndex = 3
        '
        'grdReceipts
        '
        Me.grdReceipts.AllowAddNew = False
        Me.grdReceipts.AllowUserToAddRows = False
        Me.grdReceipts.AllowUserToDeleteRows = False
        Me.grdReceipts.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdReceipts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdReceipts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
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
        Me.grdReceipts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colOrderNo, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colQtyRcv, Me.colQtyDmg, Me.colReceiptValue, Me.colReceiptDate, Me.colAuditID, Me.colAuditDate, Me.colAuditTime})
        Me.grdReceipts.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NONE
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReceipts.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdReceipts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdReceipts.Editable = False
        Me.grdReceipts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdReceipts.FileSaveLocation = Nothing
        Me.grdReceipts.GlobalGLDSYSDistrict = Nothing
        Me.grdReceipts.GridBold = False
        Me.grdReceipts.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReceipts.GrowingCombo = False
        Me.grdReceipts.HeaderBold = False
        Me.grdReceipts.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReceipts.ImportBypassRowsWithDuplicateData = False
        Me.grdReceipts.ImportColumns = 0
        Me.grdReceipts.ImportMaximumRows = 10000
        Me.grdReceipts.InterceptTabs = True
        Me.grdReceipts.JustCalculateNoOfPages = False
        Me.grdReceipts.Location = New System.Drawing.Point(10, 10)
        Me.grdReceipts.Name = "grdReceipts"
        Me.grdReceipts.Persistence = False
        Me.grdReceipts.PresetNewAccountClassColumnWithWildCards = False
        Me.grdReceipts.RowHeadersVisible = False
        Me.grdReceipts.RowHeight = 22
        Me.grdReceipts.Size = New System.Drawing.Size(665, 308)
        Me.grdReceipts.SmartCombo = False
        Me.grdReceipts.TabIndex = 180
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
        'colLine
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle4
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
        'colQtyRcv
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyRcv.DefaultCellStyle = DataGridViewCellStyle5
        Me.colQtyRcv.HeaderText = "Receipt Qty"
        Me.colQtyRcv.Name = "colQtyRcv"
        Me.colQtyRcv.ReadOnly = True
        Me.colQtyRcv.Width = 81
        '
        'colQtyDmg
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyDmg.DefaultCellStyle = DataGridViewCellStyle6
        Me.colQtyDmg.HeaderText = "Receipt damaged Qty"
        Me.colQtyDmg.Name = "colQtyDmg"
        Me.colQtyDmg.ReadOnly = True
        Me.colQtyDmg.Width = 109
        '
        'colReceiptValue
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colReceiptValue.DefaultCellStyle = DataGridViewCellStyle7
        Me.colReceiptValue.HeaderText = "Receipt value"
        Me.colReceiptValue.Name = "colReceiptValue"
        Me.colReceiptValue.ReadOnly = True
        Me.colReceiptValue.Width = 90
        '
        'colReceiptDate
        '
        Me.colReceiptDate.HeaderText = "Receipt date"
        Me.colReceiptDate.Name = "colReceiptDate"
        Me.colReceiptDate.ReadOnly = True
        Me.colReceiptDate.Width = 86
        '
        'colAuditID
        '
        Me.colAuditID.HeaderText = "Audit ID"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = True
        Me.colAuditID.Width = 65
        '
        'colAuditDate
        '
        Me.colAuditDate.HeaderText = "Audit date"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = True
        Me.colAuditDate.Width = 74
        '
        'colAuditTime
        '
        Me.colAuditTime.HeaderText = "Audit time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = True
        Me.colAuditTime.Width = 72
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.grdOrderItems)
        Me.TeltanorPanel1.Controls.Add(Me.Label17)
        Me.TeltanorPanel1.Controls.Add(Me.Label16)
        Me.TeltanorPanel1.Controls.Add(Me.Label15)
        Me.TeltanorPanel1.Controls.Add(Me.Label14)
        Me.TeltanorPanel1.Controls.Add(Me.Label13)
        Me.TeltanorPanel1.Controls.Add(Me.Label8)
        Me.TeltanorPanel1.Controls.Add(Me.Label4)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorName)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblPONo)
        Me.TeltanorPanel1.Controls.Add(Me.Label5)
        Me.TeltanorPanel1.Controls.Add(Me.Label2)
        Me.TeltanorPanel1.Controls.Add(Me.Label6)
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDate)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(27, 12)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(685, 254)
        Me.TeltanorPanel1.TabIndex = 2
        '
        'grdOrderItems
        '
        Me.grdOrderItems.AllowAddNew = False
        Me.grdOrderItems.AllowUserToAddRows = False
        Me.grdOrderItems.AllowUserToDeleteRows = False
        Me.grdOrderItems.AllowUserToOrderColumns = True
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdOrderItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.grdOrderItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdOrderItems.ChangeCellOnRightClick = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdOrderItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOrderItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11})
        Me.grdOrderItems.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.NONE
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderItems.DefaultCellStyle = DataGridViewCellStyle15
        Me.grdOrderItems.Editable = False
        Me.grdOrderItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdOrderItems.FileSaveLocation = Nothing
        Me.grdOrderItems.GlobalGLDSYSDistrict = Nothing
        Me.grdOrderItems.GridBold = False
        Me.grdOrderItems.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrderItems.GrowingCombo = False
        Me.grdOrderItems.HeaderBold = False
        Me.grdOrderItems.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrderItems.ImportBypassRowsWithDuplicateData = False
        Me.grdOrderItems.ImportColumns = 0
        Me.grdOrderItems.ImportMaximumRows = 10000
        Me.grdOrderItems.InterceptTabs = True
        Me.grdOrderItems.JustCalculateNoOfPages = False
        Me.grdOrderItems.Location = New System.Drawing.Point(7, 156)
        Me.grdOrderItems.Name = "grdOrderItems"
        Me.grdOrderItems.Persistence = False
        Me.grdOrderItems.PresetNewAccountClassColumnWithWildCards = False
        Me.grdOrderItems.RowHeadersVisible = False
        Me.grdOrderItems.RowHeight = 22
        Me.grdOrderItems.Size = New System.Drawing.Size(665, 91)
        Me.grdOrderItems.SmartCombo = False
        Me.grdOrderItems.TabIndex = 181
        Me.grdOrderItems.WordWrap = True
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
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle16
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
        Me.DataGridViewTextBoxColumn4.Width = 58
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Sk description"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 91
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn6.HeaderText = "Order Unit price"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 77
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn7.HeaderText = "Order Qty"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 71
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn8.HeaderText = "Receipt Qty"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 81
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn9.HeaderText = "Receipt value"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 90
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn10.HeaderText = "Receipt damaged Qty"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 109
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn11.HeaderText = "Receipt BOrder Qty"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 99
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(424, 131)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 178
        Me.Label17.Text = "Order total :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(211, 131)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 13)
        Me.Label16.TabIndex = 177
        Me.Label16.Text = "Total received :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 131)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 176
        Me.Label15.Text = "Total ordered :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(400, 107)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 175
        Me.Label14.Text = "Total addtl cost :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(424, 82)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 174
        Me.Label13.Text = "Order cost :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(196, 107)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 173
        Me.Label8.Text = "Handling charges :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 107)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 172
        Me.Label4.Text = "Order tax :"
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.Location = New System.Drawing.Point(216, 84)
        Me.lblVendorName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Size = New System.Drawing.Size(76, 13)
        Me.lblVendorName.TabIndex = 168
        Me.lblVendorName.Tag = "Vendor name : "
        Me.lblVendorName.Text = "Vendor name :"
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(13, 84)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(67, 13)
        Me.lblVendorNo.TabIndex = 167
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No : "
        '
        'lblPONo
        '
        Me.lblPONo.AutoSize = True
        Me.lblPONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONo.Location = New System.Drawing.Point(247, 36)
        Me.lblPONo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPONo.Name = "lblPONo"
        Me.lblPONo.Size = New System.Drawing.Size(45, 13)
        Me.lblPONo.TabIndex = 166
        Me.lblPONo.Tag = "PO No : "
        Me.lblPONo.Text = "PO No :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 165
        Me.Label5.Text = "Order Desc :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(54, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 161
        Me.Label2.Text = "F&Y :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(236, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 163
        Me.Label6.Text = "&Order No :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(114, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 162
        Me.Label1.Text = "&WH :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(27, 36)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(53, 13)
        Me.lblOrderDate.TabIndex = 164
        Me.lblOrderDate.Tag = "Order Dt :  "
        Me.lblOrderDate.Text = "Order Dt :"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 630)
        Me.Controls.Add(Me.TeltanorPanel2)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TeltanorPanel2.ResumeLayout(False)
        CType(Me.grdReceipts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TeltanorPanel2 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdReceipts As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyRcv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyDmg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReceiptDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grdOrderItems As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblVendorName As System.Windows.Forms.Label
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents lblPONo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
End Class
