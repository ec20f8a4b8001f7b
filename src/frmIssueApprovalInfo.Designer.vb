<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIssueApprovalInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIssueNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIssueDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIssueDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSiteNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSiteName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIssueUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTotalCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUOI = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPLNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAcctClass = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBI = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBIRecd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCancelled = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCredited = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNetQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grpApproval = New System.Windows.Forms.GroupBox
        Me.lblApprovalStatus_3 = New System.Windows.Forms.Label
        Me.lblApprovalStatus_2 = New System.Windows.Forms.Label
        Me.lblApprovalStatus_1 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkApproval_3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkApproval_2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkApproval_1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblFY = New System.Windows.Forms.Label
        Me.lblIssueNo = New System.Windows.Forms.Label
        Me.lblWH = New System.Windows.Forms.Label
        Me.lblAcctCtrl = New System.Windows.Forms.Label
        Me.lblGLMode = New System.Windows.Forms.Label
        Me.lblSiteNo = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblIssueDescription = New System.Windows.Forms.Label
        Me.lblIssueDate = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmInspectStock = New System.Windows.Forms.ToolStripMenuItem
        Me.csmTrackStock = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlSearchParms.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpApproval.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.cmsContext1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        '
        'pnlSearchParms.Anchor
        '
        Me.pnlSearchParms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.GroupBox2)
        Me.pnlSearchParms.Controls.Add(Me.grpApproval)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox1)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(12, 88)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(871, 517)
        Me.pnlSearchParms.TabIndex = 18
        '
        'GroupBox2
        '
        '
        'GroupBox2.Anchor
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.grdSearchResults)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 180)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(849, 324)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Issue item lines"
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colIssueNo, Me.colIssueDate, Me.colIssueDescription, Me.colSiteNo, Me.colSiteName, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colIssueUnitPrice, Me.colQtyIssued, Me.colTotalCost, Me.colUOI, Me.colStatus, Me.colPLNo, Me.colAcctClass, Me.colBI, Me.colBIRecd, Me.colCancelled, Me.colCredited, Me.colNetQtyIssued, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.[Default]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSearchResults.Editable = False
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSearchResults.FileSaveLocation = ""
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = False
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.grdSearchResults.ImportColumns = 0
        Me.grdSearchResults.ImportMaximumRows = 10000
        Me.grdSearchResults.InterceptTabs = True
        Me.grdSearchResults.JustCalculateNoOfPages = False
        Me.grdSearchResults.Location = New System.Drawing.Point(3, 16)
        Me.grdSearchResults.MultiSelect = False
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.Size = New System.Drawing.Size(843, 305)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 8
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
        Me.colIssueNo.HeaderText = "Issue No"
        Me.colIssueNo.Name = "colIssueNo"
        Me.colIssueNo.ReadOnly = True
        Me.colIssueNo.Visible = False
        Me.colIssueNo.Width = 69
        '
        'colIssueDate
        '
        Me.colIssueDate.HeaderText = "Issue date"
        Me.colIssueDate.Name = "colIssueDate"
        Me.colIssueDate.ReadOnly = True
        Me.colIssueDate.Visible = False
        Me.colIssueDate.Width = 83
        '
        'colIssueDescription
        '
        Me.colIssueDescription.HeaderText = "Issue description"
        Me.colIssueDescription.Name = "colIssueDescription"
        Me.colIssueDescription.ReadOnly = True
        Me.colIssueDescription.Visible = False
        Me.colIssueDescription.Width = 132
        '
        'colSiteNo
        '
        Me.colSiteNo.HeaderText = "Site No"
        Me.colSiteNo.Name = "colSiteNo"
        Me.colSiteNo.ReadOnly = True
        Me.colSiteNo.Visible = False
        Me.colSiteNo.Width = 62
        '
        'colSiteName
        '
        Me.colSiteName.HeaderText = "Site name"
        Me.colSiteName.Name = "colSiteName"
        Me.colSiteName.ReadOnly = True
        Me.colSiteName.Visible = False
        Me.colSiteName.Width = 76
        '
        'colLine
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle7
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.Width = 60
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSkDescription.DefaultCellStyle = DataGridViewCellStyle8
        Me.colSkDescription.HeaderText = "Stock description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 138
        '
        'colIssueUnitPrice
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIssueUnitPrice.DefaultCellStyle = DataGridViewCellStyle9
        Me.colIssueUnitPrice.HeaderText = "Unit price"
        Me.colIssueUnitPrice.Name = "colIssueUnitPrice"
        Me.colIssueUnitPrice.ReadOnly = True
        Me.colIssueUnitPrice.Width = 69
        '
        'colQtyIssued
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyIssued.DefaultCellStyle = DataGridViewCellStyle10
        Me.colQtyIssued.HeaderText = "Req Qty"
        Me.colQtyIssued.Name = "colQtyIssued"
        Me.colQtyIssued.ReadOnly = True
        Me.colQtyIssued.Width = 69
        '
        'colTotalCost
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotalCost.DefaultCellStyle = DataGridViewCellStyle11
        Me.colTotalCost.HeaderText = "Total cost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.ReadOnly = True
        Me.colTotalCost.Width = 69
        '
        'colUOI
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colUOI.DefaultCellStyle = DataGridViewCellStyle12
        Me.colUOI.HeaderText = "UOI"
        Me.colUOI.Name = "colUOI"
        Me.colUOI.ReadOnly = True
        Me.colUOI.Width = 50
        '
        'colStatus
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle13
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 75
        '
        'colPLNo
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPLNo.DefaultCellStyle = DataGridViewCellStyle14
        Me.colPLNo.HeaderText = "Picklist"
        Me.colPLNo.Name = "colPLNo"
        Me.colPLNo.ReadOnly = True
        Me.colPLNo.Width = 80
        '
        'colAcctClass
        '
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAcctClass.DefaultCellStyle = DataGridViewCellStyle15
        Me.colAcctClass.HeaderText = "Acct class"
        Me.colAcctClass.Name = "colAcctClass"
        Me.colAcctClass.ReadOnly = True
        Me.colAcctClass.Width = 94
        '
        'colBI
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBI.DefaultCellStyle = DataGridViewCellStyle16
        Me.colBI.HeaderText = "Backissues"
        Me.colBI.Name = "colBI"
        Me.colBI.ReadOnly = True
        Me.colBI.Width = 80
        '
        'colBIRecd
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBIRecd.DefaultCellStyle = DataGridViewCellStyle17
        Me.colBIRecd.HeaderText = "Backissues Recd"
        Me.colBIRecd.Name = "colBIRecd"
        Me.colBIRecd.ReadOnly = True
        Me.colBIRecd.Width = 80
        '
        'colCancelled
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelled.DefaultCellStyle = DataGridViewCellStyle18
        Me.colCancelled.HeaderText = "Cancelled Qty"
        Me.colCancelled.Name = "colCancelled"
        Me.colCancelled.ReadOnly = True
        Me.colCancelled.Width = 80
        '
        'colCredited
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCredited.DefaultCellStyle = DataGridViewCellStyle19
        Me.colCredited.HeaderText = "Credited Qty"
        Me.colCredited.Name = "colCredited"
        Me.colCredited.ReadOnly = True
        Me.colCredited.Width = 80
        '
        'colNetQtyIssued
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNetQtyIssued.DefaultCellStyle = DataGridViewCellStyle20
        Me.colNetQtyIssued.HeaderText = "Net Qty issued"
        Me.colNetQtyIssued.Name = "colNetQtyIssued"
        Me.colNetQtyIssued.ReadOnly = True
        Me.colNetQtyIssued.Width = 80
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
        Me.colDateAdded.Width = 90
        '
        'colChangedBy
        '
        Me.colChangedBy.HeaderText = "Changed by"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.ReadOnly = True
        Me.colChangedBy.Width = 69
        '
        'colDateChanged
        '
        Me.colDateChanged.HeaderText = "Date changed"
        Me.colDateChanged.Name = "colDateChanged"
        Me.colDateChanged.ReadOnly = True
        Me.colDateChanged.Width = 90
        '
        'colTimeStamp
        '
        Me.colTimeStamp.HeaderText = "Time"
        Me.colTimeStamp.Name = "colTimeStamp"
        Me.colTimeStamp.ReadOnly = True
        Me.colTimeStamp.Width = 60
        '
        'grpApproval
        '
        '
        'grpApproval.Anchor
        '
        Me.grpApproval.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpApproval.Controls.Add(Me.lblApprovalStatus_3)
        Me.grpApproval.Controls.Add(Me.lblApprovalStatus_2)
        Me.grpApproval.Controls.Add(Me.lblApprovalStatus_1)
        Me.grpApproval.Controls.Add(Me.Label14)
        Me.grpApproval.Controls.Add(Me.chkApproval_3)
        Me.grpApproval.Controls.Add(Me.Label12)
        Me.grpApproval.Controls.Add(Me.chkApproval_2)
        Me.grpApproval.Controls.Add(Me.Label8)
        Me.grpApproval.Controls.Add(Me.chkApproval_1)
        Me.grpApproval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpApproval.ForeColor = System.Drawing.Color.Black
        Me.grpApproval.Location = New System.Drawing.Point(442, 13)
        Me.grpApproval.Name = "grpApproval"
        Me.grpApproval.Size = New System.Drawing.Size(413, 161)
        Me.grpApproval.TabIndex = 0
        Me.grpApproval.TabStop = False
        Me.grpApproval.Tag = ""
        Me.grpApproval.Text = "Approval information"
        '
        'lblApprovalStatus_3
        '
        Me.lblApprovalStatus_3.AutoSize = True
        Me.lblApprovalStatus_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_3.Location = New System.Drawing.Point(135, 112)
        Me.lblApprovalStatus_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_3.Name = "lblApprovalStatus_3"
        Me.lblApprovalStatus_3.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_3.TabIndex = 194
        Me.lblApprovalStatus_3.Tag = "Approval status 3 : "
        Me.lblApprovalStatus_3.Text = "Approval status 3 :"
        '
        'lblApprovalStatus_2
        '
        Me.lblApprovalStatus_2.AutoSize = True
        Me.lblApprovalStatus_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_2.Location = New System.Drawing.Point(135, 70)
        Me.lblApprovalStatus_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_2.Name = "lblApprovalStatus_2"
        Me.lblApprovalStatus_2.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_2.TabIndex = 193
        Me.lblApprovalStatus_2.Tag = "Approval status 2 : "
        Me.lblApprovalStatus_2.Text = "Approval status 2 :"
        '
        'lblApprovalStatus_1
        '
        Me.lblApprovalStatus_1.AutoSize = True
        Me.lblApprovalStatus_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApprovalStatus_1.Location = New System.Drawing.Point(135, 28)
        Me.lblApprovalStatus_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblApprovalStatus_1.Name = "lblApprovalStatus_1"
        Me.lblApprovalStatus_1.Size = New System.Drawing.Size(95, 13)
        Me.lblApprovalStatus_1.TabIndex = 192
        Me.lblApprovalStatus_1.Tag = "Approval status 1 : "
        Me.lblApprovalStatus_1.Text = "Approval status 1 :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 13)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "Level 3 Approval :"
        '
        'chkApproval_3
        '
        Me.chkApproval_3.AutoSize = True
        Me.chkApproval_3.Editable = True
        Me.chkApproval_3.Location = New System.Drawing.Point(117, 111)
        Me.chkApproval_3.Name = "chkApproval_3"
        Me.chkApproval_3.Size = New System.Drawing.Size(15, 14)
        Me.chkApproval_3.TabIndex = 79
        Me.ToolTip1.SetToolTip(Me.chkApproval_3, "Check to approve. Leave unchecked to retain 'P'ending status. [Ctrl+3]")
        Me.chkApproval_3.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 13)
        Me.Label12.TabIndex = 82
        Me.Label12.Text = "Level 2 Approval :"
        '
        'chkApproval_2
        '
        Me.chkApproval_2.AutoSize = True
        Me.chkApproval_2.Editable = True
        Me.chkApproval_2.Location = New System.Drawing.Point(117, 69)
        Me.chkApproval_2.Name = "chkApproval_2"
        Me.chkApproval_2.Size = New System.Drawing.Size(15, 14)
        Me.chkApproval_2.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.chkApproval_2, "Check to approve. Leave unchecked to retain 'P'ending status. [Ctrl+2]")
        Me.chkApproval_2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "Level 1 Approval :"
        '
        'chkApproval_1
        '
        Me.chkApproval_1.AutoSize = True
        Me.chkApproval_1.Editable = True
        Me.chkApproval_1.Location = New System.Drawing.Point(117, 27)
        Me.chkApproval_1.Name = "chkApproval_1"
        Me.chkApproval_1.Size = New System.Drawing.Size(15, 14)
        Me.chkApproval_1.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me.chkApproval_1, "Check to approve. Leave unchecked to retain 'P'ending status. [Ctrl+1]")
        Me.chkApproval_1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblFY)
        Me.GroupBox1.Controls.Add(Me.lblIssueNo)
        Me.GroupBox1.Controls.Add(Me.lblWH)
        Me.GroupBox1.Controls.Add(Me.lblAcctCtrl)
        Me.GroupBox1.Controls.Add(Me.lblGLMode)
        Me.GroupBox1.Controls.Add(Me.lblSiteNo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblIssueDescription)
        Me.GroupBox1.Controls.Add(Me.lblIssueDate)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 161)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Issue header information"
        '
        'lblFY
        '
        Me.lblFY.Location = New System.Drawing.Point(35, 28)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(60, 13)
        Me.lblFY.TabIndex = 210
        Me.lblFY.Tag = "FY : "
        Me.lblFY.Text = "FY :"
        Me.lblFY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssueNo
        '
        Me.lblIssueNo.AutoSize = True
        Me.lblIssueNo.Location = New System.Drawing.Point(297, 28)
        Me.lblIssueNo.Name = "lblIssueNo"
        Me.lblIssueNo.Size = New System.Drawing.Size(55, 13)
        Me.lblIssueNo.TabIndex = 212
        Me.lblIssueNo.Tag = "Issue No : "
        Me.lblIssueNo.Text = "Issue No :"
        '
        'lblWH
        '
        Me.lblWH.AutoSize = True
        Me.lblWH.Location = New System.Drawing.Point(101, 28)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(32, 13)
        Me.lblWH.TabIndex = 211
        Me.lblWH.Tag = "WH : "
        Me.lblWH.Text = "WH :"
        '
        'lblAcctCtrl
        '
        Me.lblAcctCtrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcctCtrl.Location = New System.Drawing.Point(8, 91)
        Me.lblAcctCtrl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAcctCtrl.Name = "lblAcctCtrl"
        Me.lblAcctCtrl.Size = New System.Drawing.Size(344, 13)
        Me.lblAcctCtrl.TabIndex = 209
        Me.lblAcctCtrl.Tag = "Acct Ctrl :  "
        Me.lblAcctCtrl.Text = "Acct Ctrl :"
        Me.lblAcctCtrl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGLMode
        '
        Me.lblGLMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGLMode.Location = New System.Drawing.Point(4, 70)
        Me.lblGLMode.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGLMode.Name = "lblGLMode"
        Me.lblGLMode.Size = New System.Drawing.Size(348, 13)
        Me.lblGLMode.TabIndex = 208
        Me.lblGLMode.Tag = "GL Mode :  "
        Me.lblGLMode.Text = "GL Mode :"
        Me.lblGLMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSiteNo
        '
        Me.lblSiteNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteNo.Location = New System.Drawing.Point(30, 133)
        Me.lblSiteNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSiteNo.Name = "lblSiteNo"
        Me.lblSiteNo.Size = New System.Drawing.Size(322, 13)
        Me.lblSiteNo.TabIndex = 206
        Me.lblSiteNo.Tag = "Site :  "
        Me.lblSiteNo.Text = "Site :"
        Me.lblSiteNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 112)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 205
        Me.Label5.Tag = ""
        Me.Label5.Text = "Desc :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIssueDescription
        '
        Me.lblIssueDescription.AutoSize = True
        Me.lblIssueDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDescription.Location = New System.Drawing.Point(65, 111)
        Me.lblIssueDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssueDescription.Name = "lblIssueDescription"
        Me.lblIssueDescription.Size = New System.Drawing.Size(287, 15)
        Me.lblIssueDescription.TabIndex = 204
        Me.lblIssueDescription.Text = "........................................"
        Me.lblIssueDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssueDate
        '
        Me.lblIssueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDate.Location = New System.Drawing.Point(25, 49)
        Me.lblIssueDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(108, 13)
        Me.lblIssueDate.TabIndex = 203
        Me.lblIssueDate.Tag = "Date :  "
        Me.lblIssueDate.Text = "Date :"
        Me.lblIssueDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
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
        'frmIssueApprovalInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(895, 643)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmIssueApprovalInfo"
        Me.Text = "Issue Approvals Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpApproval.ResumeLayout(False)
        Me.grpApproval.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.cmsContext1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grpApproval As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblIssueNo As System.Windows.Forms.Label
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblAcctCtrl As System.Windows.Forms.Label
    Friend WithEvents lblGLMode As System.Windows.Forms.Label
    Friend WithEvents lblSiteNo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblIssueDescription As System.Windows.Forms.Label
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkApproval_3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkApproval_2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkApproval_1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents lblApprovalStatus_3 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalStatus_2 As System.Windows.Forms.Label
    Friend WithEvents lblApprovalStatus_1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmsContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csmInspectStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmTrackStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colWH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIssueUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyIssued As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPLNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctClass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBIRecd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCredited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetQtyIssued As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
