Partial Class frmReceiptsInfo
    Inherits frmMasterfileMaintenanceFormBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblToUOI = New System.Windows.Forms.Label()
        Me.lblRatioUOO = New System.Windows.Forms.Label()
        Me.lblBackOrdersRemaining = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblBackOrdersReceived = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTax = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtBOrdReason = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtHandlingCharge = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtUnitPrice = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtToUOI = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtRatioUOO = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtQtyBOrdered = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtQtyDmgd = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtRctDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.txtQtyRcvd = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtStockNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtLineNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.chkAffectGL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblQtyRcvToIss = New System.Windows.Forms.Label()
        Me.lblUOI = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblStockDesc = New System.Windows.Forms.Label()
        Me.lblUOO = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblExtPrice = New System.Windows.Forms.Label()
        Me.lblNetValue = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblSoS = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblSkSoS = New System.Windows.Forms.Label()
        Me.lblSkValue = New System.Windows.Forms.Label()
        Me.lblSkAUP = New System.Windows.Forms.Label()
        Me.lblSkCUP = New System.Windows.Forms.Label()
        Me.lblAfterSoS = New System.Windows.Forms.Label()
        Me.lblAfterValue = New System.Windows.Forms.Label()
        Me.lblAfterAUP = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbCalcCUP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtAfterCUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblVendorNo = New System.Windows.Forms.Label()
        Me.lblTotalOrderCost = New System.Windows.Forms.Label()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.lblBalOnOrder = New System.Windows.Forms.Label()
        Me.lblCancelled = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblOnBackOrder = New System.Windows.Forms.Label()
        Me.lblDamaged = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblPrevOrdered = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblHandlingCharges = New System.Windows.Forms.Label()
        Me.lblPrevReceived = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblNetCost = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblVendorName = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblTaxCaption = New System.Windows.Forms.Label()
        Me.lblOrderDescription = New System.Windows.Forms.Label()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.TeltanorPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Controls.Add(Me.Label9)
        Me.TeltanorPanel1.Controls.Add(Me.lblToUOI)
        Me.TeltanorPanel1.Controls.Add(Me.lblRatioUOO)
        Me.TeltanorPanel1.Controls.Add(Me.lblBackOrdersRemaining)
        Me.TeltanorPanel1.Controls.Add(Me.Label6)
        Me.TeltanorPanel1.Controls.Add(Me.lblBackOrdersReceived)
        Me.TeltanorPanel1.Controls.Add(Me.Label2)
        Me.TeltanorPanel1.Controls.Add(Me.txtTax)
        Me.TeltanorPanel1.Controls.Add(Me.Label43)
        Me.TeltanorPanel1.Controls.Add(Me.txtBOrdReason)
        Me.TeltanorPanel1.Controls.Add(Me.Label42)
        Me.TeltanorPanel1.Controls.Add(Me.txtHandlingCharge)
        Me.TeltanorPanel1.Controls.Add(Me.Label41)
        Me.TeltanorPanel1.Controls.Add(Me.Label40)
        Me.TeltanorPanel1.Controls.Add(Me.txtUnitPrice)
        Me.TeltanorPanel1.Controls.Add(Me.txtToUOI)
        Me.TeltanorPanel1.Controls.Add(Me.Label39)
        Me.TeltanorPanel1.Controls.Add(Me.Label38)
        Me.TeltanorPanel1.Controls.Add(Me.Label37)
        Me.TeltanorPanel1.Controls.Add(Me.Label36)
        Me.TeltanorPanel1.Controls.Add(Me.Label32)
        Me.TeltanorPanel1.Controls.Add(Me.Label31)
        Me.TeltanorPanel1.Controls.Add(Me.txtRatioUOO)
        Me.TeltanorPanel1.Controls.Add(Me.txtQtyBOrdered)
        Me.TeltanorPanel1.Controls.Add(Me.txtQtyDmgd)
        Me.TeltanorPanel1.Controls.Add(Me.qdtRctDate)
        Me.TeltanorPanel1.Controls.Add(Me.txtQtyRcvd)
        Me.TeltanorPanel1.Controls.Add(Me.Label30)
        Me.TeltanorPanel1.Controls.Add(Me.txtStockNo)
        Me.TeltanorPanel1.Controls.Add(Me.txtLineNo)
        Me.TeltanorPanel1.Controls.Add(Me.chkAffectGL)
        Me.TeltanorPanel1.Controls.Add(Me.lblQtyRcvToIss)
        Me.TeltanorPanel1.Controls.Add(Me.lblUOI)
        Me.TeltanorPanel1.Controls.Add(Me.Label29)
        Me.TeltanorPanel1.Controls.Add(Me.Label18)
        Me.TeltanorPanel1.Controls.Add(Me.lblStockDesc)
        Me.TeltanorPanel1.Controls.Add(Me.lblUOO)
        Me.TeltanorPanel1.Controls.Add(Me.Label21)
        Me.TeltanorPanel1.Controls.Add(Me.Label23)
        Me.TeltanorPanel1.Controls.Add(Me.lblExtPrice)
        Me.TeltanorPanel1.Controls.Add(Me.lblNetValue)
        Me.TeltanorPanel1.Controls.Add(Me.Label26)
        Me.TeltanorPanel1.Controls.Add(Me.Label27)
        Me.TeltanorPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.TeltanorPanel1.Controls.Add(Me.Label11)
        Me.TeltanorPanel1.Controls.Add(Me.Label22)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalOrderCost)
        Me.TeltanorPanel1.Controls.Add(Me.lblTax)
        Me.TeltanorPanel1.Controls.Add(Me.lblBalOnOrder)
        Me.TeltanorPanel1.Controls.Add(Me.lblCancelled)
        Me.TeltanorPanel1.Controls.Add(Me.Label7)
        Me.TeltanorPanel1.Controls.Add(Me.lblOnBackOrder)
        Me.TeltanorPanel1.Controls.Add(Me.lblDamaged)
        Me.TeltanorPanel1.Controls.Add(Me.Label10)
        Me.TeltanorPanel1.Controls.Add(Me.lblPrevOrdered)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Controls.Add(Me.lblHandlingCharges)
        Me.TeltanorPanel1.Controls.Add(Me.lblPrevReceived)
        Me.TeltanorPanel1.Controls.Add(Me.Label13)
        Me.TeltanorPanel1.Controls.Add(Me.Label5)
        Me.TeltanorPanel1.Controls.Add(Me.lblNetCost)
        Me.TeltanorPanel1.Controls.Add(Me.Label17)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorName)
        Me.TeltanorPanel1.Controls.Add(Me.Label16)
        Me.TeltanorPanel1.Controls.Add(Me.lblPONo)
        Me.TeltanorPanel1.Controls.Add(Me.Label15)
        Me.TeltanorPanel1.Controls.Add(Me.Label8)
        Me.TeltanorPanel1.Controls.Add(Me.lblTaxCaption)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDescription)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblFY)
        Me.TeltanorPanel1.Controls.Add(Me.lblWH)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDate)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(12, 79)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(806, 538)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(736, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 257
        Me.Label1.Text = "UOI"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(578, 38)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 255
        Me.Label9.Text = "Stock Item   UOO"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblToUOI
        '
        Me.lblToUOI.BackColor = System.Drawing.Color.Transparent
        Me.lblToUOI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblToUOI.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToUOI.Location = New System.Drawing.Point(677, 51)
        Me.lblToUOI.Margin = New System.Windows.Forms.Padding(0)
        Me.lblToUOI.Name = "lblToUOI"
        Me.lblToUOI.Size = New System.Drawing.Size(85, 21)
        Me.lblToUOI.TabIndex = 254
        Me.lblToUOI.Tag = ""
        Me.lblToUOI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRatioUOO
        '
        Me.lblRatioUOO.BackColor = System.Drawing.Color.Transparent
        Me.lblRatioUOO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRatioUOO.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRatioUOO.Location = New System.Drawing.Point(584, 51)
        Me.lblRatioUOO.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRatioUOO.Name = "lblRatioUOO"
        Me.lblRatioUOO.Size = New System.Drawing.Size(85, 21)
        Me.lblRatioUOO.TabIndex = 253
        Me.lblRatioUOO.Tag = ""
        Me.lblRatioUOO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBackOrdersRemaining
        '
        Me.lblBackOrdersRemaining.BackColor = System.Drawing.Color.Transparent
        Me.lblBackOrdersRemaining.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackOrdersRemaining.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackOrdersRemaining.Location = New System.Drawing.Point(378, 468)
        Me.lblBackOrdersRemaining.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBackOrdersRemaining.Name = "lblBackOrdersRemaining"
        Me.lblBackOrdersRemaining.Size = New System.Drawing.Size(105, 13)
        Me.lblBackOrdersRemaining.TabIndex = 251
        Me.lblBackOrdersRemaining.Tag = ""
        Me.lblBackOrdersRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(262, 468)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 250
        Me.Label6.Text = "Backorders remaining :"
        '
        'lblBackOrdersReceived
        '
        Me.lblBackOrdersReceived.BackColor = System.Drawing.Color.Transparent
        Me.lblBackOrdersReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackOrdersReceived.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackOrdersReceived.Location = New System.Drawing.Point(378, 446)
        Me.lblBackOrdersReceived.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBackOrdersReceived.Name = "lblBackOrdersReceived"
        Me.lblBackOrdersReceived.Size = New System.Drawing.Size(105, 13)
        Me.lblBackOrdersReceived.TabIndex = 249
        Me.lblBackOrdersReceived.Tag = ""
        Me.lblBackOrdersReceived.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(266, 446)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 248
        Me.Label2.Text = "Backorders received :"
        '
        'txtTax
        '
        Me.txtTax.AllowNegativeNumbers = False
        Me.txtTax.AssociateLabel = Nothing
        Me.txtTax.AssociateLabelAutoSize = False
        Me.txtTax.AssociateLabelHighlightOnFocus = False
        Me.txtTax.AssociateLabelPadding = 0
        Me.txtTax.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtTax.AssociateLabelText = Nothing
        Me.txtTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTax.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTax.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtTax.ChangeBackColorOnFocus = True
        Me.txtTax.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.BLANK
        Me.txtTax.Editable = True
        Me.txtTax.EnforceLowerCase = False
        Me.txtTax.EnforceNormalCase = False
        Me.txtTax.EnforceUpperCase = False
        Me.txtTax.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTax.HasAssociateLabel = False
        Me.txtTax.Location = New System.Drawing.Point(307, 123)
        Me.txtTax.MaxLength = 12
        Me.txtTax.MoneyPrecision = 2
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(90, 21)
        Me.txtTax.StripTabsAndNewlinesFromClipboardText = False
        Me.txtTax.StripTabsFromClipboardText = True
        Me.txtTax.TabIndex = 10
        Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(433, 127)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 13)
        Me.Label43.TabIndex = 246
        Me.Label43.Text = "Back order reason :"
        '
        'txtBOrdReason
        '
        Me.txtBOrdReason.AllowNegativeNumbers = False
        Me.txtBOrdReason.AssociateLabel = Nothing
        Me.txtBOrdReason.AssociateLabelAutoSize = False
        Me.txtBOrdReason.AssociateLabelHighlightOnFocus = False
        Me.txtBOrdReason.AssociateLabelPadding = 0
        Me.txtBOrdReason.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtBOrdReason.AssociateLabelText = Nothing
        Me.txtBOrdReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBOrdReason.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBOrdReason.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtBOrdReason.ChangeBackColorOnFocus = True
        Me.txtBOrdReason.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.txtBOrdReason.Editable = False
        Me.txtBOrdReason.EnforceLowerCase = False
        Me.txtBOrdReason.EnforceNormalCase = False
        Me.txtBOrdReason.EnforceUpperCase = False
        Me.txtBOrdReason.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBOrdReason.HasAssociateLabel = False
        Me.txtBOrdReason.Location = New System.Drawing.Point(539, 123)
        Me.txtBOrdReason.MaxLength = 30
        Me.txtBOrdReason.MoneyPrecision = 2
        Me.txtBOrdReason.Name = "txtBOrdReason"
        Me.txtBOrdReason.ReadOnly = True
        Me.txtBOrdReason.Size = New System.Drawing.Size(223, 21)
        Me.txtBOrdReason.StripTabsAndNewlinesFromClipboardText = False
        Me.txtBOrdReason.StripTabsFromClipboardText = True
        Me.txtBOrdReason.TabIndex = 11
        Me.txtBOrdReason.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(274, 127)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(31, 13)
        Me.Label42.TabIndex = 244
        Me.Label42.Text = "Tax :"
        '
        'txtHandlingCharge
        '
        Me.txtHandlingCharge.AllowNegativeNumbers = False
        Me.txtHandlingCharge.AssociateLabel = Nothing
        Me.txtHandlingCharge.AssociateLabelAutoSize = False
        Me.txtHandlingCharge.AssociateLabelHighlightOnFocus = False
        Me.txtHandlingCharge.AssociateLabelPadding = 0
        Me.txtHandlingCharge.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtHandlingCharge.AssociateLabelText = Nothing
        Me.txtHandlingCharge.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHandlingCharge.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHandlingCharge.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtHandlingCharge.ChangeBackColorOnFocus = True
        Me.txtHandlingCharge.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.BLANK
        Me.txtHandlingCharge.Editable = True
        Me.txtHandlingCharge.EnforceLowerCase = False
        Me.txtHandlingCharge.EnforceNormalCase = False
        Me.txtHandlingCharge.EnforceUpperCase = False
        Me.txtHandlingCharge.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHandlingCharge.HasAssociateLabel = False
        Me.txtHandlingCharge.Location = New System.Drawing.Point(116, 123)
        Me.txtHandlingCharge.MaxLength = 12
        Me.txtHandlingCharge.MoneyPrecision = 2
        Me.txtHandlingCharge.Name = "txtHandlingCharge"
        Me.txtHandlingCharge.Size = New System.Drawing.Size(90, 21)
        Me.txtHandlingCharge.StripTabsAndNewlinesFromClipboardText = False
        Me.txtHandlingCharge.StripTabsFromClipboardText = True
        Me.txtHandlingCharge.TabIndex = 9
        Me.txtHandlingCharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(30, 127)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(76, 13)
        Me.Label41.TabIndex = 242
        Me.Label41.Text = "Handling chg :"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(590, 80)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(146, 13)
        Me.Label40.TabIndex = 240
        Me.Label40.Text = "Ratio Ord           :           Issue"
        '
        'txtUnitPrice
        '
        Me.txtUnitPrice.AllowNegativeNumbers = False
        Me.txtUnitPrice.AssociateLabel = Nothing
        Me.txtUnitPrice.AssociateLabelAutoSize = False
        Me.txtUnitPrice.AssociateLabelHighlightOnFocus = False
        Me.txtUnitPrice.AssociateLabelPadding = 0
        Me.txtUnitPrice.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtUnitPrice.AssociateLabelText = Nothing
        Me.txtUnitPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitPrice.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitPrice.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitPrice.ChangeBackColorOnFocus = True
        Me.txtUnitPrice.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.BLANK
        Me.txtUnitPrice.Editable = True
        Me.txtUnitPrice.EnforceLowerCase = False
        Me.txtUnitPrice.EnforceNormalCase = False
        Me.txtUnitPrice.EnforceUpperCase = False
        Me.txtUnitPrice.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitPrice.HasAssociateLabel = False
        Me.txtUnitPrice.Location = New System.Drawing.Point(209, 96)
        Me.txtUnitPrice.MaxLength = 12
        Me.txtUnitPrice.MoneyPrecision = 4
        Me.txtUnitPrice.Name = "txtUnitPrice"
        Me.txtUnitPrice.Size = New System.Drawing.Size(90, 21)
        Me.txtUnitPrice.StripTabsAndNewlinesFromClipboardText = False
        Me.txtUnitPrice.StripTabsFromClipboardText = True
        Me.txtUnitPrice.TabIndex = 3
        Me.txtUnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtToUOI
        '
        Me.txtToUOI.AllowNegativeNumbers = False
        Me.txtToUOI.AssociateLabel = Nothing
        Me.txtToUOI.AssociateLabelAutoSize = False
        Me.txtToUOI.AssociateLabelHighlightOnFocus = False
        Me.txtToUOI.AssociateLabelPadding = 0
        Me.txtToUOI.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtToUOI.AssociateLabelText = Nothing
        Me.txtToUOI.BackColor = System.Drawing.Color.White
        Me.txtToUOI.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToUOI.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToUOI.ChangeBackColorOnFocus = True
        Me.txtToUOI.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtToUOI.Editable = True
        Me.txtToUOI.EnforceLowerCase = False
        Me.txtToUOI.EnforceNormalCase = False
        Me.txtToUOI.EnforceUpperCase = False
        Me.txtToUOI.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToUOI.HasAssociateLabel = False
        Me.txtToUOI.Location = New System.Drawing.Point(677, 96)
        Me.txtToUOI.MaxLength = 10
        Me.txtToUOI.MoneyPrecision = 2
        Me.txtToUOI.Name = "txtToUOI"
        Me.txtToUOI.Size = New System.Drawing.Size(85, 21)
        Me.txtToUOI.StripTabsAndNewlinesFromClipboardText = False
        Me.txtToUOI.StripTabsFromClipboardText = True
        Me.txtToUOI.TabIndex = 8
        Me.txtToUOI.TabStop = False
        Me.txtToUOI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(501, 80)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(47, 13)
        Me.Label39.TabIndex = 239
        Me.Label39.Text = "QtyBOrd"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(417, 80)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 13)
        Me.Label38.TabIndex = 238
        Me.Label38.Text = "QtyDmg"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(324, 80)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 13)
        Me.Label37.TabIndex = 237
        Me.Label37.Text = "Date"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(226, 80)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 13)
        Me.Label36.TabIndex = 236
        Me.Label36.Text = "Unit Price"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(135, 80)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(43, 13)
        Me.Label32.TabIndex = 235
        Me.Label32.Text = "QtyRcv"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(21, 80)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 13)
        Me.Label31.TabIndex = 233
        Me.Label31.Text = "Line #"
        '
        'txtRatioUOO
        '
        Me.txtRatioUOO.AllowNegativeNumbers = False
        Me.txtRatioUOO.AssociateLabel = Nothing
        Me.txtRatioUOO.AssociateLabelAutoSize = False
        Me.txtRatioUOO.AssociateLabelHighlightOnFocus = False
        Me.txtRatioUOO.AssociateLabelPadding = 0
        Me.txtRatioUOO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtRatioUOO.AssociateLabelText = Nothing
        Me.txtRatioUOO.BackColor = System.Drawing.Color.White
        Me.txtRatioUOO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRatioUOO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRatioUOO.ChangeBackColorOnFocus = True
        Me.txtRatioUOO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRatioUOO.Editable = True
        Me.txtRatioUOO.EnforceLowerCase = False
        Me.txtRatioUOO.EnforceNormalCase = False
        Me.txtRatioUOO.EnforceUpperCase = False
        Me.txtRatioUOO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatioUOO.HasAssociateLabel = False
        Me.txtRatioUOO.Location = New System.Drawing.Point(584, 96)
        Me.txtRatioUOO.MaxLength = 10
        Me.txtRatioUOO.MoneyPrecision = 2
        Me.txtRatioUOO.Name = "txtRatioUOO"
        Me.txtRatioUOO.Size = New System.Drawing.Size(85, 21)
        Me.txtRatioUOO.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRatioUOO.StripTabsFromClipboardText = True
        Me.txtRatioUOO.TabIndex = 7
        Me.txtRatioUOO.TabStop = False
        Me.txtRatioUOO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQtyBOrdered
        '
        Me.txtQtyBOrdered.AllowNegativeNumbers = True
        Me.txtQtyBOrdered.AssociateLabel = Nothing
        Me.txtQtyBOrdered.AssociateLabelAutoSize = False
        Me.txtQtyBOrdered.AssociateLabelHighlightOnFocus = False
        Me.txtQtyBOrdered.AssociateLabelPadding = 0
        Me.txtQtyBOrdered.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtQtyBOrdered.AssociateLabelText = Nothing
        Me.txtQtyBOrdered.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyBOrdered.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyBOrdered.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyBOrdered.ChangeBackColorOnFocus = True
        Me.txtQtyBOrdered.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtQtyBOrdered.Editable = True
        Me.txtQtyBOrdered.EnforceLowerCase = False
        Me.txtQtyBOrdered.EnforceNormalCase = False
        Me.txtQtyBOrdered.EnforceUpperCase = False
        Me.txtQtyBOrdered.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyBOrdered.HasAssociateLabel = False
        Me.txtQtyBOrdered.Location = New System.Drawing.Point(491, 96)
        Me.txtQtyBOrdered.MaxLength = 10
        Me.txtQtyBOrdered.MoneyPrecision = 2
        Me.txtQtyBOrdered.Name = "txtQtyBOrdered"
        Me.txtQtyBOrdered.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyBOrdered.StripTabsAndNewlinesFromClipboardText = False
        Me.txtQtyBOrdered.StripTabsFromClipboardText = True
        Me.txtQtyBOrdered.TabIndex = 6
        Me.txtQtyBOrdered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQtyDmgd
        '
        Me.txtQtyDmgd.AllowNegativeNumbers = False
        Me.txtQtyDmgd.AssociateLabel = Nothing
        Me.txtQtyDmgd.AssociateLabelAutoSize = False
        Me.txtQtyDmgd.AssociateLabelHighlightOnFocus = False
        Me.txtQtyDmgd.AssociateLabelPadding = 0
        Me.txtQtyDmgd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtQtyDmgd.AssociateLabelText = Nothing
        Me.txtQtyDmgd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyDmgd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyDmgd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyDmgd.ChangeBackColorOnFocus = True
        Me.txtQtyDmgd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtQtyDmgd.Editable = True
        Me.txtQtyDmgd.EnforceLowerCase = False
        Me.txtQtyDmgd.EnforceNormalCase = False
        Me.txtQtyDmgd.EnforceUpperCase = False
        Me.txtQtyDmgd.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyDmgd.HasAssociateLabel = False
        Me.txtQtyDmgd.Location = New System.Drawing.Point(398, 96)
        Me.txtQtyDmgd.MaxLength = 10
        Me.txtQtyDmgd.MoneyPrecision = 2
        Me.txtQtyDmgd.Name = "txtQtyDmgd"
        Me.txtQtyDmgd.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyDmgd.StripTabsAndNewlinesFromClipboardText = False
        Me.txtQtyDmgd.StripTabsFromClipboardText = True
        Me.txtQtyDmgd.TabIndex = 5
        Me.txtQtyDmgd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qdtRctDate
        '
        Me.qdtRctDate.AssociateLabel = Nothing
        Me.qdtRctDate.AssociateLabelAutoSize = False
        Me.qdtRctDate.AssociateLabelHighlightOnFocus = False
        Me.qdtRctDate.AssociateLabelPadding = 0
        Me.qdtRctDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.qdtRctDate.AssociateLabelText = Nothing
        Me.qdtRctDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtRctDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtRctDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.DateOnErrorUseCurrentDate
        Me.qdtRctDate.DateOnScreen = New Date(2008, 6, 30, 0, 0, 0, 0)
        Me.qdtRctDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.Standard
        Me.qdtRctDate.Editable = True
        Me.qdtRctDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtRctDate.HasAssociateLabel = False
        Me.qdtRctDate.Location = New System.Drawing.Point(307, 96)
        Me.qdtRctDate.Name = "qdtRctDate"
        Me.qdtRctDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtRctDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.ShowAllSpins
        Me.qdtRctDate.TabIndex = 4
        Me.qdtRctDate.TabStop = False
        Me.qdtRctDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'txtQtyRcvd
        '
        Me.txtQtyRcvd.AllowNegativeNumbers = False
        Me.txtQtyRcvd.AssociateLabel = Nothing
        Me.txtQtyRcvd.AssociateLabelAutoSize = False
        Me.txtQtyRcvd.AssociateLabelHighlightOnFocus = False
        Me.txtQtyRcvd.AssociateLabelPadding = 0
        Me.txtQtyRcvd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtQtyRcvd.AssociateLabelText = Nothing
        Me.txtQtyRcvd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyRcvd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyRcvd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyRcvd.ChangeBackColorOnFocus = True
        Me.txtQtyRcvd.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtQtyRcvd.Editable = True
        Me.txtQtyRcvd.EnforceLowerCase = False
        Me.txtQtyRcvd.EnforceNormalCase = False
        Me.txtQtyRcvd.EnforceUpperCase = False
        Me.txtQtyRcvd.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyRcvd.HasAssociateLabel = False
        Me.txtQtyRcvd.Location = New System.Drawing.Point(116, 96)
        Me.txtQtyRcvd.MaxLength = 10
        Me.txtQtyRcvd.MoneyPrecision = 2
        Me.txtQtyRcvd.Multiline = True
        Me.txtQtyRcvd.Name = "txtQtyRcvd"
        Me.txtQtyRcvd.Size = New System.Drawing.Size(85, 20)
        Me.txtQtyRcvd.StripTabsAndNewlinesFromClipboardText = False
        Me.txtQtyRcvd.StripTabsFromClipboardText = True
        Me.txtQtyRcvd.TabIndex = 2
        Me.txtQtyRcvd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(64, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 224
        Me.Label30.Text = "Stock No"
        '
        'txtStockNo
        '
        Me.txtStockNo.AllowNegativeNumbers = False
        Me.txtStockNo.AssociateLabel = Nothing
        Me.txtStockNo.AssociateLabelAutoSize = False
        Me.txtStockNo.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo.AssociateLabelPadding = 0
        Me.txtStockNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtStockNo.AssociateLabelText = Nothing
        Me.txtStockNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo.ChangeBackColorOnFocus = True
        Me.txtStockNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtStockNo.Editable = True
        Me.txtStockNo.EnforceLowerCase = False
        Me.txtStockNo.EnforceNormalCase = False
        Me.txtStockNo.EnforceUpperCase = False
        Me.txtStockNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo.HasAssociateLabel = False
        Me.txtStockNo.Location = New System.Drawing.Point(59, 96)
        Me.txtStockNo.MaxLength = 6
        Me.txtStockNo.MoneyPrecision = 2
        Me.txtStockNo.Name = "txtStockNo"
        Me.txtStockNo.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo.StripTabsFromClipboardText = True
        Me.txtStockNo.TabIndex = 1
        '
        'txtLineNo
        '
        Me.txtLineNo.AllowNegativeNumbers = False
        Me.txtLineNo.AssociateLabel = Nothing
        Me.txtLineNo.AssociateLabelAutoSize = False
        Me.txtLineNo.AssociateLabelHighlightOnFocus = False
        Me.txtLineNo.AssociateLabelPadding = 0
        Me.txtLineNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtLineNo.AssociateLabelText = Nothing
        Me.txtLineNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLineNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLineNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLineNo.ChangeBackColorOnFocus = True
        Me.txtLineNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtLineNo.Editable = True
        Me.txtLineNo.EnforceLowerCase = False
        Me.txtLineNo.EnforceNormalCase = False
        Me.txtLineNo.EnforceUpperCase = False
        Me.txtLineNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLineNo.HasAssociateLabel = False
        Me.txtLineNo.Location = New System.Drawing.Point(21, 96)
        Me.txtLineNo.MaxLength = 4
        Me.txtLineNo.MoneyPrecision = 2
        Me.txtLineNo.Name = "txtLineNo"
        Me.txtLineNo.Size = New System.Drawing.Size(37, 21)
        Me.txtLineNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLineNo.StripTabsFromClipboardText = True
        Me.txtLineNo.TabIndex = 0
        Me.txtLineNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAffectGL
        '
        Me.chkAffectGL.AutoSize = True
        Me.chkAffectGL.Editable = True
        Me.chkAffectGL.Location = New System.Drawing.Point(92, 214)
        Me.chkAffectGL.Name = "chkAffectGL"
        Me.chkAffectGL.Size = New System.Drawing.Size(167, 17)
        Me.chkAffectGL.TabIndex = 12
        Me.chkAffectGL.Text = "Affect GL with this transaction"
        Me.chkAffectGL.UseVisualStyleBackColor = True
        '
        'lblQtyRcvToIss
        '
        Me.lblQtyRcvToIss.BackColor = System.Drawing.Color.Transparent
        Me.lblQtyRcvToIss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQtyRcvToIss.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyRcvToIss.Location = New System.Drawing.Point(507, 216)
        Me.lblQtyRcvToIss.Margin = New System.Windows.Forms.Padding(0)
        Me.lblQtyRcvToIss.Name = "lblQtyRcvToIss"
        Me.lblQtyRcvToIss.Size = New System.Drawing.Size(99, 13)
        Me.lblQtyRcvToIss.TabIndex = 220
        Me.lblQtyRcvToIss.Tag = ""
        Me.lblQtyRcvToIss.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUOI
        '
        Me.lblUOI.BackColor = System.Drawing.Color.Transparent
        Me.lblUOI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUOI.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOI.Location = New System.Drawing.Point(507, 191)
        Me.lblUOI.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUOI.Name = "lblUOI"
        Me.lblUOI.Size = New System.Drawing.Size(99, 13)
        Me.lblUOI.TabIndex = 218
        Me.lblUOI.Tag = ""
        Me.lblUOI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(450, 215)
        Me.Label29.Margin = New System.Windows.Forms.Padding(0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 13)
        Me.Label29.TabIndex = 219
        Me.Label29.Text = "Issue Qty :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(420, 191)
        Me.Label18.Margin = New System.Windows.Forms.Padding(0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 217
        Me.Label18.Text = "Unit/issue desc :"
        '
        'lblStockDesc
        '
        Me.lblStockDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblStockDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStockDesc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStockDesc.Location = New System.Drawing.Point(297, 170)
        Me.lblStockDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStockDesc.Name = "lblStockDesc"
        Me.lblStockDesc.Size = New System.Drawing.Size(378, 13)
        Me.lblStockDesc.TabIndex = 216
        Me.lblStockDesc.Tag = ""
        Me.lblStockDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUOO
        '
        Me.lblUOO.BackColor = System.Drawing.Color.Transparent
        Me.lblUOO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUOO.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOO.Location = New System.Drawing.Point(297, 192)
        Me.lblUOO.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUOO.Name = "lblUOO"
        Me.lblUOO.Size = New System.Drawing.Size(99, 13)
        Me.lblUOO.TabIndex = 215
        Me.lblUOO.Tag = ""
        Me.lblUOO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(204, 192)
        Me.Label21.Margin = New System.Windows.Forms.Padding(0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 13)
        Me.Label21.TabIndex = 214
        Me.Label21.Text = "Unit/order desc :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(220, 170)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 13)
        Me.Label23.TabIndex = 213
        Me.Label23.Text = "Stock Desc :"
        '
        'lblExtPrice
        '
        Me.lblExtPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblExtPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExtPrice.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtPrice.Location = New System.Drawing.Point(92, 170)
        Me.lblExtPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblExtPrice.Name = "lblExtPrice"
        Me.lblExtPrice.Size = New System.Drawing.Size(99, 13)
        Me.lblExtPrice.TabIndex = 212
        Me.lblExtPrice.Tag = ""
        Me.lblExtPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetValue
        '
        Me.lblNetValue.BackColor = System.Drawing.Color.Transparent
        Me.lblNetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetValue.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetValue.Location = New System.Drawing.Point(92, 192)
        Me.lblNetValue.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNetValue.Name = "lblNetValue"
        Me.lblNetValue.Size = New System.Drawing.Size(99, 13)
        Me.lblNetValue.TabIndex = 211
        Me.lblNetValue.Tag = ""
        Me.lblNetValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(25, 192)
        Me.Label26.Margin = New System.Windows.Forms.Padding(0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 13)
        Me.Label26.TabIndex = 210
        Me.Label26.Text = "Net value :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(30, 170)
        Me.Label27.Margin = New System.Windows.Forms.Padding(0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 13)
        Me.Label27.TabIndex = 209
        Me.Label27.Text = "Ext price :"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Inset]
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 211.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label34, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label33, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label35, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSoS, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label45, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label46, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label44, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSkSoS, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSkValue, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSkAUP, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSkCUP, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAfterSoS, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAfterValue, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAfterAUP, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 2, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(21, 237)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 165)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(5, 130)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(218, 33)
        Me.Label34.TabIndex = 133
        Me.Label34.Text = "Chargeable Unit Price"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 98)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(218, 30)
        Me.Label33.TabIndex = 131
        Me.Label33.Text = "Average Unit Price"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(5, 66)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(218, 30)
        Me.Label35.TabIndex = 125
        Me.Label35.Tag = "D"
        Me.Label35.Text = "Value"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSoS
        '
        Me.lblSoS.AutoSize = True
        Me.lblSoS.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblSoS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSoS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoS.Location = New System.Drawing.Point(5, 34)
        Me.lblSoS.Name = "lblSoS"
        Me.lblSoS.Size = New System.Drawing.Size(218, 30)
        Me.lblSoS.TabIndex = 124
        Me.lblSoS.Tag = "D"
        Me.lblSoS.Text = "Stock on shelf"
        Me.lblSoS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(358, 2)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(191, 30)
        Me.Label45.TabIndex = 135
        Me.Label45.Tag = "D"
        Me.Label45.Text = "CUP to use"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(557, 2)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(205, 30)
        Me.Label46.TabIndex = 136
        Me.Label46.Tag = "D"
        Me.Label46.Text = "After"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(231, 2)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(119, 30)
        Me.Label44.TabIndex = 134
        Me.Label44.Tag = "D"
        Me.Label44.Text = "Before"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSkSoS
        '
        Me.lblSkSoS.AutoSize = True
        Me.lblSkSoS.BackColor = System.Drawing.Color.White
        Me.lblSkSoS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkSoS.Location = New System.Drawing.Point(231, 34)
        Me.lblSkSoS.Name = "lblSkSoS"
        Me.lblSkSoS.Size = New System.Drawing.Size(119, 30)
        Me.lblSkSoS.TabIndex = 137
        Me.lblSkSoS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSkValue
        '
        Me.lblSkValue.AutoSize = True
        Me.lblSkValue.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblSkValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkValue.Location = New System.Drawing.Point(231, 66)
        Me.lblSkValue.Name = "lblSkValue"
        Me.lblSkValue.Size = New System.Drawing.Size(119, 30)
        Me.lblSkValue.TabIndex = 138
        Me.lblSkValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSkAUP
        '
        Me.lblSkAUP.AutoSize = True
        Me.lblSkAUP.BackColor = System.Drawing.Color.White
        Me.lblSkAUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkAUP.Location = New System.Drawing.Point(231, 98)
        Me.lblSkAUP.Name = "lblSkAUP"
        Me.lblSkAUP.Size = New System.Drawing.Size(119, 30)
        Me.lblSkAUP.TabIndex = 139
        Me.lblSkAUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSkCUP
        '
        Me.lblSkCUP.AutoSize = True
        Me.lblSkCUP.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblSkCUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkCUP.Location = New System.Drawing.Point(231, 130)
        Me.lblSkCUP.Name = "lblSkCUP"
        Me.lblSkCUP.Size = New System.Drawing.Size(119, 33)
        Me.lblSkCUP.TabIndex = 140
        Me.lblSkCUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterSoS
        '
        Me.lblAfterSoS.AutoSize = True
        Me.lblAfterSoS.BackColor = System.Drawing.Color.White
        Me.lblAfterSoS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterSoS.Location = New System.Drawing.Point(557, 34)
        Me.lblAfterSoS.Name = "lblAfterSoS"
        Me.lblAfterSoS.Size = New System.Drawing.Size(205, 30)
        Me.lblAfterSoS.TabIndex = 141
        Me.lblAfterSoS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterValue
        '
        Me.lblAfterValue.AutoSize = True
        Me.lblAfterValue.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblAfterValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterValue.Location = New System.Drawing.Point(557, 66)
        Me.lblAfterValue.Name = "lblAfterValue"
        Me.lblAfterValue.Size = New System.Drawing.Size(205, 30)
        Me.lblAfterValue.TabIndex = 142
        Me.lblAfterValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterAUP
        '
        Me.lblAfterAUP.AutoSize = True
        Me.lblAfterAUP.BackColor = System.Drawing.Color.White
        Me.lblAfterAUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterAUP.Location = New System.Drawing.Point(557, 98)
        Me.lblAfterAUP.Name = "lblAfterAUP"
        Me.lblAfterAUP.Size = New System.Drawing.Size(205, 30)
        Me.lblAfterAUP.TabIndex = 143
        Me.lblAfterAUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel3.Controls.Add(Me.cmbCalcCUP)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(358, 133)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(191, 27)
        Me.Panel3.TabIndex = 0
        '
        'cmbCalcCUP
        '
        Me.cmbCalcCUP.AssociateLabel = Nothing
        Me.cmbCalcCUP.AssociateLabelAutoSize = False
        Me.cmbCalcCUP.AssociateLabelHighlightOnFocus = False
        Me.cmbCalcCUP.AssociateLabelPadding = 0
        Me.cmbCalcCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.cmbCalcCUP.AssociateLabelText = Nothing
        Me.cmbCalcCUP.BackColor = System.Drawing.Color.White
        Me.cmbCalcCUP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCalcCUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalcCUP.Editable = True
        Me.cmbCalcCUP.FormattingEnabled = True
        Me.cmbCalcCUP.GrowOnGotFocus = False
        Me.cmbCalcCUP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowNone
        Me.cmbCalcCUP.HasAssociateLabel = False
        Me.cmbCalcCUP.IsMasterFile = False
        Me.cmbCalcCUP.Location = New System.Drawing.Point(3, 3)
        Me.cmbCalcCUP.Name = "cmbCalcCUP"
        Me.cmbCalcCUP.Size = New System.Drawing.Size(185, 21)
        Me.cmbCalcCUP.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel5.Controls.Add(Me.txtAfterCUP)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(557, 133)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(205, 27)
        Me.Panel5.TabIndex = 1
        '
        'txtAfterCUP
        '
        Me.txtAfterCUP.AllowNegativeNumbers = False
        Me.txtAfterCUP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAfterCUP.AssociateLabel = Nothing
        Me.txtAfterCUP.AssociateLabelAutoSize = False
        Me.txtAfterCUP.AssociateLabelHighlightOnFocus = False
        Me.txtAfterCUP.AssociateLabelPadding = 0
        Me.txtAfterCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.LeftOfControl
        Me.txtAfterCUP.AssociateLabelText = Nothing
        Me.txtAfterCUP.BackColor = System.Drawing.Color.White
        Me.txtAfterCUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAfterCUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAfterCUP.ChangeBackColorOnFocus = True
        Me.txtAfterCUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.BLANK
        Me.txtAfterCUP.Editable = True
        Me.txtAfterCUP.EnforceLowerCase = False
        Me.txtAfterCUP.EnforceNormalCase = False
        Me.txtAfterCUP.EnforceUpperCase = False
        Me.txtAfterCUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAfterCUP.HasAssociateLabel = False
        Me.txtAfterCUP.Location = New System.Drawing.Point(112, 3)
        Me.txtAfterCUP.MaxLength = 12
        Me.txtAfterCUP.MoneyPrecision = 4
        Me.txtAfterCUP.Name = "txtAfterCUP"
        Me.txtAfterCUP.Size = New System.Drawing.Size(90, 21)
        Me.txtAfterCUP.StripTabsAndNewlinesFromClipboardText = False
        Me.txtAfterCUP.StripTabsFromClipboardText = True
        Me.txtAfterCUP.TabIndex = 0
        Me.txtAfterCUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Silver
        Me.Label12.Location = New System.Drawing.Point(358, 34)
        Me.Label12.Name = "Label12"
        Me.TableLayoutPanel1.SetRowSpan(Me.Label12, 3)
        Me.Label12.Size = New System.Drawing.Size(191, 94)
        Me.Label12.TabIndex = 144
        Me.Label12.Text = "Please choose the CUP you would like to use:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Location = New System.Drawing.Point(10, 147)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(778, 17)
        Me.Label11.TabIndex = 207
        Me.Label11.Text = "______________________________________________________________________________________" & _
            "______________________________________________________________________________"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Maroon
        Me.Label22.Location = New System.Drawing.Point(10, 63)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(778, 17)
        Me.Label22.TabIndex = 206
        Me.Label22.Text = "______________________________________________________________________________________" & _
            "______________________________________________________________________________"
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(14, 50)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(67, 13)
        Me.lblVendorNo.TabIndex = 167
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No : "
        '
        'lblTotalOrderCost
        '
        Me.lblTotalOrderCost.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalOrderCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalOrderCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOrderCost.Location = New System.Drawing.Point(683, 424)
        Me.lblTotalOrderCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalOrderCost.Name = "lblTotalOrderCost"
        Me.lblTotalOrderCost.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalOrderCost.TabIndex = 190
        Me.lblTotalOrderCost.Tag = ""
        Me.lblTotalOrderCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTax
        '
        Me.lblTax.BackColor = System.Drawing.Color.Transparent
        Me.lblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTax.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTax.Location = New System.Drawing.Point(683, 446)
        Me.lblTax.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(99, 13)
        Me.lblTax.TabIndex = 195
        Me.lblTax.Tag = ""
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBalOnOrder
        '
        Me.lblBalOnOrder.BackColor = System.Drawing.Color.Transparent
        Me.lblBalOnOrder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBalOnOrder.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalOnOrder.Location = New System.Drawing.Point(88, 512)
        Me.lblBalOnOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBalOnOrder.Name = "lblBalOnOrder"
        Me.lblBalOnOrder.Size = New System.Drawing.Size(105, 13)
        Me.lblBalOnOrder.TabIndex = 205
        Me.lblBalOnOrder.Tag = ""
        Me.lblBalOnOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCancelled
        '
        Me.lblCancelled.BackColor = System.Drawing.Color.Transparent
        Me.lblCancelled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCancelled.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancelled.Location = New System.Drawing.Point(88, 446)
        Me.lblCancelled.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCancelled.Name = "lblCancelled"
        Me.lblCancelled.Size = New System.Drawing.Size(105, 13)
        Me.lblCancelled.TabIndex = 203
        Me.lblCancelled.Tag = ""
        Me.lblCancelled.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 512)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 204
        Me.Label7.Text = "Bal on order :"
        '
        'lblOnBackOrder
        '
        Me.lblOnBackOrder.BackColor = System.Drawing.Color.Transparent
        Me.lblOnBackOrder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOnBackOrder.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnBackOrder.Location = New System.Drawing.Point(378, 424)
        Me.lblOnBackOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOnBackOrder.Name = "lblOnBackOrder"
        Me.lblOnBackOrder.Size = New System.Drawing.Size(105, 13)
        Me.lblOnBackOrder.TabIndex = 201
        Me.lblOnBackOrder.Tag = ""
        Me.lblOnBackOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDamaged
        '
        Me.lblDamaged.BackColor = System.Drawing.Color.Transparent
        Me.lblDamaged.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDamaged.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamaged.Location = New System.Drawing.Point(88, 490)
        Me.lblDamaged.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDamaged.Name = "lblDamaged"
        Me.lblDamaged.Size = New System.Drawing.Size(105, 13)
        Me.lblDamaged.TabIndex = 200
        Me.lblDamaged.Tag = ""
        Me.lblDamaged.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 446)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 202
        Me.Label10.Text = "Qty cancelled :"
        '
        'lblPrevOrdered
        '
        Me.lblPrevOrdered.BackColor = System.Drawing.Color.Transparent
        Me.lblPrevOrdered.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrevOrdered.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrevOrdered.Location = New System.Drawing.Point(88, 424)
        Me.lblPrevOrdered.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPrevOrdered.Name = "lblPrevOrdered"
        Me.lblPrevOrdered.Size = New System.Drawing.Size(105, 13)
        Me.lblPrevOrdered.TabIndex = 196
        Me.lblPrevOrdered.Tag = ""
        Me.lblPrevOrdered.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 490)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 199
        Me.Label3.Text = "Qty damaged :"
        '
        'lblHandlingCharges
        '
        Me.lblHandlingCharges.BackColor = System.Drawing.Color.Transparent
        Me.lblHandlingCharges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHandlingCharges.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHandlingCharges.Location = New System.Drawing.Point(683, 468)
        Me.lblHandlingCharges.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHandlingCharges.Name = "lblHandlingCharges"
        Me.lblHandlingCharges.Size = New System.Drawing.Size(99, 13)
        Me.lblHandlingCharges.TabIndex = 193
        Me.lblHandlingCharges.Tag = ""
        Me.lblHandlingCharges.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPrevReceived
        '
        Me.lblPrevReceived.BackColor = System.Drawing.Color.Transparent
        Me.lblPrevReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrevReceived.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrevReceived.Location = New System.Drawing.Point(88, 468)
        Me.lblPrevReceived.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPrevReceived.Name = "lblPrevReceived"
        Me.lblPrevReceived.Size = New System.Drawing.Size(105, 13)
        Me.lblPrevReceived.TabIndex = 194
        Me.lblPrevReceived.Tag = ""
        Me.lblPrevReceived.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(590, 424)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 185
        Me.Label13.Text = "Total order cost :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(275, 424)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 198
        Me.Label5.Text = "Backorders placed :"
        '
        'lblNetCost
        '
        Me.lblNetCost.BackColor = System.Drawing.Color.Transparent
        Me.lblNetCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetCost.Location = New System.Drawing.Point(683, 490)
        Me.lblNetCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNetCost.Name = "lblNetCost"
        Me.lblNetCost.Size = New System.Drawing.Size(99, 13)
        Me.lblNetCost.TabIndex = 192
        Me.lblNetCost.Tag = ""
        Me.lblNetCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(624, 490)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 189
        Me.Label17.Text = "Net cost :"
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 468)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 188
        Me.Label16.Text = "Qty received :"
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 424)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 13)
        Me.Label15.TabIndex = 187
        Me.Label15.Text = "Qty ordered :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(581, 468)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 184
        Me.Label8.Text = "Handling charges :"
        '
        'lblTaxCaption
        '
        Me.lblTaxCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxCaption.Location = New System.Drawing.Point(520, 446)
        Me.lblTaxCaption.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTaxCaption.Name = "lblTaxCaption"
        Me.lblTaxCaption.Size = New System.Drawing.Size(157, 13)
        Me.lblTaxCaption.TabIndex = 183
        Me.lblTaxCaption.Text = "Tax :"
        Me.lblTaxCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'frmReceiptsInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(830, 645)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Name = "frmReceiptsInfo"
        Me.Text = "Add Receipt"
        Me.Controls.SetChildIndex(Me.TeltanorPanel1, 0)
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
