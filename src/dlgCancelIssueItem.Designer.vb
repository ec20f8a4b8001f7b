<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCancelIssueItem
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
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtQtyCancelled = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colWH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIssueUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotalCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUOI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPLNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAcctClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBIRecd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCancelled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCredited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colChangedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDateChanged = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblQtyAvailableToCancel = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(9, 156)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 13)
        Me.Label32.TabIndex = 275
        Me.Label32.Text = "Qty to cancel :"
        '
        'txtQtyCancelled
        '
        Me.txtQtyCancelled.AllowNegativeNumbers = False
        Me.txtQtyCancelled.AssociateLabel = Nothing
        Me.txtQtyCancelled.AssociateLabelAutoSize = False
        Me.txtQtyCancelled.AssociateLabelHighlightOnFocus = False
        Me.txtQtyCancelled.AssociateLabelPadding = 0
        Me.txtQtyCancelled.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Above
        Me.txtQtyCancelled.AssociateLabelText = Nothing
        Me.txtQtyCancelled.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyCancelled.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyCancelled.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyCancelled.ChangeBackColorOnFocus = True
        Me.txtQtyCancelled.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegersWithNoSignOnly
        Me.txtQtyCancelled.Editable = True
        Me.txtQtyCancelled.EnforceLowerCase = False
        Me.txtQtyCancelled.EnforceNormalCase = False
        Me.txtQtyCancelled.EnforceUpperCase = False
        Me.txtQtyCancelled.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyCancelled.HasAssociateLabel = False
        Me.txtQtyCancelled.Location = New System.Drawing.Point(91, 152)
        Me.txtQtyCancelled.MaxLength = 10
        Me.txtQtyCancelled.MoneyPrecision = 2
        Me.txtQtyCancelled.Name = "txtQtyCancelled"
        Me.txtQtyCancelled.Size = New System.Drawing.Size(94, 21)
        Me.txtQtyCancelled.StripTabsAndNewlinesFromClipboardText = False
        Me.txtQtyCancelled.StripTabsFromClipboardText = True
        Me.txtQtyCancelled.TabIndex = 274
        Me.txtQtyCancelled.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.62416!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.37584!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(680, 173)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(298, 29)
        Me.TableLayoutPanel1.TabIndex = 276
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(132, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(163, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Quit without cancelling item"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(122, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Cancel item"
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWH, Me.colFY, Me.colIssueNo, Me.colIssueDate, Me.colIssueDescription, Me.colSiteNo, Me.colSiteName, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colIssueUnitPrice, Me.colQtyIssued, Me.colTotalCost, Me.colUOI, Me.colStatus, Me.colPLNo, Me.colAcctClass, Me.colBI, Me.colBIRecd, Me.colCancelled, Me.colCredited, Me.colNetQtyIssued, Me.colAddedBy, Me.colDateAdded, Me.colChangedBy, Me.colDateChanged, Me.colTimeStamp})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Default
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.Editable = False
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSearchResults.FileSaveLocation = ""
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = False
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.grdSearchResults.Location = New System.Drawing.Point(8, 8)
        Me.grdSearchResults.MultiSelect = False
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.PaleGreen
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.DarkBlue
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.Size = New System.Drawing.Size(967, 101)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 277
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSkDescription.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSkDescription.HeaderText = "Stock description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 138
        '
        'colIssueUnitPrice
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIssueUnitPrice.DefaultCellStyle = DataGridViewCellStyle8
        Me.colIssueUnitPrice.HeaderText = "Unit price"
        Me.colIssueUnitPrice.Name = "colIssueUnitPrice"
        Me.colIssueUnitPrice.ReadOnly = True
        Me.colIssueUnitPrice.Width = 94
        '
        'colQtyIssued
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyIssued.DefaultCellStyle = DataGridViewCellStyle9
        Me.colQtyIssued.HeaderText = "Requisition Qty"
        Me.colQtyIssued.Name = "colQtyIssued"
        Me.colQtyIssued.ReadOnly = True
        Me.colQtyIssued.Width = 125
        '
        'colTotalCost
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTotalCost.DefaultCellStyle = DataGridViewCellStyle10
        Me.colTotalCost.HeaderText = "Total cost"
        Me.colTotalCost.Name = "colTotalCost"
        Me.colTotalCost.ReadOnly = True
        Me.colTotalCost.Width = 69
        '
        'colUOI
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colUOI.DefaultCellStyle = DataGridViewCellStyle11
        Me.colUOI.HeaderText = "UOI"
        Me.colUOI.Name = "colUOI"
        Me.colUOI.ReadOnly = True
        Me.colUOI.Width = 53
        '
        'colStatus
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colStatus.DefaultCellStyle = DataGridViewCellStyle12
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 74
        '
        'colPLNo
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPLNo.DefaultCellStyle = DataGridViewCellStyle13
        Me.colPLNo.HeaderText = "Picklist"
        Me.colPLNo.Name = "colPLNo"
        Me.colPLNo.ReadOnly = True
        Me.colPLNo.Width = 88
        '
        'colAcctClass
        '
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colAcctClass.DefaultCellStyle = DataGridViewCellStyle14
        Me.colAcctClass.HeaderText = "Acct class"
        Me.colAcctClass.Name = "colAcctClass"
        Me.colAcctClass.ReadOnly = True
        Me.colAcctClass.Width = 94
        '
        'colBI
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBI.DefaultCellStyle = DataGridViewCellStyle15
        Me.colBI.HeaderText = "Backissues"
        Me.colBI.Name = "colBI"
        Me.colBI.ReadOnly = True
        Me.colBI.Width = 102
        '
        'colBIRecd
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBIRecd.DefaultCellStyle = DataGridViewCellStyle16
        Me.colBIRecd.HeaderText = "Backissues Recd"
        Me.colBIRecd.Name = "colBIRecd"
        Me.colBIRecd.ReadOnly = True
        Me.colBIRecd.Width = 125
        '
        'colCancelled
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelled.DefaultCellStyle = DataGridViewCellStyle17
        Me.colCancelled.HeaderText = "Cancelled Qty"
        Me.colCancelled.Name = "colCancelled"
        Me.colCancelled.ReadOnly = True
        Me.colCancelled.Width = 113
        '
        'colCredited
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCredited.DefaultCellStyle = DataGridViewCellStyle18
        Me.colCredited.HeaderText = "Credited Qty"
        Me.colCredited.Name = "colCredited"
        Me.colCredited.ReadOnly = True
        Me.colCredited.Width = 106
        '
        'colNetQtyIssued
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colNetQtyIssued.DefaultCellStyle = DataGridViewCellStyle19
        Me.colNetQtyIssued.HeaderText = "Net Qty issued"
        Me.colNetQtyIssued.Name = "colNetQtyIssued"
        Me.colNetQtyIssued.ReadOnly = True
        Me.colNetQtyIssued.Width = 81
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
        Me.colDateAdded.Width = 94
        '
        'colChangedBy
        '
        Me.colChangedBy.HeaderText = "Changed by"
        Me.colChangedBy.Name = "colChangedBy"
        Me.colChangedBy.ReadOnly = True
        Me.colChangedBy.Width = 81
        '
        'colDateChanged
        '
        Me.colDateChanged.HeaderText = "Date changed"
        Me.colDateChanged.Name = "colDateChanged"
        Me.colDateChanged.ReadOnly = True
        Me.colDateChanged.Width = 106
        '
        'colTimeStamp
        '
        Me.colTimeStamp.HeaderText = "Time"
        Me.colTimeStamp.Name = "colTimeStamp"
        Me.colTimeStamp.ReadOnly = True
        Me.colTimeStamp.Width = 60
        '
        'lblQtyAvailableToCancel
        '
        Me.lblQtyAvailableToCancel.AutoSize = True
        Me.lblQtyAvailableToCancel.Location = New System.Drawing.Point(330, 156)
        Me.lblQtyAvailableToCancel.Name = "lblQtyAvailableToCancel"
        Me.lblQtyAvailableToCancel.Size = New System.Drawing.Size(121, 13)
        Me.lblQtyAvailableToCancel.TabIndex = 278
        Me.lblQtyAvailableToCancel.Tag = "Qty available to cancel : "
        Me.lblQtyAvailableToCancel.Text = "Qty available to cancel :"
        '
        'dlgCancelIssueItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 214)
        Me.Controls.Add(Me.lblQtyAvailableToCancel)
        Me.Controls.Add(Me.grdSearchResults)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtQtyCancelled)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCancelIssueItem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cancel issue item"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtQtyCancelled As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents colWH As DataGridViewTextBoxColumn
    Friend WithEvents colFY As DataGridViewTextBoxColumn
    Friend WithEvents colIssueNo As DataGridViewTextBoxColumn
    Friend WithEvents colIssueDate As DataGridViewTextBoxColumn
    Friend WithEvents colIssueDescription As DataGridViewTextBoxColumn
    Friend WithEvents colSiteNo As DataGridViewTextBoxColumn
    Friend WithEvents colSiteName As DataGridViewTextBoxColumn
    Friend WithEvents colLine As DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As DataGridViewTextBoxColumn
    Friend WithEvents colIssueUnitPrice As DataGridViewTextBoxColumn
    Friend WithEvents colQtyIssued As DataGridViewTextBoxColumn
    Friend WithEvents colTotalCost As DataGridViewTextBoxColumn
    Friend WithEvents colUOI As DataGridViewTextBoxColumn
    Friend WithEvents colStatus As DataGridViewTextBoxColumn
    Friend WithEvents colPLNo As DataGridViewTextBoxColumn
    Friend WithEvents colAcctClass As DataGridViewTextBoxColumn
    Friend WithEvents colBI As DataGridViewTextBoxColumn
    Friend WithEvents colBIRecd As DataGridViewTextBoxColumn
    Friend WithEvents colCancelled As DataGridViewTextBoxColumn
    Friend WithEvents colCredited As DataGridViewTextBoxColumn
    Friend WithEvents colNetQtyIssued As DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As DataGridViewTextBoxColumn
    Friend WithEvents lblQtyAvailableToCancel As Label
End Class
