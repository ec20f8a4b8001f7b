Imports TELTANORSystem.GUI.Controls

Partial Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase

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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.btnApplyCUP = New System.Windows.Forms.Button()
        Me.lblOtherChanges = New System.Windows.Forms.Label()
        Me.btnApplyDate = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpGlobalDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblUnitPrice = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkSkipAll = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblQtyToRcv = New System.Windows.Forms.Label()
        Me.cmbApplyDateTo = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkAffectGL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblUseCUP = New System.Windows.Forms.Label()
        Me.cmbApplyCUPTo = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbCalcCUP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.lblAffectGL = New System.Windows.Forms.Label()
        Me.chkHideSkipped = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSkipLines = New System.Windows.Forms.Label()
        Me.chkHideReceived = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblUnmodifiedLines = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblModifiedLines = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTotalLines = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCounters = New System.Windows.Forms.Label()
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
        Me.lblVendorNo = New System.Windows.Forms.Label()
        Me.lblVendorName = New System.Windows.Forms.Label()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.lblOrderDescription = New System.Windows.Forms.Label()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.lblGlobalSettings = New System.Windows.Forms.Label()
        Me.grdOrderItems = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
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
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmInspectStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmTrackStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeltanorPanel1.SuspendLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsContext1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.btnApplyCUP)
        Me.TeltanorPanel1.Controls.Add(Me.lblOtherChanges)
        Me.TeltanorPanel1.Controls.Add(Me.btnApplyDate)
        Me.TeltanorPanel1.Controls.Add(Me.Label2)
        Me.TeltanorPanel1.Controls.Add(Me.dtpGlobalDate)
        Me.TeltanorPanel1.Controls.Add(Me.Label27)
        Me.TeltanorPanel1.Controls.Add(Me.lblDate)
        Me.TeltanorPanel1.Controls.Add(Me.Label11)
        Me.TeltanorPanel1.Controls.Add(Me.Label21)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Controls.Add(Me.lblUnitPrice)
        Me.TeltanorPanel1.Controls.Add(Me.Label9)
        Me.TeltanorPanel1.Controls.Add(Me.Label23)
        Me.TeltanorPanel1.Controls.Add(Me.chkSkipAll)
        Me.TeltanorPanel1.Controls.Add(Me.lblQtyToRcv)
        Me.TeltanorPanel1.Controls.Add(Me.cmbApplyDateTo)
        Me.TeltanorPanel1.Controls.Add(Me.Label25)
        Me.TeltanorPanel1.Controls.Add(Me.chkAffectGL)
        Me.TeltanorPanel1.Controls.Add(Me.lblUseCUP)
        Me.TeltanorPanel1.Controls.Add(Me.cmbApplyCUPTo)
        Me.TeltanorPanel1.Controls.Add(Me.Label10)
        Me.TeltanorPanel1.Controls.Add(Me.cmbCalcCUP)
        Me.TeltanorPanel1.Controls.Add(Me.lblAffectGL)
        Me.TeltanorPanel1.Controls.Add(Me.chkHideSkipped)
        Me.TeltanorPanel1.Controls.Add(Me.Label12)
        Me.TeltanorPanel1.Controls.Add(Me.Label6)
        Me.TeltanorPanel1.Controls.Add(Me.lblSkipLines)
        Me.TeltanorPanel1.Controls.Add(Me.chkHideReceived)
        Me.TeltanorPanel1.Controls.Add(Me.Label19)
        Me.TeltanorPanel1.Controls.Add(Me.lblUnmodifiedLines)
        Me.TeltanorPanel1.Controls.Add(Me.Label7)
        Me.TeltanorPanel1.Controls.Add(Me.lblModifiedLines)
        Me.TeltanorPanel1.Controls.Add(Me.Label5)
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalLines)
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Controls.Add(Me.lblCounters)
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
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorName)
        Me.TeltanorPanel1.Controls.Add(Me.lblPONo)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDescription)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblFY)
        Me.TeltanorPanel1.Controls.Add(Me.lblWH)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDate)
        Me.TeltanorPanel1.Controls.Add(Me.lblGlobalSettings)
        Me.TeltanorPanel1.Controls.Add(Me.grdOrderItems)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(12, 86)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(1141, 470)
        Me.TeltanorPanel1.TabIndex = 1
        '
        'btnApplyCUP
        '
        Me.btnApplyCUP.Location = New System.Drawing.Point(917, 158)
        Me.btnApplyCUP.Name = "btnApplyCUP"
        Me.btnApplyCUP.Size = New System.Drawing.Size(43, 23)
        Me.btnApplyCUP.TabIndex = 7
        Me.btnApplyCUP.Text = "Apply"
        Me.btnApplyCUP.UseVisualStyleBackColor = True
        '
        'lblOtherChanges
        '
        Me.lblOtherChanges.BackColor = System.Drawing.Color.Transparent
        Me.lblOtherChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtherChanges.Location = New System.Drawing.Point(1071, 90)
        Me.lblOtherChanges.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOtherChanges.Name = "lblOtherChanges"
        Me.lblOtherChanges.Size = New System.Drawing.Size(35, 13)
        Me.lblOtherChanges.TabIndex = 231
        Me.lblOtherChanges.Tag = ""
        Me.lblOtherChanges.Text = "000"
        Me.lblOtherChanges.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnApplyDate
        '
        Me.btnApplyDate.Location = New System.Drawing.Point(368, 158)
        Me.btnApplyDate.Name = "btnApplyDate"
        Me.btnApplyDate.Size = New System.Drawing.Size(43, 23)
        Me.btnApplyDate.TabIndex = 2
        Me.btnApplyDate.Text = "Apply"
        Me.btnApplyDate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 137)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 203
        Me.Label2.Text = "Global Settings Entry"
        '
        'dtpGlobalDate
        '
        Me.dtpGlobalDate.AssociateLabel = Nothing
        Me.dtpGlobalDate.AssociateLabelAutoSize = False
        Me.dtpGlobalDate.AssociateLabelHighlightOnFocus = False
        Me.dtpGlobalDate.AssociateLabelPadding = 0
        Me.dtpGlobalDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpGlobalDate.AssociateLabelText = Nothing
        Me.dtpGlobalDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpGlobalDate.ChangeBackColorOnFocus = True
        Me.dtpGlobalDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpGlobalDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.BlankDate
        Me.dtpGlobalDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnly
        Me.dtpGlobalDate.Editable = True
        Me.dtpGlobalDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGlobalDate.HasAssociateLabel = False
        Me.dtpGlobalDate.Location = New System.Drawing.Point(89, 160)
        Me.dtpGlobalDate.Name = "dtpGlobalDate"
        Me.dtpGlobalDate.Size = New System.Drawing.Size(122, 20)
        Me.dtpGlobalDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Advanced
        Me.dtpGlobalDate.TabIndex = 0
        Me.dtpGlobalDate.TabStop = False
        Me.dtpGlobalDate.Value = New Date(2013, 1, 18, 0, 0, 0, 0)
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(987, 90)
        Me.Label27.Margin = New System.Windows.Forms.Padding(0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(84, 13)
        Me.Label27.TabIndex = 230
        Me.Label27.Tag = ""
        Me.Label27.Text = "Other Changes :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(1071, 70)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(35, 13)
        Me.lblDate.TabIndex = 229
        Me.lblDate.Tag = ""
        Me.lblDate.Text = "000"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(780, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 13)
        Me.Label11.TabIndex = 216
        Me.Label11.Tag = ""
        Me.Label11.Text = "Apply CUP to use to :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(1035, 70)
        Me.Label21.Margin = New System.Windows.Forms.Padding(0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 13)
        Me.Label21.TabIndex = 228
        Me.Label21.Tag = ""
        Me.Label21.Text = "Date :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 164)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 204
        Me.Label3.Text = "Receipt Date :"
        '
        'lblUnitPrice
        '
        Me.lblUnitPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitPrice.Location = New System.Drawing.Point(1071, 50)
        Me.lblUnitPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUnitPrice.Name = "lblUnitPrice"
        Me.lblUnitPrice.Size = New System.Drawing.Size(35, 13)
        Me.lblUnitPrice.TabIndex = 227
        Me.lblUnitPrice.Tag = ""
        Me.lblUnitPrice.Text = "000"
        Me.lblUnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(223, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 13)
        Me.Label9.TabIndex = 215
        Me.Label9.Tag = ""
        Me.Label9.Text = "Apply Receipt Date to :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1012, 50)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 226
        Me.Label23.Tag = ""
        Me.Label23.Text = "Unit Price :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSkipAll
        '
        Me.chkSkipAll.AutoSize = True
        Me.chkSkipAll.Editable = True
        Me.chkSkipAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSkipAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSkipAll.Location = New System.Drawing.Point(433, 139)
        Me.chkSkipAll.Name = "chkSkipAll"
        Me.chkSkipAll.Size = New System.Drawing.Size(61, 17)
        Me.chkSkipAll.TabIndex = 3
        Me.chkSkipAll.Text = "Skip All"
        Me.chkSkipAll.UseVisualStyleBackColor = True
        '
        'lblQtyToRcv
        '
        Me.lblQtyToRcv.BackColor = System.Drawing.Color.Transparent
        Me.lblQtyToRcv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyToRcv.Location = New System.Drawing.Point(1071, 30)
        Me.lblQtyToRcv.Margin = New System.Windows.Forms.Padding(0)
        Me.lblQtyToRcv.Name = "lblQtyToRcv"
        Me.lblQtyToRcv.Size = New System.Drawing.Size(35, 13)
        Me.lblQtyToRcv.TabIndex = 225
        Me.lblQtyToRcv.Tag = ""
        Me.lblQtyToRcv.Text = "000"
        Me.lblQtyToRcv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbApplyDateTo
        '
        Me.cmbApplyDateTo.AssociateLabel = Nothing
        Me.cmbApplyDateTo.AssociateLabelAutoSize = False
        Me.cmbApplyDateTo.AssociateLabelHighlightOnFocus = False
        Me.cmbApplyDateTo.AssociateLabelPadding = 0
        Me.cmbApplyDateTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbApplyDateTo.AssociateLabelText = Nothing
        Me.cmbApplyDateTo.BackColor = System.Drawing.Color.White
        Me.cmbApplyDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbApplyDateTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbApplyDateTo.Editable = True
        Me.cmbApplyDateTo.FormattingEnabled = True
        Me.cmbApplyDateTo.GrowOnGotFocus = False
        Me.cmbApplyDateTo.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbApplyDateTo.HasAssociateLabel = False
        Me.cmbApplyDateTo.IsMasterFile = False
        Me.cmbApplyDateTo.Location = New System.Drawing.Point(226, 160)
        Me.cmbApplyDateTo.Name = "cmbApplyDateTo"
        Me.cmbApplyDateTo.Size = New System.Drawing.Size(133, 21)
        Me.cmbApplyDateTo.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1009, 30)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 13)
        Me.Label25.TabIndex = 224
        Me.Label25.Tag = ""
        Me.Label25.Text = "QtyToRcv :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAffectGL
        '
        Me.chkAffectGL.AutoSize = True
        Me.chkAffectGL.Editable = True
        Me.chkAffectGL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAffectGL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAffectGL.Location = New System.Drawing.Point(433, 162)
        Me.chkAffectGL.Name = "chkAffectGL"
        Me.chkAffectGL.Size = New System.Drawing.Size(71, 17)
        Me.chkAffectGL.TabIndex = 4
        Me.chkAffectGL.Text = "Affect GL"
        Me.chkAffectGL.UseVisualStyleBackColor = True
        '
        'lblUseCUP
        '
        Me.lblUseCUP.BackColor = System.Drawing.Color.Transparent
        Me.lblUseCUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUseCUP.Location = New System.Drawing.Point(929, 70)
        Me.lblUseCUP.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUseCUP.Name = "lblUseCUP"
        Me.lblUseCUP.Size = New System.Drawing.Size(35, 13)
        Me.lblUseCUP.TabIndex = 223
        Me.lblUseCUP.Tag = ""
        Me.lblUseCUP.Text = "000"
        Me.lblUseCUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbApplyCUPTo
        '
        Me.cmbApplyCUPTo.AssociateLabel = Nothing
        Me.cmbApplyCUPTo.AssociateLabelAutoSize = False
        Me.cmbApplyCUPTo.AssociateLabelHighlightOnFocus = False
        Me.cmbApplyCUPTo.AssociateLabelPadding = 0
        Me.cmbApplyCUPTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbApplyCUPTo.AssociateLabelText = Nothing
        Me.cmbApplyCUPTo.BackColor = System.Drawing.Color.White
        Me.cmbApplyCUPTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbApplyCUPTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbApplyCUPTo.Editable = True
        Me.cmbApplyCUPTo.FormattingEnabled = True
        Me.cmbApplyCUPTo.GrowOnGotFocus = False
        Me.cmbApplyCUPTo.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbApplyCUPTo.HasAssociateLabel = False
        Me.cmbApplyCUPTo.IsMasterFile = False
        Me.cmbApplyCUPTo.Location = New System.Drawing.Point(778, 160)
        Me.cmbApplyCUPTo.Name = "cmbApplyCUPTo"
        Me.cmbApplyCUPTo.Size = New System.Drawing.Size(133, 21)
        Me.cmbApplyCUPTo.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(872, 70)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 222
        Me.Label10.Tag = ""
        Me.Label10.Text = "Use CUP :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCalcCUP
        '
        Me.cmbCalcCUP.AssociateLabel = Nothing
        Me.cmbCalcCUP.AssociateLabelAutoSize = False
        Me.cmbCalcCUP.AssociateLabelHighlightOnFocus = False
        Me.cmbCalcCUP.AssociateLabelPadding = 0
        Me.cmbCalcCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbCalcCUP.AssociateLabelText = Nothing
        Me.cmbCalcCUP.BackColor = System.Drawing.Color.White
        Me.cmbCalcCUP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCalcCUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalcCUP.Editable = True
        Me.cmbCalcCUP.FormattingEnabled = True
        Me.cmbCalcCUP.GrowOnGotFocus = False
        Me.cmbCalcCUP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.cmbCalcCUP.HasAssociateLabel = False
        Me.cmbCalcCUP.IsMasterFile = False
        Me.cmbCalcCUP.Location = New System.Drawing.Point(587, 160)
        Me.cmbCalcCUP.Name = "cmbCalcCUP"
        Me.cmbCalcCUP.Size = New System.Drawing.Size(185, 21)
        Me.cmbCalcCUP.TabIndex = 5
        '
        'lblAffectGL
        '
        Me.lblAffectGL.BackColor = System.Drawing.Color.Transparent
        Me.lblAffectGL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAffectGL.Location = New System.Drawing.Point(929, 50)
        Me.lblAffectGL.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAffectGL.Name = "lblAffectGL"
        Me.lblAffectGL.Size = New System.Drawing.Size(35, 13)
        Me.lblAffectGL.TabIndex = 221
        Me.lblAffectGL.Tag = ""
        Me.lblAffectGL.Text = "000"
        Me.lblAffectGL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkHideSkipped
        '
        Me.chkHideSkipped.AutoSize = True
        Me.chkHideSkipped.Editable = True
        Me.chkHideSkipped.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideSkipped.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideSkipped.Location = New System.Drawing.Point(978, 162)
        Me.chkHideSkipped.Name = "chkHideSkipped"
        Me.chkHideSkipped.Size = New System.Drawing.Size(112, 17)
        Me.chkHideSkipped.TabIndex = 9
        Me.chkHideSkipped.Text = "Hide skipped lines"
        Me.chkHideSkipped.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(871, 50)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 220
        Me.Label12.Tag = ""
        Me.Label12.Text = "Affect GL :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(512, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 208
        Me.Label6.Tag = ""
        Me.Label6.Text = "CUP to Use :"
        '
        'lblSkipLines
        '
        Me.lblSkipLines.BackColor = System.Drawing.Color.Transparent
        Me.lblSkipLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkipLines.Location = New System.Drawing.Point(929, 30)
        Me.lblSkipLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSkipLines.Name = "lblSkipLines"
        Me.lblSkipLines.Size = New System.Drawing.Size(35, 13)
        Me.lblSkipLines.TabIndex = 219
        Me.lblSkipLines.Tag = ""
        Me.lblSkipLines.Text = "000"
        Me.lblSkipLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkHideReceived
        '
        Me.chkHideReceived.AutoSize = True
        Me.chkHideReceived.Editable = True
        Me.chkHideReceived.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideReceived.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideReceived.Location = New System.Drawing.Point(978, 139)
        Me.chkHideReceived.Name = "chkHideReceived"
        Me.chkHideReceived.Size = New System.Drawing.Size(137, 17)
        Me.chkHideReceived.TabIndex = 8
        Me.chkHideReceived.Text = "Hide fully received lines"
        Me.chkHideReceived.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(871, 30)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 218
        Me.Label19.Tag = ""
        Me.Label19.Text = "Skip lines :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnmodifiedLines
        '
        Me.lblUnmodifiedLines.BackColor = System.Drawing.Color.Transparent
        Me.lblUnmodifiedLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnmodifiedLines.Location = New System.Drawing.Point(806, 70)
        Me.lblUnmodifiedLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUnmodifiedLines.Name = "lblUnmodifiedLines"
        Me.lblUnmodifiedLines.Size = New System.Drawing.Size(35, 13)
        Me.lblUnmodifiedLines.TabIndex = 217
        Me.lblUnmodifiedLines.Tag = ""
        Me.lblUnmodifiedLines.Text = "000"
        Me.lblUnmodifiedLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(719, 70)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 216
        Me.Label7.Tag = ""
        Me.Label7.Text = "Unmodified lines :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblModifiedLines
        '
        Me.lblModifiedLines.BackColor = System.Drawing.Color.Transparent
        Me.lblModifiedLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedLines.Location = New System.Drawing.Point(806, 50)
        Me.lblModifiedLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblModifiedLines.Name = "lblModifiedLines"
        Me.lblModifiedLines.Size = New System.Drawing.Size(35, 13)
        Me.lblModifiedLines.TabIndex = 215
        Me.lblModifiedLines.Tag = ""
        Me.lblModifiedLines.Text = "000"
        Me.lblModifiedLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(732, 50)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 214
        Me.Label5.Tag = ""
        Me.Label5.Text = "Modified lines :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalLines
        '
        Me.lblTotalLines.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLines.Location = New System.Drawing.Point(806, 30)
        Me.lblTotalLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalLines.Name = "lblTotalLines"
        Me.lblTotalLines.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalLines.TabIndex = 213
        Me.lblTotalLines.Tag = ""
        Me.lblTotalLines.Text = "000"
        Me.lblTotalLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(745, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 212
        Me.Label1.Tag = ""
        Me.Label1.Text = "Total lines :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCounters
        '
        Me.lblCounters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCounters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounters.Location = New System.Drawing.Point(713, 10)
        Me.lblCounters.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCounters.Name = "lblCounters"
        Me.lblCounters.Size = New System.Drawing.Size(415, 101)
        Me.lblCounters.TabIndex = 205
        '
        'lblTotalOrdered
        '
        Me.lblTotalOrdered.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalOrdered.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOrdered.Location = New System.Drawing.Point(83, 90)
        Me.lblTotalOrdered.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalOrdered.Name = "lblTotalOrdered"
        Me.lblTotalOrdered.Size = New System.Drawing.Size(148, 13)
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
        Me.lblOrderTax.Size = New System.Drawing.Size(148, 13)
        Me.lblOrderTax.TabIndex = 195
        Me.lblOrderTax.Tag = ""
        Me.lblOrderTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalReceived
        '
        Me.lblTotalReceived.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalReceived.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalReceived.Location = New System.Drawing.Point(339, 90)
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
        Me.lblHandlingCharges.Location = New System.Drawing.Point(339, 70)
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
        Me.lblOrderTotal.Location = New System.Drawing.Point(564, 89)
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
        Me.lblTotalAddtlCost.Location = New System.Drawing.Point(564, 69)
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
        Me.lblOrderCost.Location = New System.Drawing.Point(564, 49)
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
        Me.Label17.Location = New System.Drawing.Point(502, 89)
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
        Me.Label16.Location = New System.Drawing.Point(256, 90)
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
        Me.Label14.Location = New System.Drawing.Point(478, 69)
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
        Me.Label13.Location = New System.Drawing.Point(502, 49)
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
        Me.Label8.Location = New System.Drawing.Point(241, 70)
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
        Me.lblVendorName.Location = New System.Drawing.Point(261, 50)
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
        Me.lblPONo.Location = New System.Drawing.Point(584, 10)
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
        Me.lblOrderNo.Location = New System.Drawing.Point(281, 10)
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
        Me.lblOrderDate.Location = New System.Drawing.Point(457, 10)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(53, 13)
        Me.lblOrderDate.TabIndex = 164
        Me.lblOrderDate.Tag = "Order Dt :  "
        Me.lblOrderDate.Text = "Order Dt :"
        '
        'lblGlobalSettings
        '
        Me.lblGlobalSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGlobalSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlobalSettings.Location = New System.Drawing.Point(5, 125)
        Me.lblGlobalSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGlobalSettings.Name = "lblGlobalSettings"
        Me.lblGlobalSettings.Size = New System.Drawing.Size(1123, 67)
        Me.lblGlobalSettings.TabIndex = 232
        '
        'grdOrderItems
        '
        Me.grdOrderItems.AllowAddNew = False
        Me.grdOrderItems.AllowUserToAddRows = False
        Me.grdOrderItems.AllowUserToDeleteRows = False
        Me.grdOrderItems.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdOrderItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdOrderItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdOrderItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdOrderItems.AutoTabInReadOnlyCell = False
        Me.grdOrderItems.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdOrderItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOrderItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.colIOrderNo, Me.colOrderDate, Me.colPONo, Me.colVendorNo, Me.colVendorName, Me.colOrderDescription, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Column2, Me.Column3, Me.Column4, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn6, Me.Column5, Me.Column6, Me.Column1, Me.DataGridViewTextBoxColumn7, Me.Column7, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy})
        Me.grdOrderItems.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.BatchReceipt
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderItems.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdOrderItems.Editable = True
        Me.grdOrderItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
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
        Me.grdOrderItems.Location = New System.Drawing.Point(4, 194)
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
        Me.grdOrderItems.Size = New System.Drawing.Size(1124, 273)
        Me.grdOrderItems.SmartCombo = False
        Me.grdOrderItems.TabIndex = 0
        Me.grdOrderItems.WordWrap = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "WH"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 32
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "FY"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 26
        '
        'colIOrderNo
        '
        Me.colIOrderNo.Frozen = True
        Me.colIOrderNo.HeaderText = "Order No"
        Me.colIOrderNo.Name = "colIOrderNo"
        Me.colIOrderNo.ReadOnly = True
        Me.colIOrderNo.Visible = False
        Me.colIOrderNo.Width = 56
        '
        'colOrderDate
        '
        Me.colOrderDate.Frozen = True
        Me.colOrderDate.HeaderText = "Order date"
        Me.colOrderDate.Name = "colOrderDate"
        Me.colOrderDate.ReadOnly = True
        Me.colOrderDate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colOrderDate.Visible = False
        Me.colOrderDate.Width = 63
        '
        'colPONo
        '
        Me.colPONo.Frozen = True
        Me.colPONo.HeaderText = "PO No"
        Me.colPONo.Name = "colPONo"
        Me.colPONo.ReadOnly = True
        Me.colPONo.Visible = False
        Me.colPONo.Width = 45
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
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "Line"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 52
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Frozen = True
        Me.DataGridViewTextBoxColumn4.HeaderText = "Sk No"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 58
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Frozen = True
        Me.DataGridViewTextBoxColumn5.HeaderText = "Sk description"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 91
        '
        'Column2
        '
        Me.Column2.HeaderText = "Skip"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 34
        '
        'Column3
        '
        Me.Column3.HeaderText = "GL"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 27
        '
        'Column4
        '
        Me.Column4.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Column4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column4.HeaderText = "CUP"
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.Width = 35
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn8.HeaderText = "QtyToRcv"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 81
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn6.HeaderText = "Unit price"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 71
        '
        'Column5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column5.HeaderText = "Ext Price"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 69
        '
        'Column6
        '
        Me.Column6.HeaderText = "Receipt Date"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column6.Width = 87
        '
        'Column1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column1.HeaderText = "Handling"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 74
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn7.HeaderText = "Tax"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 50
        '
        'Column7
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column7.HeaderText = "Net Value"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 73
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn10.HeaderText = "QtyDmg"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 70
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn11.HeaderText = "QtyBOrd"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 72
        '
        'colAddedBy
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colAddedBy.DefaultCellStyle = DataGridViewCellStyle13
        Me.colAddedBy.HeaderText = "BackOrder Reason"
        Me.colAddedBy.Name = "colAddedBy"
        Me.colAddedBy.Width = 113
        '
        'colDateAdded
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colDateAdded.DefaultCellStyle = DataGridViewCellStyle14
        Me.colDateAdded.HeaderText = "Unit Order/Issue"
        Me.colDateAdded.Name = "colDateAdded"
        Me.colDateAdded.ReadOnly = True
        Me.colDateAdded.Width = 101
        '
        'colChangedBy
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colChangedBy.DefaultCellStyle = DataGridViewCellStyle15
        Me.colChangedBy.HeaderText = "Ratio Ord/Iss"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.Width = 87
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
        'frmAddReceiptsBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1165, 583)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "frmAddReceiptsBatch"
        Me.Text = "Add Receipts Batch"
        Me.Controls.SetChildIndex(Me.TeltanorPanel1, 0)
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsContext1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
