Partial Class frmIS1110
    Inherits VirtualReportForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIS1110))
        Me.lblReportInfo = New System.Windows.Forms.Label()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.qdtFillDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.grpRoutingReport = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.chkPrintAWHLRR = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSortByRR = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.chkPrintRR = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.grpDeliverySlips = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.chkPrintUPWHL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkTotalsBySD = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkPrintDL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkPrintAODS = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkPrintOSBI = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkPrintAWHLDS = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSortByDS = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.chkPrintDS = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.grpRoute = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.cmbRouteSelection = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtRoute_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRoute_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpSite = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSiteSelection = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtSite_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtSite_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grpPickList = New System.Windows.Forms.GroupBox()
        Me.txtPickList_28 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_27 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_26 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_25 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_24 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_23 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_22 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_21 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_20 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_19 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_18 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_17 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_16 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtPickList_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveReportPreset = New System.Windows.Forms.ToolStripButton()
        Me.tsbRetrieveReportPreset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbUndoChanges = New System.Windows.Forms.ToolStripButton()
        Me.tsbReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSubmitJob = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewJobScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRetainParameters = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearOnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveReportPreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRetrieveReportPreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUndoChanges = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSubmitJob = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeltanorPanel1.SuspendLayout()
        Me.grpRoutingReport.SuspendLayout()
        Me.grpDeliverySlips.SuspendLayout()
        Me.grpRoute.SuspendLayout()
        Me.grpSite.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpPickList.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblReportInfo
        '
        Me.lblReportInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportInfo.Location = New System.Drawing.Point(21, 90)
        Me.lblReportInfo.Name = "lblReportInfo"
        Me.lblReportInfo.Size = New System.Drawing.Size(818, 26)
        Me.lblReportInfo.TabIndex = 53
        Me.lblReportInfo.Text = "Label1"
        Me.lblReportInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.Label9)
        Me.TeltanorPanel1.Controls.Add(Me.Label8)
        Me.TeltanorPanel1.Controls.Add(Me.qdtFillDate)
        Me.TeltanorPanel1.Controls.Add(Me.grpRoutingReport)
        Me.TeltanorPanel1.Controls.Add(Me.grpDeliverySlips)
        Me.TeltanorPanel1.Controls.Add(Me.grpRoute)
        Me.TeltanorPanel1.Controls.Add(Me.grpSite)
        Me.TeltanorPanel1.Controls.Add(Me.GroupBox3)
        Me.TeltanorPanel1.Controls.Add(Me.txtReportTitle)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(21, 122)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(820, 529)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(204, 229)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(242, 43)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Optional - Only print items filled on this date. Leave blank to include all items"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(30, 244)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Fill date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'qdtFillDate
        '
        Me.qdtFillDate.AssociateLabel = Nothing
        Me.qdtFillDate.AssociateLabelAutoSize = False
        Me.qdtFillDate.AssociateLabelHighlightOnFocus = False
        Me.qdtFillDate.AssociateLabelPadding = 0
        Me.qdtFillDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.qdtFillDate.AssociateLabelText = Nothing
        Me.qdtFillDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtFillDate.ChangeBackColorOnFocus = True
        Me.qdtFillDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtFillDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.DateOnError_MinDate
        Me.qdtFillDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MonthDayYear
        Me.qdtFillDate.Editable = True
        Me.qdtFillDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtFillDate.HasAssociateLabel = False
        Me.qdtFillDate.Location = New System.Drawing.Point(82, 240)
        Me.qdtFillDate.Name = "qdtFillDate"
        Me.qdtFillDate.Size = New System.Drawing.Size(116, 20)
        Me.qdtFillDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DateStandard
        Me.qdtFillDate.TabIndex = 2
        Me.qdtFillDate.TabStop = False
        Me.qdtFillDate.Value = New Date(2012, 12, 19, 0, 0, 0, 0)
        '
        'grpRoutingReport
        '
        Me.grpRoutingReport.BackColor = System.Drawing.Color.LightGray
        Me.grpRoutingReport.BorderColor = System.Drawing.Color.Black
        Me.grpRoutingReport.Controls.Add(Me.chkPrintAWHLRR)
        Me.grpRoutingReport.Controls.Add(Me.Label2)
        Me.grpRoutingReport.Controls.Add(Me.cmbSortByRR)
        Me.grpRoutingReport.Controls.Add(Me.chkPrintRR)
        Me.grpRoutingReport.Curvature = 10
        Me.grpRoutingReport.Location = New System.Drawing.Point(517, 381)
        Me.grpRoutingReport.Name = "grpRoutingReport"
        Me.grpRoutingReport.Padding = New System.Windows.Forms.Padding(10)
        Me.grpRoutingReport.Size = New System.Drawing.Size(274, 137)
        Me.grpRoutingReport.TabIndex = 7
        '
        'chkPrintAWHLRR
        '
        Me.chkPrintAWHLRR.AutoSize = True
        Me.chkPrintAWHLRR.Editable = True
        Me.chkPrintAWHLRR.Location = New System.Drawing.Point(68, 68)
        Me.chkPrintAWHLRR.Name = "chkPrintAWHLRR"
        Me.chkPrintAWHLRR.Size = New System.Drawing.Size(190, 17)
        Me.chkPrintAWHLRR.TabIndex = 1
        Me.chkPrintAWHLRR.Text = "Print additional warehouse locators"
        Me.chkPrintAWHLRR.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Sort by:"
        '
        'cmbSortByRR
        '
        Me.cmbSortByRR.AssociateLabel = Nothing
        Me.cmbSortByRR.AssociateLabelAutoSize = False
        Me.cmbSortByRR.AssociateLabelHighlightOnFocus = False
        Me.cmbSortByRR.AssociateLabelPadding = 0
        Me.cmbSortByRR.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.cmbSortByRR.AssociateLabelText = Nothing
        Me.cmbSortByRR.BackColor = System.Drawing.Color.White
        Me.cmbSortByRR.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSortByRR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortByRR.Editable = True
        Me.cmbSortByRR.FormattingEnabled = True
        Me.cmbSortByRR.GrowOnGotFocus = False
        Me.cmbSortByRR.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSortByRR.HasAssociateLabel = False
        Me.cmbSortByRR.IsMasterFile = False
        Me.cmbSortByRR.Location = New System.Drawing.Point(68, 41)
        Me.cmbSortByRR.Name = "cmbSortByRR"
        Me.cmbSortByRR.Size = New System.Drawing.Size(177, 21)
        Me.cmbSortByRR.TabIndex = 0
        '
        'chkPrintRR
        '
        Me.chkPrintRR.AutoSize = True
        Me.chkPrintRR.Editable = True
        Me.chkPrintRR.Location = New System.Drawing.Point(18, 14)
        Me.chkPrintRR.Name = "chkPrintRR"
        Me.chkPrintRR.Size = New System.Drawing.Size(112, 17)
        Me.chkPrintRR.TabIndex = 96
        Me.chkPrintRR.Text = "Print routing report"
        Me.chkPrintRR.UseVisualStyleBackColor = True
        '
        'grpDeliverySlips
        '
        Me.grpDeliverySlips.BackColor = System.Drawing.Color.LightGray
        Me.grpDeliverySlips.BorderColor = System.Drawing.Color.Black
        Me.grpDeliverySlips.Controls.Add(Me.chkPrintUPWHL)
        Me.grpDeliverySlips.Controls.Add(Me.chkTotalsBySD)
        Me.grpDeliverySlips.Controls.Add(Me.chkPrintDL)
        Me.grpDeliverySlips.Controls.Add(Me.chkPrintAODS)
        Me.grpDeliverySlips.Controls.Add(Me.chkPrintOSBI)
        Me.grpDeliverySlips.Controls.Add(Me.chkPrintAWHLDS)
        Me.grpDeliverySlips.Controls.Add(Me.Label6)
        Me.grpDeliverySlips.Controls.Add(Me.cmbSortByDS)
        Me.grpDeliverySlips.Controls.Add(Me.chkPrintDS)
        Me.grpDeliverySlips.Curvature = 10
        Me.grpDeliverySlips.Location = New System.Drawing.Point(26, 381)
        Me.grpDeliverySlips.Name = "grpDeliverySlips"
        Me.grpDeliverySlips.Padding = New System.Windows.Forms.Padding(10)
        Me.grpDeliverySlips.Size = New System.Drawing.Size(482, 137)
        Me.grpDeliverySlips.TabIndex = 6
        '
        'chkPrintUPWHL
        '
        Me.chkPrintUPWHL.AutoSize = True
        Me.chkPrintUPWHL.Editable = True
        Me.chkPrintUPWHL.Location = New System.Drawing.Point(292, 86)
        Me.chkPrintUPWHL.Name = "chkPrintUPWHL"
        Me.chkPrintUPWHL.Size = New System.Drawing.Size(155, 17)
        Me.chkPrintUPWHL.TabIndex = 5
        Me.chkPrintUPWHL.Text = "Print Unit Price/WH locator"
        Me.chkPrintUPWHL.UseVisualStyleBackColor = True
        '
        'chkTotalsBySD
        '
        Me.chkTotalsBySD.AutoSize = True
        Me.chkTotalsBySD.Editable = True
        Me.chkTotalsBySD.Location = New System.Drawing.Point(292, 105)
        Me.chkTotalsBySD.Name = "chkTotalsBySD"
        Me.chkTotalsBySD.Size = New System.Drawing.Size(128, 17)
        Me.chkTotalsBySD.TabIndex = 6
        Me.chkTotalsBySD.Text = "Totals by Site, District"
        Me.chkTotalsBySD.UseVisualStyleBackColor = True
        '
        'chkPrintDL
        '
        Me.chkPrintDL.AutoSize = True
        Me.chkPrintDL.Editable = True
        Me.chkPrintDL.Location = New System.Drawing.Point(293, 68)
        Me.chkPrintDL.Name = "chkPrintDL"
        Me.chkPrintDL.Size = New System.Drawing.Size(110, 17)
        Me.chkPrintDL.TabIndex = 4
        Me.chkPrintDL.Text = "Print dividing lines"
        Me.chkPrintDL.UseVisualStyleBackColor = True
        '
        'chkPrintAODS
        '
        Me.chkPrintAODS.AutoSize = True
        Me.chkPrintAODS.Editable = True
        Me.chkPrintAODS.Location = New System.Drawing.Point(85, 86)
        Me.chkPrintAODS.Name = "chkPrintAODS"
        Me.chkPrintAODS.Size = New System.Drawing.Size(171, 17)
        Me.chkPrintAODS.TabIndex = 2
        Me.chkPrintAODS.Text = "Print accounts on delivery slips"
        Me.chkPrintAODS.UseVisualStyleBackColor = True
        '
        'chkPrintOSBI
        '
        Me.chkPrintOSBI.AutoSize = True
        Me.chkPrintOSBI.Editable = True
        Me.chkPrintOSBI.Location = New System.Drawing.Point(85, 105)
        Me.chkPrintOSBI.Name = "chkPrintOSBI"
        Me.chkPrintOSBI.Size = New System.Drawing.Size(164, 17)
        Me.chkPrintOSBI.TabIndex = 3
        Me.chkPrintOSBI.Text = "Print outstanding back issues"
        Me.chkPrintOSBI.UseVisualStyleBackColor = True
        '
        'chkPrintAWHLDS
        '
        Me.chkPrintAWHLDS.AutoSize = True
        Me.chkPrintAWHLDS.Editable = True
        Me.chkPrintAWHLDS.Location = New System.Drawing.Point(85, 68)
        Me.chkPrintAWHLDS.Name = "chkPrintAWHLDS"
        Me.chkPrintAWHLDS.Size = New System.Drawing.Size(190, 17)
        Me.chkPrintAWHLDS.TabIndex = 1
        Me.chkPrintAWHLDS.Text = "Print additional warehouse locators"
        Me.chkPrintAWHLDS.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(36, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "Sort by:"
        '
        'cmbSortByDS
        '
        Me.cmbSortByDS.AssociateLabel = Nothing
        Me.cmbSortByDS.AssociateLabelAutoSize = False
        Me.cmbSortByDS.AssociateLabelHighlightOnFocus = False
        Me.cmbSortByDS.AssociateLabelPadding = 0
        Me.cmbSortByDS.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.cmbSortByDS.AssociateLabelText = Nothing
        Me.cmbSortByDS.BackColor = System.Drawing.Color.White
        Me.cmbSortByDS.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSortByDS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortByDS.Editable = True
        Me.cmbSortByDS.FormattingEnabled = True
        Me.cmbSortByDS.GrowOnGotFocus = False
        Me.cmbSortByDS.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSortByDS.HasAssociateLabel = False
        Me.cmbSortByDS.IsMasterFile = False
        Me.cmbSortByDS.Location = New System.Drawing.Point(85, 41)
        Me.cmbSortByDS.Name = "cmbSortByDS"
        Me.cmbSortByDS.Size = New System.Drawing.Size(177, 21)
        Me.cmbSortByDS.TabIndex = 0
        '
        'chkPrintDS
        '
        Me.chkPrintDS.AutoSize = True
        Me.chkPrintDS.Editable = True
        Me.chkPrintDS.Location = New System.Drawing.Point(36, 14)
        Me.chkPrintDS.Name = "chkPrintDS"
        Me.chkPrintDS.Size = New System.Drawing.Size(109, 17)
        Me.chkPrintDS.TabIndex = 86
        Me.chkPrintDS.Text = "Print delivery slips"
        Me.chkPrintDS.UseVisualStyleBackColor = True
        '
        'grpRoute
        '
        Me.grpRoute.BackColor = System.Drawing.Color.LightGray
        Me.grpRoute.BorderColor = System.Drawing.Color.Black
        Me.grpRoute.Controls.Add(Me.cmbRouteSelection)
        Me.grpRoute.Controls.Add(Me.txtRoute_10)
        Me.grpRoute.Controls.Add(Me.txtRoute_9)
        Me.grpRoute.Controls.Add(Me.txtRoute_8)
        Me.grpRoute.Controls.Add(Me.txtRoute_7)
        Me.grpRoute.Controls.Add(Me.txtRoute_6)
        Me.grpRoute.Controls.Add(Me.txtRoute_5)
        Me.grpRoute.Controls.Add(Me.txtRoute_4)
        Me.grpRoute.Controls.Add(Me.txtRoute_3)
        Me.grpRoute.Controls.Add(Me.txtRoute_2)
        Me.grpRoute.Controls.Add(Me.txtRoute_1)
        Me.grpRoute.Controls.Add(Me.Label5)
        Me.grpRoute.Curvature = 10
        Me.grpRoute.Location = New System.Drawing.Point(414, 273)
        Me.grpRoute.Name = "grpRoute"
        Me.grpRoute.Padding = New System.Windows.Forms.Padding(10)
        Me.grpRoute.Size = New System.Drawing.Size(377, 102)
        Me.grpRoute.TabIndex = 5
        '
        'cmbRouteSelection
        '
        Me.cmbRouteSelection.AssociateLabel = Nothing
        Me.cmbRouteSelection.AssociateLabelAutoSize = False
        Me.cmbRouteSelection.AssociateLabelHighlightOnFocus = False
        Me.cmbRouteSelection.AssociateLabelPadding = 0
        Me.cmbRouteSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.cmbRouteSelection.AssociateLabelText = Nothing
        Me.cmbRouteSelection.BackColor = System.Drawing.Color.White
        Me.cmbRouteSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbRouteSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRouteSelection.Editable = True
        Me.cmbRouteSelection.FormattingEnabled = True
        Me.cmbRouteSelection.GrowOnGotFocus = False
        Me.cmbRouteSelection.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbRouteSelection.HasAssociateLabel = False
        Me.cmbRouteSelection.IsMasterFile = False
        Me.cmbRouteSelection.Location = New System.Drawing.Point(13, 33)
        Me.cmbRouteSelection.Name = "cmbRouteSelection"
        Me.cmbRouteSelection.Size = New System.Drawing.Size(112, 21)
        Me.cmbRouteSelection.TabIndex = 1
        '
        'txtRoute_10
        '
        Me.txtRoute_10.AllowNegativeNumbers = False
        Me.txtRoute_10.AssociateLabel = Nothing
        Me.txtRoute_10.AssociateLabelAutoSize = False
        Me.txtRoute_10.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_10.AssociateLabelPadding = 0
        Me.txtRoute_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_10.AssociateLabelText = Nothing
        Me.txtRoute_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_10.ChangeBackColorOnFocus = True
        Me.txtRoute_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_10.Editable = True
        Me.txtRoute_10.EnforceLowerCase = False
        Me.txtRoute_10.EnforceNormalCase = False
        Me.txtRoute_10.EnforceUpperCase = False
        Me.txtRoute_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_10.HasAssociateLabel = False
        Me.txtRoute_10.Location = New System.Drawing.Point(323, 69)
        Me.txtRoute_10.MaxLength = 4
        Me.txtRoute_10.MoneyPrecision = 2
        Me.txtRoute_10.Name = "txtRoute_10"
        Me.txtRoute_10.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_10.TabIndex = 11
        '
        'txtRoute_9
        '
        Me.txtRoute_9.AllowNegativeNumbers = False
        Me.txtRoute_9.AssociateLabel = Nothing
        Me.txtRoute_9.AssociateLabelAutoSize = False
        Me.txtRoute_9.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_9.AssociateLabelPadding = 0
        Me.txtRoute_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_9.AssociateLabelText = Nothing
        Me.txtRoute_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_9.ChangeBackColorOnFocus = True
        Me.txtRoute_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_9.Editable = True
        Me.txtRoute_9.EnforceLowerCase = False
        Me.txtRoute_9.EnforceNormalCase = False
        Me.txtRoute_9.EnforceUpperCase = False
        Me.txtRoute_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_9.HasAssociateLabel = False
        Me.txtRoute_9.Location = New System.Drawing.Point(283, 69)
        Me.txtRoute_9.MaxLength = 4
        Me.txtRoute_9.MoneyPrecision = 2
        Me.txtRoute_9.Name = "txtRoute_9"
        Me.txtRoute_9.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_9.TabIndex = 10
        '
        'txtRoute_8
        '
        Me.txtRoute_8.AllowNegativeNumbers = False
        Me.txtRoute_8.AssociateLabel = Nothing
        Me.txtRoute_8.AssociateLabelAutoSize = False
        Me.txtRoute_8.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_8.AssociateLabelPadding = 0
        Me.txtRoute_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_8.AssociateLabelText = Nothing
        Me.txtRoute_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_8.ChangeBackColorOnFocus = True
        Me.txtRoute_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_8.Editable = True
        Me.txtRoute_8.EnforceLowerCase = False
        Me.txtRoute_8.EnforceNormalCase = False
        Me.txtRoute_8.EnforceUpperCase = False
        Me.txtRoute_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_8.HasAssociateLabel = False
        Me.txtRoute_8.Location = New System.Drawing.Point(241, 69)
        Me.txtRoute_8.MaxLength = 4
        Me.txtRoute_8.MoneyPrecision = 2
        Me.txtRoute_8.Name = "txtRoute_8"
        Me.txtRoute_8.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_8.TabIndex = 9
        '
        'txtRoute_7
        '
        Me.txtRoute_7.AllowNegativeNumbers = False
        Me.txtRoute_7.AssociateLabel = Nothing
        Me.txtRoute_7.AssociateLabelAutoSize = False
        Me.txtRoute_7.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_7.AssociateLabelPadding = 0
        Me.txtRoute_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_7.AssociateLabelText = Nothing
        Me.txtRoute_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_7.ChangeBackColorOnFocus = True
        Me.txtRoute_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_7.Editable = True
        Me.txtRoute_7.EnforceLowerCase = False
        Me.txtRoute_7.EnforceNormalCase = False
        Me.txtRoute_7.EnforceUpperCase = False
        Me.txtRoute_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_7.HasAssociateLabel = False
        Me.txtRoute_7.Location = New System.Drawing.Point(199, 69)
        Me.txtRoute_7.MaxLength = 4
        Me.txtRoute_7.MoneyPrecision = 2
        Me.txtRoute_7.Name = "txtRoute_7"
        Me.txtRoute_7.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_7.TabIndex = 8
        '
        'txtRoute_6
        '
        Me.txtRoute_6.AllowNegativeNumbers = False
        Me.txtRoute_6.AssociateLabel = Nothing
        Me.txtRoute_6.AssociateLabelAutoSize = False
        Me.txtRoute_6.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_6.AssociateLabelPadding = 0
        Me.txtRoute_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_6.AssociateLabelText = Nothing
        Me.txtRoute_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_6.ChangeBackColorOnFocus = True
        Me.txtRoute_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_6.Editable = True
        Me.txtRoute_6.EnforceLowerCase = False
        Me.txtRoute_6.EnforceNormalCase = False
        Me.txtRoute_6.EnforceUpperCase = False
        Me.txtRoute_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_6.HasAssociateLabel = False
        Me.txtRoute_6.Location = New System.Drawing.Point(155, 69)
        Me.txtRoute_6.MaxLength = 4
        Me.txtRoute_6.MoneyPrecision = 2
        Me.txtRoute_6.Name = "txtRoute_6"
        Me.txtRoute_6.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_6.TabIndex = 7
        '
        'txtRoute_5
        '
        Me.txtRoute_5.AllowNegativeNumbers = False
        Me.txtRoute_5.AssociateLabel = Nothing
        Me.txtRoute_5.AssociateLabelAutoSize = False
        Me.txtRoute_5.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_5.AssociateLabelPadding = 0
        Me.txtRoute_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_5.AssociateLabelText = Nothing
        Me.txtRoute_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_5.ChangeBackColorOnFocus = True
        Me.txtRoute_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_5.Editable = True
        Me.txtRoute_5.EnforceLowerCase = False
        Me.txtRoute_5.EnforceNormalCase = False
        Me.txtRoute_5.EnforceUpperCase = False
        Me.txtRoute_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_5.HasAssociateLabel = False
        Me.txtRoute_5.Location = New System.Drawing.Point(323, 32)
        Me.txtRoute_5.MaxLength = 4
        Me.txtRoute_5.MoneyPrecision = 2
        Me.txtRoute_5.Name = "txtRoute_5"
        Me.txtRoute_5.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_5.TabIndex = 6
        '
        'txtRoute_4
        '
        Me.txtRoute_4.AllowNegativeNumbers = False
        Me.txtRoute_4.AssociateLabel = Nothing
        Me.txtRoute_4.AssociateLabelAutoSize = False
        Me.txtRoute_4.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_4.AssociateLabelPadding = 0
        Me.txtRoute_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_4.AssociateLabelText = Nothing
        Me.txtRoute_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_4.ChangeBackColorOnFocus = True
        Me.txtRoute_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_4.Editable = True
        Me.txtRoute_4.EnforceLowerCase = False
        Me.txtRoute_4.EnforceNormalCase = False
        Me.txtRoute_4.EnforceUpperCase = False
        Me.txtRoute_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_4.HasAssociateLabel = False
        Me.txtRoute_4.Location = New System.Drawing.Point(282, 32)
        Me.txtRoute_4.MaxLength = 4
        Me.txtRoute_4.MoneyPrecision = 2
        Me.txtRoute_4.Name = "txtRoute_4"
        Me.txtRoute_4.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_4.TabIndex = 5
        '
        'txtRoute_3
        '
        Me.txtRoute_3.AllowNegativeNumbers = False
        Me.txtRoute_3.AssociateLabel = Nothing
        Me.txtRoute_3.AssociateLabelAutoSize = False
        Me.txtRoute_3.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_3.AssociateLabelPadding = 0
        Me.txtRoute_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_3.AssociateLabelText = Nothing
        Me.txtRoute_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_3.ChangeBackColorOnFocus = True
        Me.txtRoute_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_3.Editable = True
        Me.txtRoute_3.EnforceLowerCase = False
        Me.txtRoute_3.EnforceNormalCase = False
        Me.txtRoute_3.EnforceUpperCase = False
        Me.txtRoute_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_3.HasAssociateLabel = False
        Me.txtRoute_3.Location = New System.Drawing.Point(240, 32)
        Me.txtRoute_3.MaxLength = 4
        Me.txtRoute_3.MoneyPrecision = 2
        Me.txtRoute_3.Name = "txtRoute_3"
        Me.txtRoute_3.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_3.TabIndex = 4
        '
        'txtRoute_2
        '
        Me.txtRoute_2.AllowNegativeNumbers = False
        Me.txtRoute_2.AssociateLabel = Nothing
        Me.txtRoute_2.AssociateLabelAutoSize = False
        Me.txtRoute_2.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_2.AssociateLabelPadding = 0
        Me.txtRoute_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_2.AssociateLabelText = Nothing
        Me.txtRoute_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_2.ChangeBackColorOnFocus = True
        Me.txtRoute_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_2.Editable = True
        Me.txtRoute_2.EnforceLowerCase = False
        Me.txtRoute_2.EnforceNormalCase = False
        Me.txtRoute_2.EnforceUpperCase = False
        Me.txtRoute_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_2.HasAssociateLabel = False
        Me.txtRoute_2.Location = New System.Drawing.Point(198, 32)
        Me.txtRoute_2.MaxLength = 4
        Me.txtRoute_2.MoneyPrecision = 2
        Me.txtRoute_2.Name = "txtRoute_2"
        Me.txtRoute_2.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_2.TabIndex = 3
        '
        'txtRoute_1
        '
        Me.txtRoute_1.AllowNegativeNumbers = False
        Me.txtRoute_1.AssociateLabel = Nothing
        Me.txtRoute_1.AssociateLabelAutoSize = False
        Me.txtRoute_1.AssociateLabelHighlightOnFocus = False
        Me.txtRoute_1.AssociateLabelPadding = 0
        Me.txtRoute_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtRoute_1.AssociateLabelText = Nothing
        Me.txtRoute_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRoute_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRoute_1.ChangeBackColorOnFocus = True
        Me.txtRoute_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtRoute_1.Editable = True
        Me.txtRoute_1.EnforceLowerCase = False
        Me.txtRoute_1.EnforceNormalCase = False
        Me.txtRoute_1.EnforceUpperCase = False
        Me.txtRoute_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute_1.HasAssociateLabel = False
        Me.txtRoute_1.Location = New System.Drawing.Point(155, 32)
        Me.txtRoute_1.MaxLength = 4
        Me.txtRoute_1.MoneyPrecision = 2
        Me.txtRoute_1.Name = "txtRoute_1"
        Me.txtRoute_1.Size = New System.Drawing.Size(38, 21)
        Me.txtRoute_1.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(13, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Route Selection"
        '
        'grpSite
        '
        Me.grpSite.BackColor = System.Drawing.Color.LightGray
        Me.grpSite.BorderColor = System.Drawing.Color.Black
        Me.grpSite.Controls.Add(Me.Label1)
        Me.grpSite.Controls.Add(Me.cmbSiteSelection)
        Me.grpSite.Controls.Add(Me.txtSite_10)
        Me.grpSite.Controls.Add(Me.txtSite_9)
        Me.grpSite.Controls.Add(Me.txtSite_8)
        Me.grpSite.Controls.Add(Me.txtSite_7)
        Me.grpSite.Controls.Add(Me.txtSite_6)
        Me.grpSite.Controls.Add(Me.txtSite_5)
        Me.grpSite.Controls.Add(Me.txtSite_4)
        Me.grpSite.Controls.Add(Me.txtSite_3)
        Me.grpSite.Controls.Add(Me.txtSite_2)
        Me.grpSite.Controls.Add(Me.txtSite_1)
        Me.grpSite.Curvature = 10
        Me.grpSite.Location = New System.Drawing.Point(26, 273)
        Me.grpSite.Name = "grpSite"
        Me.grpSite.Padding = New System.Windows.Forms.Padding(10)
        Me.grpSite.Size = New System.Drawing.Size(377, 102)
        Me.grpSite.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(13, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Site Selection"
        '
        'cmbSiteSelection
        '
        Me.cmbSiteSelection.AssociateLabel = Nothing
        Me.cmbSiteSelection.AssociateLabelAutoSize = False
        Me.cmbSiteSelection.AssociateLabelHighlightOnFocus = False
        Me.cmbSiteSelection.AssociateLabelPadding = 0
        Me.cmbSiteSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.cmbSiteSelection.AssociateLabelText = Nothing
        Me.cmbSiteSelection.BackColor = System.Drawing.Color.White
        Me.cmbSiteSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSiteSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteSelection.Editable = True
        Me.cmbSiteSelection.FormattingEnabled = True
        Me.cmbSiteSelection.GrowOnGotFocus = False
        Me.cmbSiteSelection.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbSiteSelection.HasAssociateLabel = False
        Me.cmbSiteSelection.IsMasterFile = False
        Me.cmbSiteSelection.Location = New System.Drawing.Point(16, 32)
        Me.cmbSiteSelection.Name = "cmbSiteSelection"
        Me.cmbSiteSelection.Size = New System.Drawing.Size(112, 21)
        Me.cmbSiteSelection.TabIndex = 0
        '
        'txtSite_10
        '
        Me.txtSite_10.AllowNegativeNumbers = False
        Me.txtSite_10.AssociateLabel = Nothing
        Me.txtSite_10.AssociateLabelAutoSize = False
        Me.txtSite_10.AssociateLabelHighlightOnFocus = False
        Me.txtSite_10.AssociateLabelPadding = 0
        Me.txtSite_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_10.AssociateLabelText = Nothing
        Me.txtSite_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_10.ChangeBackColorOnFocus = True
        Me.txtSite_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_10.Editable = True
        Me.txtSite_10.EnforceLowerCase = False
        Me.txtSite_10.EnforceNormalCase = False
        Me.txtSite_10.EnforceUpperCase = False
        Me.txtSite_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_10.HasAssociateLabel = False
        Me.txtSite_10.Location = New System.Drawing.Point(326, 68)
        Me.txtSite_10.MaxLength = 4
        Me.txtSite_10.MoneyPrecision = 2
        Me.txtSite_10.Name = "txtSite_10"
        Me.txtSite_10.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_10.TabIndex = 10
        '
        'txtSite_9
        '
        Me.txtSite_9.AllowNegativeNumbers = False
        Me.txtSite_9.AssociateLabel = Nothing
        Me.txtSite_9.AssociateLabelAutoSize = False
        Me.txtSite_9.AssociateLabelHighlightOnFocus = False
        Me.txtSite_9.AssociateLabelPadding = 0
        Me.txtSite_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_9.AssociateLabelText = Nothing
        Me.txtSite_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_9.ChangeBackColorOnFocus = True
        Me.txtSite_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_9.Editable = True
        Me.txtSite_9.EnforceLowerCase = False
        Me.txtSite_9.EnforceNormalCase = False
        Me.txtSite_9.EnforceUpperCase = False
        Me.txtSite_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_9.HasAssociateLabel = False
        Me.txtSite_9.Location = New System.Drawing.Point(286, 68)
        Me.txtSite_9.MaxLength = 4
        Me.txtSite_9.MoneyPrecision = 2
        Me.txtSite_9.Name = "txtSite_9"
        Me.txtSite_9.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_9.TabIndex = 9
        '
        'txtSite_8
        '
        Me.txtSite_8.AllowNegativeNumbers = False
        Me.txtSite_8.AssociateLabel = Nothing
        Me.txtSite_8.AssociateLabelAutoSize = False
        Me.txtSite_8.AssociateLabelHighlightOnFocus = False
        Me.txtSite_8.AssociateLabelPadding = 0
        Me.txtSite_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_8.AssociateLabelText = Nothing
        Me.txtSite_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_8.ChangeBackColorOnFocus = True
        Me.txtSite_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_8.Editable = True
        Me.txtSite_8.EnforceLowerCase = False
        Me.txtSite_8.EnforceNormalCase = False
        Me.txtSite_8.EnforceUpperCase = False
        Me.txtSite_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_8.HasAssociateLabel = False
        Me.txtSite_8.Location = New System.Drawing.Point(244, 68)
        Me.txtSite_8.MaxLength = 4
        Me.txtSite_8.MoneyPrecision = 2
        Me.txtSite_8.Name = "txtSite_8"
        Me.txtSite_8.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_8.TabIndex = 8
        '
        'txtSite_7
        '
        Me.txtSite_7.AllowNegativeNumbers = False
        Me.txtSite_7.AssociateLabel = Nothing
        Me.txtSite_7.AssociateLabelAutoSize = False
        Me.txtSite_7.AssociateLabelHighlightOnFocus = False
        Me.txtSite_7.AssociateLabelPadding = 0
        Me.txtSite_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_7.AssociateLabelText = Nothing
        Me.txtSite_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_7.ChangeBackColorOnFocus = True
        Me.txtSite_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_7.Editable = True
        Me.txtSite_7.EnforceLowerCase = False
        Me.txtSite_7.EnforceNormalCase = False
        Me.txtSite_7.EnforceUpperCase = False
        Me.txtSite_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_7.HasAssociateLabel = False
        Me.txtSite_7.Location = New System.Drawing.Point(202, 68)
        Me.txtSite_7.MaxLength = 4
        Me.txtSite_7.MoneyPrecision = 2
        Me.txtSite_7.Name = "txtSite_7"
        Me.txtSite_7.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_7.TabIndex = 7
        '
        'txtSite_6
        '
        Me.txtSite_6.AllowNegativeNumbers = False
        Me.txtSite_6.AssociateLabel = Nothing
        Me.txtSite_6.AssociateLabelAutoSize = False
        Me.txtSite_6.AssociateLabelHighlightOnFocus = False
        Me.txtSite_6.AssociateLabelPadding = 0
        Me.txtSite_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_6.AssociateLabelText = Nothing
        Me.txtSite_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_6.ChangeBackColorOnFocus = True
        Me.txtSite_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_6.Editable = True
        Me.txtSite_6.EnforceLowerCase = False
        Me.txtSite_6.EnforceNormalCase = False
        Me.txtSite_6.EnforceUpperCase = False
        Me.txtSite_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_6.HasAssociateLabel = False
        Me.txtSite_6.Location = New System.Drawing.Point(158, 68)
        Me.txtSite_6.MaxLength = 4
        Me.txtSite_6.MoneyPrecision = 2
        Me.txtSite_6.Name = "txtSite_6"
        Me.txtSite_6.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_6.TabIndex = 6
        '
        'txtSite_5
        '
        Me.txtSite_5.AllowNegativeNumbers = False
        Me.txtSite_5.AssociateLabel = Nothing
        Me.txtSite_5.AssociateLabelAutoSize = False
        Me.txtSite_5.AssociateLabelHighlightOnFocus = False
        Me.txtSite_5.AssociateLabelPadding = 0
        Me.txtSite_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_5.AssociateLabelText = Nothing
        Me.txtSite_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_5.ChangeBackColorOnFocus = True
        Me.txtSite_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_5.Editable = True
        Me.txtSite_5.EnforceLowerCase = False
        Me.txtSite_5.EnforceNormalCase = False
        Me.txtSite_5.EnforceUpperCase = False
        Me.txtSite_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_5.HasAssociateLabel = False
        Me.txtSite_5.Location = New System.Drawing.Point(326, 31)
        Me.txtSite_5.MaxLength = 4
        Me.txtSite_5.MoneyPrecision = 2
        Me.txtSite_5.Name = "txtSite_5"
        Me.txtSite_5.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_5.TabIndex = 5
        '
        'txtSite_4
        '
        Me.txtSite_4.AllowNegativeNumbers = False
        Me.txtSite_4.AssociateLabel = Nothing
        Me.txtSite_4.AssociateLabelAutoSize = False
        Me.txtSite_4.AssociateLabelHighlightOnFocus = False
        Me.txtSite_4.AssociateLabelPadding = 0
        Me.txtSite_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_4.AssociateLabelText = Nothing
        Me.txtSite_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_4.ChangeBackColorOnFocus = True
        Me.txtSite_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_4.Editable = True
        Me.txtSite_4.EnforceLowerCase = False
        Me.txtSite_4.EnforceNormalCase = False
        Me.txtSite_4.EnforceUpperCase = False
        Me.txtSite_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_4.HasAssociateLabel = False
        Me.txtSite_4.Location = New System.Drawing.Point(285, 31)
        Me.txtSite_4.MaxLength = 4
        Me.txtSite_4.MoneyPrecision = 2
        Me.txtSite_4.Name = "txtSite_4"
        Me.txtSite_4.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_4.TabIndex = 4
        '
        'txtSite_3
        '
        Me.txtSite_3.AllowNegativeNumbers = False
        Me.txtSite_3.AssociateLabel = Nothing
        Me.txtSite_3.AssociateLabelAutoSize = False
        Me.txtSite_3.AssociateLabelHighlightOnFocus = False
        Me.txtSite_3.AssociateLabelPadding = 0
        Me.txtSite_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_3.AssociateLabelText = Nothing
        Me.txtSite_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_3.ChangeBackColorOnFocus = True
        Me.txtSite_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_3.Editable = True
        Me.txtSite_3.EnforceLowerCase = False
        Me.txtSite_3.EnforceNormalCase = False
        Me.txtSite_3.EnforceUpperCase = False
        Me.txtSite_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_3.HasAssociateLabel = False
        Me.txtSite_3.Location = New System.Drawing.Point(243, 31)
        Me.txtSite_3.MaxLength = 4
        Me.txtSite_3.MoneyPrecision = 2
        Me.txtSite_3.Name = "txtSite_3"
        Me.txtSite_3.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_3.TabIndex = 3
        '
        'txtSite_2
        '
        Me.txtSite_2.AllowNegativeNumbers = False
        Me.txtSite_2.AssociateLabel = Nothing
        Me.txtSite_2.AssociateLabelAutoSize = False
        Me.txtSite_2.AssociateLabelHighlightOnFocus = False
        Me.txtSite_2.AssociateLabelPadding = 0
        Me.txtSite_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_2.AssociateLabelText = Nothing
        Me.txtSite_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_2.ChangeBackColorOnFocus = True
        Me.txtSite_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_2.Editable = True
        Me.txtSite_2.EnforceLowerCase = False
        Me.txtSite_2.EnforceNormalCase = False
        Me.txtSite_2.EnforceUpperCase = False
        Me.txtSite_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_2.HasAssociateLabel = False
        Me.txtSite_2.Location = New System.Drawing.Point(201, 31)
        Me.txtSite_2.MaxLength = 4
        Me.txtSite_2.MoneyPrecision = 2
        Me.txtSite_2.Name = "txtSite_2"
        Me.txtSite_2.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_2.TabIndex = 2
        '
        'txtSite_1
        '
        Me.txtSite_1.AllowNegativeNumbers = False
        Me.txtSite_1.AssociateLabel = Nothing
        Me.txtSite_1.AssociateLabelAutoSize = False
        Me.txtSite_1.AssociateLabelHighlightOnFocus = False
        Me.txtSite_1.AssociateLabelPadding = 0
        Me.txtSite_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtSite_1.AssociateLabelText = Nothing
        Me.txtSite_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_1.ChangeBackColorOnFocus = True
        Me.txtSite_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtSite_1.Editable = True
        Me.txtSite_1.EnforceLowerCase = False
        Me.txtSite_1.EnforceNormalCase = False
        Me.txtSite_1.EnforceUpperCase = False
        Me.txtSite_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_1.HasAssociateLabel = False
        Me.txtSite_1.Location = New System.Drawing.Point(158, 31)
        Me.txtSite_1.MaxLength = 4
        Me.txtSite_1.MoneyPrecision = 2
        Me.txtSite_1.Name = "txtSite_1"
        Me.txtSite_1.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_1.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grpPickList)
        Me.GroupBox3.Controls.Add(Me.txtFY)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtWarehouse)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(26, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(765, 208)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pick list selection"
        '
        'grpPickList
        '
        Me.grpPickList.Controls.Add(Me.txtPickList_28)
        Me.grpPickList.Controls.Add(Me.txtPickList_27)
        Me.grpPickList.Controls.Add(Me.txtPickList_26)
        Me.grpPickList.Controls.Add(Me.txtPickList_25)
        Me.grpPickList.Controls.Add(Me.txtPickList_24)
        Me.grpPickList.Controls.Add(Me.txtPickList_23)
        Me.grpPickList.Controls.Add(Me.txtPickList_22)
        Me.grpPickList.Controls.Add(Me.txtPickList_21)
        Me.grpPickList.Controls.Add(Me.txtPickList_20)
        Me.grpPickList.Controls.Add(Me.txtPickList_19)
        Me.grpPickList.Controls.Add(Me.txtPickList_18)
        Me.grpPickList.Controls.Add(Me.txtPickList_17)
        Me.grpPickList.Controls.Add(Me.txtPickList_16)
        Me.grpPickList.Controls.Add(Me.txtPickList_15)
        Me.grpPickList.Controls.Add(Me.txtPickList_14)
        Me.grpPickList.Controls.Add(Me.txtPickList_13)
        Me.grpPickList.Controls.Add(Me.txtPickList_12)
        Me.grpPickList.Controls.Add(Me.txtPickList_11)
        Me.grpPickList.Controls.Add(Me.txtPickList_10)
        Me.grpPickList.Controls.Add(Me.txtPickList_9)
        Me.grpPickList.Controls.Add(Me.txtPickList_8)
        Me.grpPickList.Controls.Add(Me.txtPickList_7)
        Me.grpPickList.Controls.Add(Me.txtPickList_6)
        Me.grpPickList.Controls.Add(Me.txtPickList_5)
        Me.grpPickList.Controls.Add(Me.txtPickList_4)
        Me.grpPickList.Controls.Add(Me.txtPickList_3)
        Me.grpPickList.Controls.Add(Me.txtPickList_2)
        Me.grpPickList.Controls.Add(Me.txtPickList_1)
        Me.grpPickList.Location = New System.Drawing.Point(40, 60)
        Me.grpPickList.Name = "grpPickList"
        Me.grpPickList.Size = New System.Drawing.Size(592, 142)
        Me.grpPickList.TabIndex = 2
        Me.grpPickList.TabStop = False
        Me.grpPickList.Text = "Pick lists (at least one selection is required)"
        '
        'txtPickList_28
        '
        Me.txtPickList_28.AllowNegativeNumbers = False
        Me.txtPickList_28.AssociateLabel = Nothing
        Me.txtPickList_28.AssociateLabelAutoSize = False
        Me.txtPickList_28.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_28.AssociateLabelPadding = 0
        Me.txtPickList_28.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_28.AssociateLabelText = Nothing
        Me.txtPickList_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_28.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_28.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_28.ChangeBackColorOnFocus = True
        Me.txtPickList_28.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_28.Editable = True
        Me.txtPickList_28.EnforceLowerCase = False
        Me.txtPickList_28.EnforceNormalCase = False
        Me.txtPickList_28.EnforceUpperCase = False
        Me.txtPickList_28.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_28.HasAssociateLabel = False
        Me.txtPickList_28.Location = New System.Drawing.Point(514, 110)
        Me.txtPickList_28.MaxLength = 6
        Me.txtPickList_28.MoneyPrecision = 2
        Me.txtPickList_28.Name = "txtPickList_28"
        Me.txtPickList_28.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_28.TabIndex = 27
        '
        'txtPickList_27
        '
        Me.txtPickList_27.AllowNegativeNumbers = False
        Me.txtPickList_27.AssociateLabel = Nothing
        Me.txtPickList_27.AssociateLabelAutoSize = False
        Me.txtPickList_27.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_27.AssociateLabelPadding = 0
        Me.txtPickList_27.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_27.AssociateLabelText = Nothing
        Me.txtPickList_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_27.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_27.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_27.ChangeBackColorOnFocus = True
        Me.txtPickList_27.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_27.Editable = True
        Me.txtPickList_27.EnforceLowerCase = False
        Me.txtPickList_27.EnforceNormalCase = False
        Me.txtPickList_27.EnforceUpperCase = False
        Me.txtPickList_27.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_27.HasAssociateLabel = False
        Me.txtPickList_27.Location = New System.Drawing.Point(431, 110)
        Me.txtPickList_27.MaxLength = 6
        Me.txtPickList_27.MoneyPrecision = 2
        Me.txtPickList_27.Name = "txtPickList_27"
        Me.txtPickList_27.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_27.TabIndex = 26
        '
        'txtPickList_26
        '
        Me.txtPickList_26.AllowNegativeNumbers = False
        Me.txtPickList_26.AssociateLabel = Nothing
        Me.txtPickList_26.AssociateLabelAutoSize = False
        Me.txtPickList_26.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_26.AssociateLabelPadding = 0
        Me.txtPickList_26.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_26.AssociateLabelText = Nothing
        Me.txtPickList_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_26.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_26.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_26.ChangeBackColorOnFocus = True
        Me.txtPickList_26.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_26.Editable = True
        Me.txtPickList_26.EnforceLowerCase = False
        Me.txtPickList_26.EnforceNormalCase = False
        Me.txtPickList_26.EnforceUpperCase = False
        Me.txtPickList_26.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_26.HasAssociateLabel = False
        Me.txtPickList_26.Location = New System.Drawing.Point(348, 110)
        Me.txtPickList_26.MaxLength = 6
        Me.txtPickList_26.MoneyPrecision = 2
        Me.txtPickList_26.Name = "txtPickList_26"
        Me.txtPickList_26.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_26.TabIndex = 25
        '
        'txtPickList_25
        '
        Me.txtPickList_25.AllowNegativeNumbers = False
        Me.txtPickList_25.AssociateLabel = Nothing
        Me.txtPickList_25.AssociateLabelAutoSize = False
        Me.txtPickList_25.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_25.AssociateLabelPadding = 0
        Me.txtPickList_25.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_25.AssociateLabelText = Nothing
        Me.txtPickList_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_25.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_25.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_25.ChangeBackColorOnFocus = True
        Me.txtPickList_25.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_25.Editable = True
        Me.txtPickList_25.EnforceLowerCase = False
        Me.txtPickList_25.EnforceNormalCase = False
        Me.txtPickList_25.EnforceUpperCase = False
        Me.txtPickList_25.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_25.HasAssociateLabel = False
        Me.txtPickList_25.Location = New System.Drawing.Point(265, 110)
        Me.txtPickList_25.MaxLength = 6
        Me.txtPickList_25.MoneyPrecision = 2
        Me.txtPickList_25.Name = "txtPickList_25"
        Me.txtPickList_25.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_25.TabIndex = 24
        '
        'txtPickList_24
        '
        Me.txtPickList_24.AllowNegativeNumbers = False
        Me.txtPickList_24.AssociateLabel = Nothing
        Me.txtPickList_24.AssociateLabelAutoSize = False
        Me.txtPickList_24.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_24.AssociateLabelPadding = 0
        Me.txtPickList_24.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_24.AssociateLabelText = Nothing
        Me.txtPickList_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_24.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_24.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_24.ChangeBackColorOnFocus = True
        Me.txtPickList_24.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_24.Editable = True
        Me.txtPickList_24.EnforceLowerCase = False
        Me.txtPickList_24.EnforceNormalCase = False
        Me.txtPickList_24.EnforceUpperCase = False
        Me.txtPickList_24.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_24.HasAssociateLabel = False
        Me.txtPickList_24.Location = New System.Drawing.Point(182, 110)
        Me.txtPickList_24.MaxLength = 6
        Me.txtPickList_24.MoneyPrecision = 2
        Me.txtPickList_24.Name = "txtPickList_24"
        Me.txtPickList_24.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_24.TabIndex = 23
        '
        'txtPickList_23
        '
        Me.txtPickList_23.AllowNegativeNumbers = False
        Me.txtPickList_23.AssociateLabel = Nothing
        Me.txtPickList_23.AssociateLabelAutoSize = False
        Me.txtPickList_23.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_23.AssociateLabelPadding = 0
        Me.txtPickList_23.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_23.AssociateLabelText = Nothing
        Me.txtPickList_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_23.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_23.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_23.ChangeBackColorOnFocus = True
        Me.txtPickList_23.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_23.Editable = True
        Me.txtPickList_23.EnforceLowerCase = False
        Me.txtPickList_23.EnforceNormalCase = False
        Me.txtPickList_23.EnforceUpperCase = False
        Me.txtPickList_23.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_23.HasAssociateLabel = False
        Me.txtPickList_23.Location = New System.Drawing.Point(99, 110)
        Me.txtPickList_23.MaxLength = 6
        Me.txtPickList_23.MoneyPrecision = 2
        Me.txtPickList_23.Name = "txtPickList_23"
        Me.txtPickList_23.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_23.TabIndex = 22
        '
        'txtPickList_22
        '
        Me.txtPickList_22.AllowNegativeNumbers = False
        Me.txtPickList_22.AssociateLabel = Nothing
        Me.txtPickList_22.AssociateLabelAutoSize = False
        Me.txtPickList_22.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_22.AssociateLabelPadding = 0
        Me.txtPickList_22.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_22.AssociateLabelText = Nothing
        Me.txtPickList_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_22.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_22.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_22.ChangeBackColorOnFocus = True
        Me.txtPickList_22.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_22.Editable = True
        Me.txtPickList_22.EnforceLowerCase = False
        Me.txtPickList_22.EnforceNormalCase = False
        Me.txtPickList_22.EnforceUpperCase = False
        Me.txtPickList_22.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_22.HasAssociateLabel = False
        Me.txtPickList_22.Location = New System.Drawing.Point(16, 110)
        Me.txtPickList_22.MaxLength = 6
        Me.txtPickList_22.MoneyPrecision = 2
        Me.txtPickList_22.Name = "txtPickList_22"
        Me.txtPickList_22.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_22.TabIndex = 21
        '
        'txtPickList_21
        '
        Me.txtPickList_21.AllowNegativeNumbers = False
        Me.txtPickList_21.AssociateLabel = Nothing
        Me.txtPickList_21.AssociateLabelAutoSize = False
        Me.txtPickList_21.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_21.AssociateLabelPadding = 0
        Me.txtPickList_21.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_21.AssociateLabelText = Nothing
        Me.txtPickList_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_21.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_21.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_21.ChangeBackColorOnFocus = True
        Me.txtPickList_21.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_21.Editable = True
        Me.txtPickList_21.EnforceLowerCase = False
        Me.txtPickList_21.EnforceNormalCase = False
        Me.txtPickList_21.EnforceUpperCase = False
        Me.txtPickList_21.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_21.HasAssociateLabel = False
        Me.txtPickList_21.Location = New System.Drawing.Point(514, 83)
        Me.txtPickList_21.MaxLength = 6
        Me.txtPickList_21.MoneyPrecision = 2
        Me.txtPickList_21.Name = "txtPickList_21"
        Me.txtPickList_21.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_21.TabIndex = 20
        '
        'txtPickList_20
        '
        Me.txtPickList_20.AllowNegativeNumbers = False
        Me.txtPickList_20.AssociateLabel = Nothing
        Me.txtPickList_20.AssociateLabelAutoSize = False
        Me.txtPickList_20.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_20.AssociateLabelPadding = 0
        Me.txtPickList_20.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_20.AssociateLabelText = Nothing
        Me.txtPickList_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_20.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_20.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_20.ChangeBackColorOnFocus = True
        Me.txtPickList_20.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_20.Editable = True
        Me.txtPickList_20.EnforceLowerCase = False
        Me.txtPickList_20.EnforceNormalCase = False
        Me.txtPickList_20.EnforceUpperCase = False
        Me.txtPickList_20.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_20.HasAssociateLabel = False
        Me.txtPickList_20.Location = New System.Drawing.Point(431, 83)
        Me.txtPickList_20.MaxLength = 6
        Me.txtPickList_20.MoneyPrecision = 2
        Me.txtPickList_20.Name = "txtPickList_20"
        Me.txtPickList_20.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_20.TabIndex = 19
        '
        'txtPickList_19
        '
        Me.txtPickList_19.AllowNegativeNumbers = False
        Me.txtPickList_19.AssociateLabel = Nothing
        Me.txtPickList_19.AssociateLabelAutoSize = False
        Me.txtPickList_19.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_19.AssociateLabelPadding = 0
        Me.txtPickList_19.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_19.AssociateLabelText = Nothing
        Me.txtPickList_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_19.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_19.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_19.ChangeBackColorOnFocus = True
        Me.txtPickList_19.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_19.Editable = True
        Me.txtPickList_19.EnforceLowerCase = False
        Me.txtPickList_19.EnforceNormalCase = False
        Me.txtPickList_19.EnforceUpperCase = False
        Me.txtPickList_19.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_19.HasAssociateLabel = False
        Me.txtPickList_19.Location = New System.Drawing.Point(348, 83)
        Me.txtPickList_19.MaxLength = 6
        Me.txtPickList_19.MoneyPrecision = 2
        Me.txtPickList_19.Name = "txtPickList_19"
        Me.txtPickList_19.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_19.TabIndex = 18
        '
        'txtPickList_18
        '
        Me.txtPickList_18.AllowNegativeNumbers = False
        Me.txtPickList_18.AssociateLabel = Nothing
        Me.txtPickList_18.AssociateLabelAutoSize = False
        Me.txtPickList_18.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_18.AssociateLabelPadding = 0
        Me.txtPickList_18.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_18.AssociateLabelText = Nothing
        Me.txtPickList_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_18.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_18.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_18.ChangeBackColorOnFocus = True
        Me.txtPickList_18.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_18.Editable = True
        Me.txtPickList_18.EnforceLowerCase = False
        Me.txtPickList_18.EnforceNormalCase = False
        Me.txtPickList_18.EnforceUpperCase = False
        Me.txtPickList_18.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_18.HasAssociateLabel = False
        Me.txtPickList_18.Location = New System.Drawing.Point(265, 83)
        Me.txtPickList_18.MaxLength = 6
        Me.txtPickList_18.MoneyPrecision = 2
        Me.txtPickList_18.Name = "txtPickList_18"
        Me.txtPickList_18.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_18.TabIndex = 17
        '
        'txtPickList_17
        '
        Me.txtPickList_17.AllowNegativeNumbers = False
        Me.txtPickList_17.AssociateLabel = Nothing
        Me.txtPickList_17.AssociateLabelAutoSize = False
        Me.txtPickList_17.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_17.AssociateLabelPadding = 0
        Me.txtPickList_17.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_17.AssociateLabelText = Nothing
        Me.txtPickList_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_17.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_17.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_17.ChangeBackColorOnFocus = True
        Me.txtPickList_17.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_17.Editable = True
        Me.txtPickList_17.EnforceLowerCase = False
        Me.txtPickList_17.EnforceNormalCase = False
        Me.txtPickList_17.EnforceUpperCase = False
        Me.txtPickList_17.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_17.HasAssociateLabel = False
        Me.txtPickList_17.Location = New System.Drawing.Point(182, 83)
        Me.txtPickList_17.MaxLength = 6
        Me.txtPickList_17.MoneyPrecision = 2
        Me.txtPickList_17.Name = "txtPickList_17"
        Me.txtPickList_17.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_17.TabIndex = 16
        '
        'txtPickList_16
        '
        Me.txtPickList_16.AllowNegativeNumbers = False
        Me.txtPickList_16.AssociateLabel = Nothing
        Me.txtPickList_16.AssociateLabelAutoSize = False
        Me.txtPickList_16.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_16.AssociateLabelPadding = 0
        Me.txtPickList_16.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_16.AssociateLabelText = Nothing
        Me.txtPickList_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_16.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_16.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_16.ChangeBackColorOnFocus = True
        Me.txtPickList_16.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_16.Editable = True
        Me.txtPickList_16.EnforceLowerCase = False
        Me.txtPickList_16.EnforceNormalCase = False
        Me.txtPickList_16.EnforceUpperCase = False
        Me.txtPickList_16.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_16.HasAssociateLabel = False
        Me.txtPickList_16.Location = New System.Drawing.Point(99, 83)
        Me.txtPickList_16.MaxLength = 6
        Me.txtPickList_16.MoneyPrecision = 2
        Me.txtPickList_16.Name = "txtPickList_16"
        Me.txtPickList_16.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_16.TabIndex = 15
        '
        'txtPickList_15
        '
        Me.txtPickList_15.AllowNegativeNumbers = False
        Me.txtPickList_15.AssociateLabel = Nothing
        Me.txtPickList_15.AssociateLabelAutoSize = False
        Me.txtPickList_15.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_15.AssociateLabelPadding = 0
        Me.txtPickList_15.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_15.AssociateLabelText = Nothing
        Me.txtPickList_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_15.ChangeBackColorOnFocus = True
        Me.txtPickList_15.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_15.Editable = True
        Me.txtPickList_15.EnforceLowerCase = False
        Me.txtPickList_15.EnforceNormalCase = False
        Me.txtPickList_15.EnforceUpperCase = False
        Me.txtPickList_15.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_15.HasAssociateLabel = False
        Me.txtPickList_15.Location = New System.Drawing.Point(16, 83)
        Me.txtPickList_15.MaxLength = 6
        Me.txtPickList_15.MoneyPrecision = 2
        Me.txtPickList_15.Name = "txtPickList_15"
        Me.txtPickList_15.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_15.TabIndex = 14
        '
        'txtPickList_14
        '
        Me.txtPickList_14.AllowNegativeNumbers = False
        Me.txtPickList_14.AssociateLabel = Nothing
        Me.txtPickList_14.AssociateLabelAutoSize = False
        Me.txtPickList_14.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_14.AssociateLabelPadding = 0
        Me.txtPickList_14.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_14.AssociateLabelText = Nothing
        Me.txtPickList_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_14.ChangeBackColorOnFocus = True
        Me.txtPickList_14.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_14.Editable = True
        Me.txtPickList_14.EnforceLowerCase = False
        Me.txtPickList_14.EnforceNormalCase = False
        Me.txtPickList_14.EnforceUpperCase = False
        Me.txtPickList_14.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_14.HasAssociateLabel = False
        Me.txtPickList_14.Location = New System.Drawing.Point(514, 56)
        Me.txtPickList_14.MaxLength = 6
        Me.txtPickList_14.MoneyPrecision = 2
        Me.txtPickList_14.Name = "txtPickList_14"
        Me.txtPickList_14.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_14.TabIndex = 13
        '
        'txtPickList_13
        '
        Me.txtPickList_13.AllowNegativeNumbers = False
        Me.txtPickList_13.AssociateLabel = Nothing
        Me.txtPickList_13.AssociateLabelAutoSize = False
        Me.txtPickList_13.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_13.AssociateLabelPadding = 0
        Me.txtPickList_13.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_13.AssociateLabelText = Nothing
        Me.txtPickList_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_13.ChangeBackColorOnFocus = True
        Me.txtPickList_13.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_13.Editable = True
        Me.txtPickList_13.EnforceLowerCase = False
        Me.txtPickList_13.EnforceNormalCase = False
        Me.txtPickList_13.EnforceUpperCase = False
        Me.txtPickList_13.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_13.HasAssociateLabel = False
        Me.txtPickList_13.Location = New System.Drawing.Point(431, 56)
        Me.txtPickList_13.MaxLength = 6
        Me.txtPickList_13.MoneyPrecision = 2
        Me.txtPickList_13.Name = "txtPickList_13"
        Me.txtPickList_13.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_13.TabIndex = 12
        '
        'txtPickList_12
        '
        Me.txtPickList_12.AllowNegativeNumbers = False
        Me.txtPickList_12.AssociateLabel = Nothing
        Me.txtPickList_12.AssociateLabelAutoSize = False
        Me.txtPickList_12.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_12.AssociateLabelPadding = 0
        Me.txtPickList_12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_12.AssociateLabelText = Nothing
        Me.txtPickList_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_12.ChangeBackColorOnFocus = True
        Me.txtPickList_12.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_12.Editable = True
        Me.txtPickList_12.EnforceLowerCase = False
        Me.txtPickList_12.EnforceNormalCase = False
        Me.txtPickList_12.EnforceUpperCase = False
        Me.txtPickList_12.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_12.HasAssociateLabel = False
        Me.txtPickList_12.Location = New System.Drawing.Point(348, 56)
        Me.txtPickList_12.MaxLength = 6
        Me.txtPickList_12.MoneyPrecision = 2
        Me.txtPickList_12.Name = "txtPickList_12"
        Me.txtPickList_12.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_12.TabIndex = 11
        '
        'txtPickList_11
        '
        Me.txtPickList_11.AllowNegativeNumbers = False
        Me.txtPickList_11.AssociateLabel = Nothing
        Me.txtPickList_11.AssociateLabelAutoSize = False
        Me.txtPickList_11.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_11.AssociateLabelPadding = 0
        Me.txtPickList_11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_11.AssociateLabelText = Nothing
        Me.txtPickList_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_11.ChangeBackColorOnFocus = True
        Me.txtPickList_11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_11.Editable = True
        Me.txtPickList_11.EnforceLowerCase = False
        Me.txtPickList_11.EnforceNormalCase = False
        Me.txtPickList_11.EnforceUpperCase = False
        Me.txtPickList_11.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_11.HasAssociateLabel = False
        Me.txtPickList_11.Location = New System.Drawing.Point(265, 56)
        Me.txtPickList_11.MaxLength = 6
        Me.txtPickList_11.MoneyPrecision = 2
        Me.txtPickList_11.Name = "txtPickList_11"
        Me.txtPickList_11.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_11.TabIndex = 10
        '
        'txtPickList_10
        '
        Me.txtPickList_10.AllowNegativeNumbers = False
        Me.txtPickList_10.AssociateLabel = Nothing
        Me.txtPickList_10.AssociateLabelAutoSize = False
        Me.txtPickList_10.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_10.AssociateLabelPadding = 0
        Me.txtPickList_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_10.AssociateLabelText = Nothing
        Me.txtPickList_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_10.ChangeBackColorOnFocus = True
        Me.txtPickList_10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_10.Editable = True
        Me.txtPickList_10.EnforceLowerCase = False
        Me.txtPickList_10.EnforceNormalCase = False
        Me.txtPickList_10.EnforceUpperCase = False
        Me.txtPickList_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_10.HasAssociateLabel = False
        Me.txtPickList_10.Location = New System.Drawing.Point(182, 56)
        Me.txtPickList_10.MaxLength = 6
        Me.txtPickList_10.MoneyPrecision = 2
        Me.txtPickList_10.Name = "txtPickList_10"
        Me.txtPickList_10.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_10.TabIndex = 9
        '
        'txtPickList_9
        '
        Me.txtPickList_9.AllowNegativeNumbers = False
        Me.txtPickList_9.AssociateLabel = Nothing
        Me.txtPickList_9.AssociateLabelAutoSize = False
        Me.txtPickList_9.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_9.AssociateLabelPadding = 0
        Me.txtPickList_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_9.AssociateLabelText = Nothing
        Me.txtPickList_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_9.ChangeBackColorOnFocus = True
        Me.txtPickList_9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_9.Editable = True
        Me.txtPickList_9.EnforceLowerCase = False
        Me.txtPickList_9.EnforceNormalCase = False
        Me.txtPickList_9.EnforceUpperCase = False
        Me.txtPickList_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_9.HasAssociateLabel = False
        Me.txtPickList_9.Location = New System.Drawing.Point(99, 56)
        Me.txtPickList_9.MaxLength = 6
        Me.txtPickList_9.MoneyPrecision = 2
        Me.txtPickList_9.Name = "txtPickList_9"
        Me.txtPickList_9.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_9.TabIndex = 8
        '
        'txtPickList_8
        '
        Me.txtPickList_8.AllowNegativeNumbers = False
        Me.txtPickList_8.AssociateLabel = Nothing
        Me.txtPickList_8.AssociateLabelAutoSize = False
        Me.txtPickList_8.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_8.AssociateLabelPadding = 0
        Me.txtPickList_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_8.AssociateLabelText = Nothing
        Me.txtPickList_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_8.ChangeBackColorOnFocus = True
        Me.txtPickList_8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_8.Editable = True
        Me.txtPickList_8.EnforceLowerCase = False
        Me.txtPickList_8.EnforceNormalCase = False
        Me.txtPickList_8.EnforceUpperCase = False
        Me.txtPickList_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_8.HasAssociateLabel = False
        Me.txtPickList_8.Location = New System.Drawing.Point(16, 56)
        Me.txtPickList_8.MaxLength = 6
        Me.txtPickList_8.MoneyPrecision = 2
        Me.txtPickList_8.Name = "txtPickList_8"
        Me.txtPickList_8.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_8.TabIndex = 7
        '
        'txtPickList_7
        '
        Me.txtPickList_7.AllowNegativeNumbers = False
        Me.txtPickList_7.AssociateLabel = Nothing
        Me.txtPickList_7.AssociateLabelAutoSize = False
        Me.txtPickList_7.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_7.AssociateLabelPadding = 0
        Me.txtPickList_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_7.AssociateLabelText = Nothing
        Me.txtPickList_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_7.ChangeBackColorOnFocus = True
        Me.txtPickList_7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_7.Editable = True
        Me.txtPickList_7.EnforceLowerCase = False
        Me.txtPickList_7.EnforceNormalCase = False
        Me.txtPickList_7.EnforceUpperCase = False
        Me.txtPickList_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_7.HasAssociateLabel = False
        Me.txtPickList_7.Location = New System.Drawing.Point(514, 29)
        Me.txtPickList_7.MaxLength = 6
        Me.txtPickList_7.MoneyPrecision = 2
        Me.txtPickList_7.Name = "txtPickList_7"
        Me.txtPickList_7.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_7.TabIndex = 6
        '
        'txtPickList_6
        '
        Me.txtPickList_6.AllowNegativeNumbers = False
        Me.txtPickList_6.AssociateLabel = Nothing
        Me.txtPickList_6.AssociateLabelAutoSize = False
        Me.txtPickList_6.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_6.AssociateLabelPadding = 0
        Me.txtPickList_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_6.AssociateLabelText = Nothing
        Me.txtPickList_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_6.ChangeBackColorOnFocus = True
        Me.txtPickList_6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_6.Editable = True
        Me.txtPickList_6.EnforceLowerCase = False
        Me.txtPickList_6.EnforceNormalCase = False
        Me.txtPickList_6.EnforceUpperCase = False
        Me.txtPickList_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_6.HasAssociateLabel = False
        Me.txtPickList_6.Location = New System.Drawing.Point(431, 29)
        Me.txtPickList_6.MaxLength = 6
        Me.txtPickList_6.MoneyPrecision = 2
        Me.txtPickList_6.Name = "txtPickList_6"
        Me.txtPickList_6.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_6.TabIndex = 5
        '
        'txtPickList_5
        '
        Me.txtPickList_5.AllowNegativeNumbers = False
        Me.txtPickList_5.AssociateLabel = Nothing
        Me.txtPickList_5.AssociateLabelAutoSize = False
        Me.txtPickList_5.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_5.AssociateLabelPadding = 0
        Me.txtPickList_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_5.AssociateLabelText = Nothing
        Me.txtPickList_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_5.ChangeBackColorOnFocus = True
        Me.txtPickList_5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_5.Editable = True
        Me.txtPickList_5.EnforceLowerCase = False
        Me.txtPickList_5.EnforceNormalCase = False
        Me.txtPickList_5.EnforceUpperCase = False
        Me.txtPickList_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_5.HasAssociateLabel = False
        Me.txtPickList_5.Location = New System.Drawing.Point(348, 29)
        Me.txtPickList_5.MaxLength = 6
        Me.txtPickList_5.MoneyPrecision = 2
        Me.txtPickList_5.Name = "txtPickList_5"
        Me.txtPickList_5.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_5.TabIndex = 4
        '
        'txtPickList_4
        '
        Me.txtPickList_4.AllowNegativeNumbers = False
        Me.txtPickList_4.AssociateLabel = Nothing
        Me.txtPickList_4.AssociateLabelAutoSize = False
        Me.txtPickList_4.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_4.AssociateLabelPadding = 0
        Me.txtPickList_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_4.AssociateLabelText = Nothing
        Me.txtPickList_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_4.ChangeBackColorOnFocus = True
        Me.txtPickList_4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_4.Editable = True
        Me.txtPickList_4.EnforceLowerCase = False
        Me.txtPickList_4.EnforceNormalCase = False
        Me.txtPickList_4.EnforceUpperCase = False
        Me.txtPickList_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_4.HasAssociateLabel = False
        Me.txtPickList_4.Location = New System.Drawing.Point(265, 29)
        Me.txtPickList_4.MaxLength = 6
        Me.txtPickList_4.MoneyPrecision = 2
        Me.txtPickList_4.Name = "txtPickList_4"
        Me.txtPickList_4.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_4.TabIndex = 3
        '
        'txtPickList_3
        '
        Me.txtPickList_3.AllowNegativeNumbers = False
        Me.txtPickList_3.AssociateLabel = Nothing
        Me.txtPickList_3.AssociateLabelAutoSize = False
        Me.txtPickList_3.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_3.AssociateLabelPadding = 0
        Me.txtPickList_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_3.AssociateLabelText = Nothing
        Me.txtPickList_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_3.ChangeBackColorOnFocus = True
        Me.txtPickList_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_3.Editable = True
        Me.txtPickList_3.EnforceLowerCase = False
        Me.txtPickList_3.EnforceNormalCase = False
        Me.txtPickList_3.EnforceUpperCase = False
        Me.txtPickList_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_3.HasAssociateLabel = False
        Me.txtPickList_3.Location = New System.Drawing.Point(182, 29)
        Me.txtPickList_3.MaxLength = 6
        Me.txtPickList_3.MoneyPrecision = 2
        Me.txtPickList_3.Name = "txtPickList_3"
        Me.txtPickList_3.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_3.TabIndex = 2
        '
        'txtPickList_2
        '
        Me.txtPickList_2.AllowNegativeNumbers = False
        Me.txtPickList_2.AssociateLabel = Nothing
        Me.txtPickList_2.AssociateLabelAutoSize = False
        Me.txtPickList_2.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_2.AssociateLabelPadding = 0
        Me.txtPickList_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_2.AssociateLabelText = Nothing
        Me.txtPickList_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_2.ChangeBackColorOnFocus = True
        Me.txtPickList_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_2.Editable = True
        Me.txtPickList_2.EnforceLowerCase = False
        Me.txtPickList_2.EnforceNormalCase = False
        Me.txtPickList_2.EnforceUpperCase = False
        Me.txtPickList_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_2.HasAssociateLabel = False
        Me.txtPickList_2.Location = New System.Drawing.Point(99, 29)
        Me.txtPickList_2.MaxLength = 6
        Me.txtPickList_2.MoneyPrecision = 2
        Me.txtPickList_2.Name = "txtPickList_2"
        Me.txtPickList_2.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_2.TabIndex = 1
        '
        'txtPickList_1
        '
        Me.txtPickList_1.AllowNegativeNumbers = False
        Me.txtPickList_1.AssociateLabel = Nothing
        Me.txtPickList_1.AssociateLabelAutoSize = False
        Me.txtPickList_1.AssociateLabelHighlightOnFocus = False
        Me.txtPickList_1.AssociateLabelPadding = 0
        Me.txtPickList_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtPickList_1.AssociateLabelText = Nothing
        Me.txtPickList_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPickList_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPickList_1.ChangeBackColorOnFocus = True
        Me.txtPickList_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtPickList_1.Editable = True
        Me.txtPickList_1.EnforceLowerCase = False
        Me.txtPickList_1.EnforceNormalCase = False
        Me.txtPickList_1.EnforceUpperCase = False
        Me.txtPickList_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickList_1.HasAssociateLabel = False
        Me.txtPickList_1.Location = New System.Drawing.Point(16, 29)
        Me.txtPickList_1.MaxLength = 6
        Me.txtPickList_1.MoneyPrecision = 2
        Me.txtPickList_1.Name = "txtPickList_1"
        Me.txtPickList_1.Size = New System.Drawing.Size(51, 21)
        Me.txtPickList_1.TabIndex = 0
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(319, 30)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(290, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "FY:"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AllowNegativeNumbers = False
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = False
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = False
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = True
        Me.txtWarehouse.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtWarehouse.Editable = True
        Me.txtWarehouse.EnforceLowerCase = False
        Me.txtWarehouse.EnforceNormalCase = False
        Me.txtWarehouse.EnforceUpperCase = False
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarehouse.HasAssociateLabel = False
        Me.txtWarehouse.Location = New System.Drawing.Point(229, 29)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(22, 21)
        Me.txtWarehouse.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(158, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Warehouse:"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.AllowNegativeNumbers = False
        Me.txtReportTitle.AssociateLabel = Nothing
        Me.txtReportTitle.AssociateLabelAutoSize = False
        Me.txtReportTitle.AssociateLabelHighlightOnFocus = False
        Me.txtReportTitle.AssociateLabelPadding = 0
        Me.txtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopRight
        Me.txtReportTitle.AssociateLabelText = Nothing
        Me.txtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtReportTitle.ChangeBackColorOnFocus = True
        Me.txtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.txtReportTitle.Editable = True
        Me.txtReportTitle.EnforceLowerCase = False
        Me.txtReportTitle.EnforceNormalCase = False
        Me.txtReportTitle.EnforceUpperCase = False
        Me.txtReportTitle.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle.HasAssociateLabel = False
        Me.txtReportTitle.Location = New System.Drawing.Point(553, 240)
        Me.txtReportTitle.MaxLength = 30
        Me.txtReportTitle.MoneyPrecision = 2
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(222, 21)
        Me.txtReportTitle.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(486, 244)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Report title:"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveReportPreset, Me.tsbRetrieveReportPreset, Me.ToolStripSeparator4, Me.tsbUndoChanges, Me.tsbReset, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.ToolStripSeparator5, Me.tsbSubmitJob})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(864, 31)
        Me.tsMain.TabIndex = 52
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbSaveReportPreset
        '
        Me.tsbSaveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveReportPreset.Image = CType(resources.GetObject("tsbSaveReportPreset.Image"), System.Drawing.Image)
        Me.tsbSaveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveReportPreset.Name = "tsbSaveReportPreset"
        Me.tsbSaveReportPreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveReportPreset.Text = "ToolStripButton1"
        '
        'tsbRetrieveReportPreset
        '
        Me.tsbRetrieveReportPreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRetrieveReportPreset.Image = CType(resources.GetObject("tsbRetrieveReportPreset.Image"), System.Drawing.Image)
        Me.tsbRetrieveReportPreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRetrieveReportPreset.Name = "tsbRetrieveReportPreset"
        Me.tsbRetrieveReportPreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbRetrieveReportPreset.Text = "ToolStripButton2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbUndoChanges
        '
        Me.tsbUndoChanges.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUndoChanges.Image = CType(resources.GetObject("tsbUndoChanges.Image"), System.Drawing.Image)
        Me.tsbUndoChanges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUndoChanges.Name = "tsbUndoChanges"
        Me.tsbUndoChanges.Size = New System.Drawing.Size(28, 28)
        Me.tsbUndoChanges.Text = "ToolStripButton4"
        '
        'tsbReset
        '
        Me.tsbReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReset.Image = CType(resources.GetObject("tsbReset.Image"), System.Drawing.Image)
        Me.tsbReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReset.Name = "tsbReset"
        Me.tsbReset.Size = New System.Drawing.Size(28, 28)
        Me.tsbReset.Text = "ToolStripButton5"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton3"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSubmitJob
        '
        Me.tsbSubmitJob.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSubmitJob.Image = CType(resources.GetObject("tsbSubmitJob.Image"), System.Drawing.Image)
        Me.tsbSubmitJob.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSubmitJob.Name = "tsbSubmitJob"
        Me.tsbSubmitJob.Size = New System.Drawing.Size(28, 28)
        Me.tsbSubmitJob.Text = "ToolStripButton6"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(864, 24)
        Me.MenuStrip1.TabIndex = 51
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowStatus, Me.tsmViewJobScript, Me.ToolStripSeparator1, Me.tsmRetainParameters, Me.tsmClearOnExit, Me.ToolStripSeparator2, Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmShowStatus
        '
        Me.tsmShowStatus.Name = "tsmShowStatus"
        Me.tsmShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmShowStatus.Size = New System.Drawing.Size(189, 22)
        Me.tsmShowStatus.Text = "Show &status"
        '
        'tsmViewJobScript
        '
        Me.tsmViewJobScript.Name = "tsmViewJobScript"
        Me.tsmViewJobScript.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.tsmViewJobScript.Size = New System.Drawing.Size(189, 22)
        Me.tsmViewJobScript.Text = "&View job script"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'tsmRetainParameters
        '
        Me.tsmRetainParameters.Name = "tsmRetainParameters"
        Me.tsmRetainParameters.Size = New System.Drawing.Size(189, 22)
        Me.tsmRetainParameters.Text = "Retain &parameters"
        '
        'tsmClearOnExit
        '
        Me.tsmClearOnExit.Name = "tsmClearOnExit"
        Me.tsmClearOnExit.Size = New System.Drawing.Size(189, 22)
        Me.tsmClearOnExit.Text = "Clear on e&xit"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(189, 22)
        Me.tsmClose.Text = "C&lose"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveReportPreset, Me.tsmRetrieveReportPreset, Me.ToolStripSeparator3, Me.tsmUndoChanges, Me.tsmReset, Me.ToolStripSeparator7, Me.tsmPrintScreen, Me.ToolStripSeparator6, Me.tsmSubmitJob})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSaveReportPreset
        '
        Me.tsmSaveReportPreset.Name = "tsmSaveReportPreset"
        Me.tsmSaveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmSaveReportPreset.Size = New System.Drawing.Size(230, 22)
        Me.tsmSaveReportPreset.Text = "Save &report preset"
        '
        'tsmRetrieveReportPreset
        '
        Me.tsmRetrieveReportPreset.Name = "tsmRetrieveReportPreset"
        Me.tsmRetrieveReportPreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmRetrieveReportPreset.Size = New System.Drawing.Size(230, 22)
        Me.tsmRetrieveReportPreset.Text = "Re&trieve report preset"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'tsmUndoChanges
        '
        Me.tsmUndoChanges.Name = "tsmUndoChanges"
        Me.tsmUndoChanges.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.tsmUndoChanges.Size = New System.Drawing.Size(230, 22)
        Me.tsmUndoChanges.Text = "&Undo changes"
        '
        'tsmReset
        '
        Me.tsmReset.Name = "tsmReset"
        Me.tsmReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmReset.Size = New System.Drawing.Size(230, 22)
        Me.tsmReset.Text = "Reset back to &defaults"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(230, 22)
        Me.tsmPrintScreen.Text = "Print s&creen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        '
        'tsmSubmitJob
        '
        Me.tsmSubmitJob.Name = "tsmSubmitJob"
        Me.tsmSubmitJob.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSubmitJob.Size = New System.Drawing.Size(230, 22)
        Me.tsmSubmitJob.Text = "Submit &job"
        '
        'frmIS1110
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 692)
        Me.Controls.Add(Me.lblReportInfo)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmIS1110"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "                                                                                        Warehouse #                                                                                        "
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.grpRoutingReport.ResumeLayout(False)
        Me.grpRoutingReport.PerformLayout()
        Me.grpDeliverySlips.ResumeLayout(False)
        Me.grpDeliverySlips.PerformLayout()
        Me.grpRoute.ResumeLayout(False)
        Me.grpRoute.PerformLayout()
        Me.grpSite.ResumeLayout(False)
        Me.grpSite.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpPickList.ResumeLayout(False)
        Me.grpPickList.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
