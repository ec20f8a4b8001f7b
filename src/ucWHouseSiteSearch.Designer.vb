<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucWHouseSiteSearch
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWarehouse = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAuditID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlSearchResults = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colAcc = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangeDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.pnlSearchParms.SuspendLayout
        Me.pnlSearchResults.SuspendLayout
        CType(Me.grdSearchResults,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.txtWarehouse)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtAuditID)
        Me.pnlSearchParms.Controls.Add(Me.txtName)
        Me.pnlSearchParms.Controls.Add(Me.txtTo)
        Me.pnlSearchParms.Controls.Add(Me.Label7)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.txtFrom)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(37, 40)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(532, 177)
        Me.pnlSearchParms.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = true
        Me.lblWHName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblWHName.Location = New System.Drawing.Point(220, 48)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(71, 13)
        Me.lblWHName.TabIndex = 26
        Me.lblWHName.Text = "<wh name>"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = false
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = false
        Me.txtFY.AssociateLabelHighlightOnFocus = false
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftEdgeOfTextBoxCentered
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtFY.ChangeBackColorOnFocus = true
        Me.txtFY.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.NumericOnly
        Me.txtFY.Editable = true
        Me.txtFY.EnforceLowerCase = false
        Me.txtFY.EnforceNormalCase = false
        Me.txtFY.EnforceUpperCase = false
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFY.HasAssociateLabel = false
        Me.txtFY.Location = New System.Drawing.Point(168, 17)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(128, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Year:"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.AcceptsTab = true
        Me.txtWarehouse.AllowNegativeNumbers = false
        Me.txtWarehouse.AssociateLabel = Nothing
        Me.txtWarehouse.AssociateLabelAutoSize = false
        Me.txtWarehouse.AssociateLabelHighlightOnFocus = false
        Me.txtWarehouse.AssociateLabelPadding = 0
        Me.txtWarehouse.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftEdgeOfTextBoxCentered
        Me.txtWarehouse.AssociateLabelText = Nothing
        Me.txtWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtWarehouse.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtWarehouse.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtWarehouse.ChangeBackColorOnFocus = true
        Me.txtWarehouse.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.NumericOnly
        Me.txtWarehouse.Editable = true
        Me.txtWarehouse.EnforceLowerCase = false
        Me.txtWarehouse.EnforceNormalCase = false
        Me.txtWarehouse.EnforceUpperCase = false
        Me.txtWarehouse.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtWarehouse.HasAssociateLabel = false
        Me.txtWarehouse.Location = New System.Drawing.Point(168, 44)
        Me.txtWarehouse.MaxLength = 2
        Me.txtWarehouse.MoneyPrecision = 2
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(21, 21)
        Me.txtWarehouse.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(97, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Warehouse:"
        '
        'txtAuditID
        '
        Me.txtAuditID.AllowNegativeNumbers = false
        Me.txtAuditID.AssociateLabel = Nothing
        Me.txtAuditID.AssociateLabelAutoSize = false
        Me.txtAuditID.AssociateLabelHighlightOnFocus = false
        Me.txtAuditID.AssociateLabelPadding = 0
        Me.txtAuditID.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftEdgeOfTextBoxCentered
        Me.txtAuditID.AssociateLabelText = Nothing
        Me.txtAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtAuditID.ChangeBackColorOnFocus = true
        Me.txtAuditID.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Normal
        Me.txtAuditID.Editable = true
        Me.txtAuditID.EnforceLowerCase = false
        Me.txtAuditID.EnforceNormalCase = false
        Me.txtAuditID.EnforceUpperCase = false
        Me.txtAuditID.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAuditID.HasAssociateLabel = false
        Me.txtAuditID.Location = New System.Drawing.Point(168, 137)
        Me.txtAuditID.MaxLength = 4
        Me.txtAuditID.MoneyPrecision = 2
        Me.txtAuditID.Name = "txtAuditID"
        Me.txtAuditID.Size = New System.Drawing.Size(41, 21)
        Me.txtAuditID.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = false
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = false
        Me.txtName.AssociateLabelHighlightOnFocus = false
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftEdgeOfTextBoxCentered
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtName.ChangeBackColorOnFocus = true
        Me.txtName.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Normal
        Me.txtName.Editable = true
        Me.txtName.EnforceLowerCase = false
        Me.txtName.EnforceNormalCase = false
        Me.txtName.EnforceUpperCase = false
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtName.HasAssociateLabel = false
        Me.txtName.Location = New System.Drawing.Point(168, 106)
        Me.txtName.MaxLength = 30
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(217, 21)
        Me.txtName.TabIndex = 4
        '
        'txtTo
        '
        Me.txtTo.AllowNegativeNumbers = false
        Me.txtTo.AssociateLabel = Nothing
        Me.txtTo.AssociateLabelAutoSize = false
        Me.txtTo.AssociateLabelHighlightOnFocus = false
        Me.txtTo.AssociateLabelPadding = 0
        Me.txtTo.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftEdgeOfTextBoxCentered
        Me.txtTo.AssociateLabelText = Nothing
        Me.txtTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtTo.ChangeBackColorOnFocus = true
        Me.txtTo.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.NumericOnly
        Me.txtTo.Editable = true
        Me.txtTo.EnforceLowerCase = false
        Me.txtTo.EnforceNormalCase = false
        Me.txtTo.EnforceUpperCase = false
        Me.txtTo.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTo.HasAssociateLabel = false
        Me.txtTo.Location = New System.Drawing.Point(247, 75)
        Me.txtTo.MaxLength = 4
        Me.txtTo.MoneyPrecision = 2
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(41, 21)
        Me.txtTo.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(114, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Audit ID:"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(103, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Site Name:"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(220, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "to"
        '
        'txtFrom
        '
        Me.txtFrom.AllowNegativeNumbers = false
        Me.txtFrom.AssociateLabel = Nothing
        Me.txtFrom.AssociateLabelAutoSize = false
        Me.txtFrom.AssociateLabelHighlightOnFocus = false
        Me.txtFrom.AssociateLabelPadding = 0
        Me.txtFrom.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftEdgeOfTextBoxCentered
        Me.txtFrom.AssociateLabelText = Nothing
        Me.txtFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.txtFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.txtFrom.ChangeBackColorOnFocus = true
        Me.txtFrom.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.NumericOnly
        Me.txtFrom.Editable = true
        Me.txtFrom.EnforceLowerCase = false
        Me.txtFrom.EnforceNormalCase = false
        Me.txtFrom.EnforceUpperCase = false
        Me.txtFrom.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtFrom.HasAssociateLabel = false
        Me.txtFrom.Location = New System.Drawing.Point(168, 75)
        Me.txtFrom.MaxLength = 4
        Me.txtFrom.MoneyPrecision = 2
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(41, 21)
        Me.txtFrom.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(53, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Warehouse Site from:"
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlSearchResults.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchResults.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchResults.Controls.Add(Me.grdSearchResults)
        Me.pnlSearchResults.Curvature = 10
        Me.pnlSearchResults.Location = New System.Drawing.Point(37, 223)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchResults.Size = New System.Drawing.Size(532, 290)
        Me.pnlSearchResults.TabIndex = 1
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = false
        Me.grdSearchResults.AllowUserToAddRows = false
        Me.grdSearchResults.AllowUserToDeleteRows = false
        Me.grdSearchResults.AllowUserToOrderColumns = true
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(250,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.ChangeCellOnRightClick = false
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcc, Me.colFY, Me.colSiteNo, Me.colSiteName, Me.colAddedBy, Me.colAddDate, Me.colChangedBy, Me.colChangeDate, Me.colTime})
        Me.grdSearchResults.ColumnType = QSSSystem.GUI.Controls.QSSGridNET.GridColumnType.AllColumnCharacterType
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSearchResults.Editable = false
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSearchResults.FileSaveLocation = ""
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = false
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grdSearchResults.GrowingCombo = false
        Me.grdSearchResults.HeaderBold = false
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = false
        Me.grdSearchResults.ImportColumns = 0
        Me.grdSearchResults.ImportMaximumRows = 10000
        Me.grdSearchResults.InterceptTabs = true
        Me.grdSearchResults.JustCalculateNoOfPages = false
        Me.grdSearchResults.Location = New System.Drawing.Point(10, 10)
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = false
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = false
        Me.grdSearchResults.RowHeight = 22
        Me.grdSearchResults.Size = New System.Drawing.Size(512, 270)
        Me.grdSearchResults.SmartCombo = false
        Me.grdSearchResults.TabIndex = 6
        Me.grdSearchResults.WordWrap = true
        '
        'colAcc
        '
        Me.colAcc.HeaderText = "Acc"
        Me.colAcc.Name = "colAcc"
        Me.colAcc.ReadOnly = true
        Me.colAcc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAcc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colAcc.Width = 30
        '
        'colFY
        '
        Me.colFY.HeaderText = "FY"
        Me.colFY.Name = "colFY"
        Me.colFY.ReadOnly = true
        Me.colFY.Width = 30
        '
        'colSiteNo
        '
        Me.colSiteNo.HeaderText = "Site"
        Me.colSiteNo.Name = "colSiteNo"
        Me.colSiteNo.ReadOnly = true
        Me.colSiteNo.Width = 60
        '
        'colSiteName
        '
        Me.colSiteName.HeaderText = "Site Name"
        Me.colSiteName.Name = "colSiteName"
        Me.colSiteName.ReadOnly = true
        Me.colSiteName.Width = 300
        '
        'colAddedBy
        '
        Me.colAddedBy.HeaderText = "Added by"
        Me.colAddedBy.Name = "colAddedBy"
        Me.colAddedBy.ReadOnly = true
        '
        'colAddDate
        '
        Me.colAddDate.HeaderText = "Add date"
        Me.colAddDate.Name = "colAddDate"
        Me.colAddDate.ReadOnly = true
        '
        'colChangedBy
        '
        Me.colChangedBy.HeaderText = "Changed by"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.ReadOnly = true
        '
        'colChangeDate
        '
        Me.colChangeDate.HeaderText = "Change date"
        Me.colChangeDate.Name = "colChangeDate"
        Me.colChangeDate.ReadOnly = true
        '
        'colTime
        '
        Me.colTime.HeaderText = "Time"
        Me.colTime.Name = "colTime"
        Me.colTime.ReadOnly = true
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = true
        Me.lblCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblCaption.Location = New System.Drawing.Point(257, 24)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(57, 13)
        Me.lblCaption.TabIndex = 7
        Me.lblCaption.Text = "SEARCH"
        '
        'ucWHouseSiteSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.DoubleBuffered = true
        Me.Name = "ucWHouseSiteSearch"
        Me.Size = New System.Drawing.Size(621, 546)
        Me.pnlSearchParms.ResumeLayout(false)
        Me.pnlSearchParms.PerformLayout
        Me.pnlSearchResults.ResumeLayout(false)
        CType(Me.grdSearchResults,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents pnlSearchParms As QSSSystem.GUI.Controls.QSSPanel
    Friend WithEvents pnlSearchResults As QSSSystem.GUI.Controls.QSSPanel
    Friend WithEvents txtFrom As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTo As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAuditID As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtName As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents txtWarehouse As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdSearchResults As QSSSystem.GUI.Controls.QSSGridNET
    Friend WithEvents txtFY As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents colAcc As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangeDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCaption As System.Windows.Forms.Label

End Class
