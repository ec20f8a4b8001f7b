<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucStockTracking
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucStockTracking))
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.cmbPageSize = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lstExcluded = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblStockDescription = New System.Windows.Forms.Label()
        Me.cmbSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbFYProcessing = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.grpSiteSelection = New System.Windows.Forms.GroupBox()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtStockNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStockClassName = New System.Windows.Forms.Label()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.uctlTrackingContainer = New TalveVo.ucTrackingTransContainer()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlSearchParms.SuspendLayout()
        Me.grpSiteSelection.SuspendLayout()
        Me.pnlSearchResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.cmbPageSize)
        Me.pnlSearchParms.Controls.Add(Me.Label8)
        Me.pnlSearchParms.Controls.Add(Me.Label7)
        Me.pnlSearchParms.Controls.Add(Me.lstExcluded)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.lblStockDescription)
        Me.pnlSearchParms.Controls.Add(Me.cmbSortBy)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.Label10)
        Me.pnlSearchParms.Controls.Add(Me.cmbFYProcessing)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.grpSiteSelection)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.txtStockNo)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Controls.Add(Me.lblStockClassName)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(4, 33)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(737, 176)
        Me.pnlSearchParms.TabIndex = 1
        '
        'cmbPageSize
        '
        Me.cmbPageSize.AssociateLabel = Nothing
        Me.cmbPageSize.AssociateLabelAutoSize = False
        Me.cmbPageSize.AssociateLabelHighlightOnFocus = False
        Me.cmbPageSize.AssociateLabelPadding = 0
        Me.cmbPageSize.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.cmbPageSize.AssociateLabelText = Nothing
        Me.cmbPageSize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbPageSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPageSize.BackColor = System.Drawing.Color.White
        Me.cmbPageSize.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbPageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPageSize.Editable = True
        Me.cmbPageSize.FormattingEnabled = True
        Me.cmbPageSize.GrowOnGotFocus = False
        Me.cmbPageSize.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbPageSize.HasAssociateLabel = False
        Me.cmbPageSize.IsMasterFile = False
        Me.cmbPageSize.Location = New System.Drawing.Point(469, 59)
        Me.cmbPageSize.Name = "cmbPageSize"
        Me.cmbPageSize.Size = New System.Drawing.Size(72, 21)
        Me.cmbPageSize.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmbPageSize, resources.GetString("cmbPageSize.ToolTip"))
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(402, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 164
        Me.Label8.Text = "Page Si&ze :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(570, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 13)
        Me.Label7.TabIndex = 162
        Me.Label7.Text = "Excluded transaction types"
        '
        'lstExcluded
        '
        Me.lstExcluded.BackColor = System.Drawing.Color.LemonChiffon
        Me.lstExcluded.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstExcluded.ForeColor = System.Drawing.Color.Black
        Me.lstExcluded.FormattingEnabled = True
        Me.lstExcluded.ItemHeight = 15
        Me.lstExcluded.Location = New System.Drawing.Point(573, 41)
        Me.lstExcluded.Name = "lstExcluded"
        Me.lstExcluded.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstExcluded.Size = New System.Drawing.Size(154, 124)
        Me.lstExcluded.TabIndex = 160
        Me.lstExcluded.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 67)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 158
        Me.Label5.Text = "Sk Desc :"
        '
        'lblStockDescription
        '
        Me.lblStockDescription.AutoSize = True
        Me.lblStockDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStockDescription.Location = New System.Drawing.Point(92, 64)
        Me.lblStockDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStockDescription.Name = "lblStockDescription"
        Me.lblStockDescription.Size = New System.Drawing.Size(288, 16)
        Me.lblStockDescription.TabIndex = 156
        Me.lblStockDescription.Text = "........................................"
        Me.lblStockDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSortBy
        '
        Me.cmbSortBy.AssociateLabel = Nothing
        Me.cmbSortBy.AssociateLabelAutoSize = False
        Me.cmbSortBy.AssociateLabelHighlightOnFocus = False
        Me.cmbSortBy.AssociateLabelPadding = 0
        Me.cmbSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.cmbSortBy.AssociateLabelText = Nothing
        Me.cmbSortBy.BackColor = System.Drawing.Color.White
        Me.cmbSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortBy.Editable = True
        Me.cmbSortBy.FormattingEnabled = True
        Me.cmbSortBy.GrowOnGotFocus = False
        Me.cmbSortBy.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbSortBy.HasAssociateLabel = False
        Me.cmbSortBy.IsMasterFile = False
        Me.cmbSortBy.Location = New System.Drawing.Point(363, 144)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(203, 21)
        Me.cmbSortBy.TabIndex = 10
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(314, 147)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Sort &by :"
        '
        'cmbFYProcessing
        '
        Me.cmbFYProcessing.AssociateLabel = Nothing
        Me.cmbFYProcessing.AssociateLabelAutoSize = False
        Me.cmbFYProcessing.AssociateLabelHighlightOnFocus = False
        Me.cmbFYProcessing.AssociateLabelPadding = 0
        Me.cmbFYProcessing.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.cmbFYProcessing.AssociateLabelText = Nothing
        Me.cmbFYProcessing.BackColor = System.Drawing.Color.White
        Me.cmbFYProcessing.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbFYProcessing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFYProcessing.Editable = True
        Me.cmbFYProcessing.FormattingEnabled = True
        Me.cmbFYProcessing.GrowOnGotFocus = False
        Me.cmbFYProcessing.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbFYProcessing.HasAssociateLabel = False
        Me.cmbFYProcessing.IsMasterFile = False
        Me.cmbFYProcessing.Location = New System.Drawing.Point(95, 143)
        Me.cmbFYProcessing.Name = "cmbFYProcessing"
        Me.cmbFYProcessing.Size = New System.Drawing.Size(217, 21)
        Me.cmbFYProcessing.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "FY &processing :"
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
        'grpSiteSelection
        '
        Me.grpSiteSelection.Controls.Add(Me.cmbSiteSelection)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_10)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_9)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_8)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_7)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_6)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_5)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_4)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_3)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_2)
        Me.grpSiteSelection.Controls.Add(Me.txtSite_1)
        Me.grpSiteSelection.Location = New System.Drawing.Point(49, 87)
        Me.grpSiteSelection.Name = "grpSiteSelection"
        Me.grpSiteSelection.Size = New System.Drawing.Size(517, 50)
        Me.grpSiteSelection.TabIndex = 6
        Me.grpSiteSelection.TabStop = False
        Me.grpSiteSelection.Text = "Si&te Selection for Issues and Credits"
        '
        'cmbSiteSelection
        '
        Me.cmbSiteSelection.AssociateLabel = Nothing
        Me.cmbSiteSelection.AssociateLabelAutoSize = False
        Me.cmbSiteSelection.AssociateLabelHighlightOnFocus = False
        Me.cmbSiteSelection.AssociateLabelPadding = 0
        Me.cmbSiteSelection.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.cmbSiteSelection.AssociateLabelText = Nothing
        Me.cmbSiteSelection.BackColor = System.Drawing.Color.White
        Me.cmbSiteSelection.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSiteSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteSelection.Editable = True
        Me.cmbSiteSelection.FormattingEnabled = True
        Me.cmbSiteSelection.GrowOnGotFocus = False
        Me.cmbSiteSelection.GrowToFit = CType(0, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs)
        Me.cmbSiteSelection.HasAssociateLabel = False
        Me.cmbSiteSelection.IsMasterFile = False
        Me.cmbSiteSelection.Location = New System.Drawing.Point(6, 19)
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
        Me.txtSite_10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_10.AssociateLabelText = Nothing
        Me.txtSite_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_10.ChangeBackColorOnFocus = True
        Me.txtSite_10.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_10.Editable = True
        Me.txtSite_10.EnforceLowerCase = False
        Me.txtSite_10.EnforceNormalCase = False
        Me.txtSite_10.EnforceUpperCase = False
        Me.txtSite_10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_10.HasAssociateLabel = False
        Me.txtSite_10.Location = New System.Drawing.Point(466, 19)
        Me.txtSite_10.MaxLength = 4
        Me.txtSite_10.MoneyPrecision = 2
        Me.txtSite_10.Name = "txtSite_10"
        Me.txtSite_10.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_10.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_10.StripTabsFromClipboardText = True
        Me.txtSite_10.TabIndex = 10
        '
        'txtSite_9
        '
        Me.txtSite_9.AllowNegativeNumbers = False
        Me.txtSite_9.AssociateLabel = Nothing
        Me.txtSite_9.AssociateLabelAutoSize = False
        Me.txtSite_9.AssociateLabelHighlightOnFocus = False
        Me.txtSite_9.AssociateLabelPadding = 0
        Me.txtSite_9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_9.AssociateLabelText = Nothing
        Me.txtSite_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_9.ChangeBackColorOnFocus = True
        Me.txtSite_9.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_9.Editable = True
        Me.txtSite_9.EnforceLowerCase = False
        Me.txtSite_9.EnforceNormalCase = False
        Me.txtSite_9.EnforceUpperCase = False
        Me.txtSite_9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_9.HasAssociateLabel = False
        Me.txtSite_9.Location = New System.Drawing.Point(428, 19)
        Me.txtSite_9.MaxLength = 4
        Me.txtSite_9.MoneyPrecision = 2
        Me.txtSite_9.Name = "txtSite_9"
        Me.txtSite_9.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_9.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_9.StripTabsFromClipboardText = True
        Me.txtSite_9.TabIndex = 9
        '
        'txtSite_8
        '
        Me.txtSite_8.AllowNegativeNumbers = False
        Me.txtSite_8.AssociateLabel = Nothing
        Me.txtSite_8.AssociateLabelAutoSize = False
        Me.txtSite_8.AssociateLabelHighlightOnFocus = False
        Me.txtSite_8.AssociateLabelPadding = 0
        Me.txtSite_8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_8.AssociateLabelText = Nothing
        Me.txtSite_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_8.ChangeBackColorOnFocus = True
        Me.txtSite_8.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_8.Editable = True
        Me.txtSite_8.EnforceLowerCase = False
        Me.txtSite_8.EnforceNormalCase = False
        Me.txtSite_8.EnforceUpperCase = False
        Me.txtSite_8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_8.HasAssociateLabel = False
        Me.txtSite_8.Location = New System.Drawing.Point(390, 19)
        Me.txtSite_8.MaxLength = 4
        Me.txtSite_8.MoneyPrecision = 2
        Me.txtSite_8.Name = "txtSite_8"
        Me.txtSite_8.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_8.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_8.StripTabsFromClipboardText = True
        Me.txtSite_8.TabIndex = 8
        '
        'txtSite_7
        '
        Me.txtSite_7.AllowNegativeNumbers = False
        Me.txtSite_7.AssociateLabel = Nothing
        Me.txtSite_7.AssociateLabelAutoSize = False
        Me.txtSite_7.AssociateLabelHighlightOnFocus = False
        Me.txtSite_7.AssociateLabelPadding = 0
        Me.txtSite_7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_7.AssociateLabelText = Nothing
        Me.txtSite_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_7.ChangeBackColorOnFocus = True
        Me.txtSite_7.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_7.Editable = True
        Me.txtSite_7.EnforceLowerCase = False
        Me.txtSite_7.EnforceNormalCase = False
        Me.txtSite_7.EnforceUpperCase = False
        Me.txtSite_7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_7.HasAssociateLabel = False
        Me.txtSite_7.Location = New System.Drawing.Point(352, 19)
        Me.txtSite_7.MaxLength = 4
        Me.txtSite_7.MoneyPrecision = 2
        Me.txtSite_7.Name = "txtSite_7"
        Me.txtSite_7.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_7.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_7.StripTabsFromClipboardText = True
        Me.txtSite_7.TabIndex = 7
        '
        'txtSite_6
        '
        Me.txtSite_6.AllowNegativeNumbers = False
        Me.txtSite_6.AssociateLabel = Nothing
        Me.txtSite_6.AssociateLabelAutoSize = False
        Me.txtSite_6.AssociateLabelHighlightOnFocus = False
        Me.txtSite_6.AssociateLabelPadding = 0
        Me.txtSite_6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_6.AssociateLabelText = Nothing
        Me.txtSite_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_6.ChangeBackColorOnFocus = True
        Me.txtSite_6.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_6.Editable = True
        Me.txtSite_6.EnforceLowerCase = False
        Me.txtSite_6.EnforceNormalCase = False
        Me.txtSite_6.EnforceUpperCase = False
        Me.txtSite_6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_6.HasAssociateLabel = False
        Me.txtSite_6.Location = New System.Drawing.Point(314, 19)
        Me.txtSite_6.MaxLength = 4
        Me.txtSite_6.MoneyPrecision = 2
        Me.txtSite_6.Name = "txtSite_6"
        Me.txtSite_6.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_6.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_6.StripTabsFromClipboardText = True
        Me.txtSite_6.TabIndex = 6
        '
        'txtSite_5
        '
        Me.txtSite_5.AllowNegativeNumbers = False
        Me.txtSite_5.AssociateLabel = Nothing
        Me.txtSite_5.AssociateLabelAutoSize = False
        Me.txtSite_5.AssociateLabelHighlightOnFocus = False
        Me.txtSite_5.AssociateLabelPadding = 0
        Me.txtSite_5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_5.AssociateLabelText = Nothing
        Me.txtSite_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_5.ChangeBackColorOnFocus = True
        Me.txtSite_5.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_5.Editable = True
        Me.txtSite_5.EnforceLowerCase = False
        Me.txtSite_5.EnforceNormalCase = False
        Me.txtSite_5.EnforceUpperCase = False
        Me.txtSite_5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_5.HasAssociateLabel = False
        Me.txtSite_5.Location = New System.Drawing.Point(276, 19)
        Me.txtSite_5.MaxLength = 4
        Me.txtSite_5.MoneyPrecision = 2
        Me.txtSite_5.Name = "txtSite_5"
        Me.txtSite_5.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_5.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_5.StripTabsFromClipboardText = True
        Me.txtSite_5.TabIndex = 5
        '
        'txtSite_4
        '
        Me.txtSite_4.AllowNegativeNumbers = False
        Me.txtSite_4.AssociateLabel = Nothing
        Me.txtSite_4.AssociateLabelAutoSize = False
        Me.txtSite_4.AssociateLabelHighlightOnFocus = False
        Me.txtSite_4.AssociateLabelPadding = 0
        Me.txtSite_4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_4.AssociateLabelText = Nothing
        Me.txtSite_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_4.ChangeBackColorOnFocus = True
        Me.txtSite_4.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_4.Editable = True
        Me.txtSite_4.EnforceLowerCase = False
        Me.txtSite_4.EnforceNormalCase = False
        Me.txtSite_4.EnforceUpperCase = False
        Me.txtSite_4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_4.HasAssociateLabel = False
        Me.txtSite_4.Location = New System.Drawing.Point(238, 19)
        Me.txtSite_4.MaxLength = 4
        Me.txtSite_4.MoneyPrecision = 2
        Me.txtSite_4.Name = "txtSite_4"
        Me.txtSite_4.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_4.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_4.StripTabsFromClipboardText = True
        Me.txtSite_4.TabIndex = 4
        '
        'txtSite_3
        '
        Me.txtSite_3.AllowNegativeNumbers = False
        Me.txtSite_3.AssociateLabel = Nothing
        Me.txtSite_3.AssociateLabelAutoSize = False
        Me.txtSite_3.AssociateLabelHighlightOnFocus = False
        Me.txtSite_3.AssociateLabelPadding = 0
        Me.txtSite_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_3.AssociateLabelText = Nothing
        Me.txtSite_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_3.ChangeBackColorOnFocus = True
        Me.txtSite_3.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_3.Editable = True
        Me.txtSite_3.EnforceLowerCase = False
        Me.txtSite_3.EnforceNormalCase = False
        Me.txtSite_3.EnforceUpperCase = False
        Me.txtSite_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_3.HasAssociateLabel = False
        Me.txtSite_3.Location = New System.Drawing.Point(200, 19)
        Me.txtSite_3.MaxLength = 4
        Me.txtSite_3.MoneyPrecision = 2
        Me.txtSite_3.Name = "txtSite_3"
        Me.txtSite_3.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_3.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_3.StripTabsFromClipboardText = True
        Me.txtSite_3.TabIndex = 3
        '
        'txtSite_2
        '
        Me.txtSite_2.AllowNegativeNumbers = False
        Me.txtSite_2.AssociateLabel = Nothing
        Me.txtSite_2.AssociateLabelAutoSize = False
        Me.txtSite_2.AssociateLabelHighlightOnFocus = False
        Me.txtSite_2.AssociateLabelPadding = 0
        Me.txtSite_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_2.AssociateLabelText = Nothing
        Me.txtSite_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_2.ChangeBackColorOnFocus = True
        Me.txtSite_2.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_2.Editable = True
        Me.txtSite_2.EnforceLowerCase = False
        Me.txtSite_2.EnforceNormalCase = False
        Me.txtSite_2.EnforceUpperCase = False
        Me.txtSite_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_2.HasAssociateLabel = False
        Me.txtSite_2.Location = New System.Drawing.Point(162, 19)
        Me.txtSite_2.MaxLength = 4
        Me.txtSite_2.MoneyPrecision = 2
        Me.txtSite_2.Name = "txtSite_2"
        Me.txtSite_2.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_2.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_2.StripTabsFromClipboardText = True
        Me.txtSite_2.TabIndex = 2
        '
        'txtSite_1
        '
        Me.txtSite_1.AllowNegativeNumbers = False
        Me.txtSite_1.AssociateLabel = Nothing
        Me.txtSite_1.AssociateLabelAutoSize = False
        Me.txtSite_1.AssociateLabelHighlightOnFocus = False
        Me.txtSite_1.AssociateLabelPadding = 0
        Me.txtSite_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtSite_1.AssociateLabelText = Nothing
        Me.txtSite_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSite_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSite_1.ChangeBackColorOnFocus = True
        Me.txtSite_1.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtSite_1.Editable = True
        Me.txtSite_1.EnforceLowerCase = False
        Me.txtSite_1.EnforceNormalCase = False
        Me.txtSite_1.EnforceUpperCase = False
        Me.txtSite_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite_1.HasAssociateLabel = False
        Me.txtSite_1.Location = New System.Drawing.Point(124, 19)
        Me.txtSite_1.MaxLength = 4
        Me.txtSite_1.MoneyPrecision = 2
        Me.txtSite_1.Name = "txtSite_1"
        Me.txtSite_1.Size = New System.Drawing.Size(38, 21)
        Me.txtSite_1.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSite_1.StripTabsFromClipboardText = True
        Me.txtSite_1.TabIndex = 1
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
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "S&k No :"
        '
        'txtStockNo
        '
        Me.txtStockNo.AllowNegativeNumbers = False
        Me.txtStockNo.AssociateLabel = Nothing
        Me.txtStockNo.AssociateLabelAutoSize = False
        Me.txtStockNo.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo.AssociateLabelPadding = 0
        Me.txtStockNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtStockNo.AssociateLabelText = Nothing
        Me.txtStockNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo.ChangeBackColorOnFocus = True
        Me.txtStockNo.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
        Me.txtStockNo.Editable = True
        Me.txtStockNo.EnforceLowerCase = False
        Me.txtStockNo.EnforceNormalCase = False
        Me.txtStockNo.EnforceUpperCase = False
        Me.txtStockNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo.HasAssociateLabel = False
        Me.txtStockNo.Location = New System.Drawing.Point(363, 13)
        Me.txtStockNo.MaxLength = 6
        Me.txtStockNo.MoneyPrecision = 2
        Me.txtStockNo.Name = "txtStockNo"
        Me.txtStockNo.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo.StripTabsAndNewlinesFromClipboardText = False
        Me.txtStockNo.StripTabsFromClipboardText = True
        Me.txtStockNo.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "&WH :"
        '
        'txtWH
        '
        Me.txtWH.AllowNegativeNumbers = False
        Me.txtWH.AssociateLabel = Nothing
        Me.txtWH.AssociateLabelAutoSize = False
        Me.txtWH.AssociateLabelHighlightOnFocus = False
        Me.txtWH.AssociateLabelPadding = 0
        Me.txtWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsspbpLeft
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec)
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
        Me.txtWH.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 43)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "Sk Class :"
        '
        'lblStockClassName
        '
        Me.lblStockClassName.AutoSize = True
        Me.lblStockClassName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStockClassName.Location = New System.Drawing.Point(95, 41)
        Me.lblStockClassName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblStockClassName.Name = "lblStockClassName"
        Me.lblStockClassName.Size = New System.Drawing.Size(253, 16)
        Me.lblStockClassName.TabIndex = 149
        Me.lblStockClassName.Text = "..................................."
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.uctlTrackingContainer)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(4, 215)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(737, 396)
        Me.pnlSearchResults.TabIndex = 2
        '
        'uctlTrackingContainer
        '
        Me.uctlTrackingContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uctlTrackingContainer.Location = New System.Drawing.Point(10, 10)
        Me.uctlTrackingContainer.Name = "uctlTrackingContainer"
        Me.uctlTrackingContainer.Size = New System.Drawing.Size(717, 376)
        Me.uctlTrackingContainer.TabIndex = 5
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblCaption.Location = New System.Drawing.Point(259, 17)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(193, 13)
        Me.lblCaption.TabIndex = 6
        Me.lblCaption.Text = "Stock Activity Lookup (SKTRCK)"
        '
        'ucStockTracking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "ucStockTracking"
        Me.Size = New System.Drawing.Size(744, 614)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.grpSiteSelection.ResumeLayout(False)
        Me.grpSiteSelection.PerformLayout()
        Me.pnlSearchResults.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents pnlSearchResults As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents uctlTrackingContainer As ucTrackingTransContainer
    Friend WithEvents cmbSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents cmbFYProcessing As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents grpSiteSelection As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSiteSelection As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtSite_10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtSite_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtStockNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblStockClassName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStockDescription As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstExcluded As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbPageSize As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
