<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddCreditBatch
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblIssueNo = New System.Windows.Forms.Label()
        Me.lblIssueDate = New System.Windows.Forms.Label()
        Me.lblSite = New System.Windows.Forms.Label()
        Me.lblIssueDescription = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qdtCreditDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.chkCreditSC = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkChargeRestocking = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCreditDescription_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtCreditDescription_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtCreditDescription_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grdCreditItems = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.pnlSearchParms.SuspendLayout()
        CType(Me.grdCreditItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStockNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSite = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUnitPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNetQtyIssued = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCredited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAvailable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQtyToCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.lblWH)
        Me.pnlSearchParms.Controls.Add(Me.lblFY)
        Me.pnlSearchParms.Controls.Add(Me.lblIssueNo)
        Me.pnlSearchParms.Controls.Add(Me.lblIssueDate)
        Me.pnlSearchParms.Controls.Add(Me.lblSite)
        Me.pnlSearchParms.Controls.Add(Me.lblIssueDescription)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.qdtCreditDate)
        Me.pnlSearchParms.Controls.Add(Me.chkCreditSC)
        Me.pnlSearchParms.Controls.Add(Me.chkChargeRestocking)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.txtCreditDescription_1)
        Me.pnlSearchParms.Controls.Add(Me.txtCreditDescription_2)
        Me.pnlSearchParms.Controls.Add(Me.txtCreditDescription_3)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(12, 96)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(760, 190)
        Me.pnlSearchParms.TabIndex = 1
        '
        'lblWH
        '
        Me.lblWH.AutoSize = False
        Me.lblWH.Location = New System.Drawing.Point(20, 16)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(150, 13)
        Me.lblWH.TabIndex = 20
        Me.lblWH.Text = "Warehouse: "
        '
        'lblFY
        '
        Me.lblFY.AutoSize = False
        Me.lblFY.Location = New System.Drawing.Point(180, 16)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(80, 13)
        Me.lblFY.TabIndex = 21
        Me.lblFY.Text = "FY: "
        '
        'lblIssueNo
        '
        Me.lblIssueNo.AutoSize = False
        Me.lblIssueNo.Location = New System.Drawing.Point(270, 16)
        Me.lblIssueNo.Name = "lblIssueNo"
        Me.lblIssueNo.Size = New System.Drawing.Size(150, 13)
        Me.lblIssueNo.TabIndex = 22
        Me.lblIssueNo.Text = "Issue No: "
        '
        'lblIssueDate
        '
        Me.lblIssueDate.AutoSize = False
        Me.lblIssueDate.Location = New System.Drawing.Point(430, 16)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(160, 13)
        Me.lblIssueDate.TabIndex = 23
        Me.lblIssueDate.Text = "Issue date: "
        '
        'lblSite
        '
        Me.lblSite.AutoSize = False
        Me.lblSite.Location = New System.Drawing.Point(20, 40)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(300, 13)
        Me.lblSite.TabIndex = 24
        Me.lblSite.Text = "Site: "
        '
        'lblIssueDescription
        '
        Me.lblIssueDescription.AutoSize = False
        Me.lblIssueDescription.Location = New System.Drawing.Point(330, 40)
        Me.lblIssueDescription.Name = "lblIssueDescription"
        Me.lblIssueDescription.Size = New System.Drawing.Size(400, 13)
        Me.lblIssueDescription.TabIndex = 25
        Me.lblIssueDescription.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Credit date :"
        '
        'qdtCreditDate
        '
        Me.qdtCreditDate.AssociateLabel = Nothing
        Me.qdtCreditDate.AssociateLabelAutoSize = False
        Me.qdtCreditDate.AssociateLabelHighlightOnFocus = False
        Me.qdtCreditDate.AssociateLabelPadding = 0
        Me.qdtCreditDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtCreditDate.AssociateLabelText = Nothing
        Me.qdtCreditDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtCreditDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtCreditDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtCreditDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtCreditDate.Editable = True
        Me.qdtCreditDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtCreditDate.HasAssociateLabel = False
        Me.qdtCreditDate.Location = New System.Drawing.Point(110, 68)
        Me.qdtCreditDate.Name = "qdtCreditDate"
        Me.qdtCreditDate.Size = New System.Drawing.Size(100, 20)
        Me.qdtCreditDate.TabIndex = 0
        '
        'chkCreditSC
        '
        Me.chkCreditSC.AutoSize = True
        Me.chkCreditSC.Editable = True
        Me.chkCreditSC.Location = New System.Drawing.Point(240, 70)
        Me.chkCreditSC.Name = "chkCreditSC"
        Me.chkCreditSC.Size = New System.Drawing.Size(110, 17)
        Me.chkCreditSC.TabIndex = 1
        Me.chkCreditSC.Text = "Credit surcharge"
        Me.chkCreditSC.UseVisualStyleBackColor = True
        '
        'chkChargeRestocking
        '
        Me.chkChargeRestocking.AutoSize = True
        Me.chkChargeRestocking.Editable = True
        Me.chkChargeRestocking.Location = New System.Drawing.Point(370, 70)
        Me.chkChargeRestocking.Name = "chkChargeRestocking"
        Me.chkChargeRestocking.Size = New System.Drawing.Size(135, 17)
        Me.chkChargeRestocking.TabIndex = 1
        Me.chkChargeRestocking.Text = "Charge restocking fees"
        Me.chkChargeRestocking.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Description :"
        '
        'txtCreditDescription_1
        '
        Me.txtCreditDescription_1.AllowNegativeNumbers = False
        Me.txtCreditDescription_1.AssociateLabel = Nothing
        Me.txtCreditDescription_1.AssociateLabelAutoSize = False
        Me.txtCreditDescription_1.AssociateLabelHighlightOnFocus = False
        Me.txtCreditDescription_1.AssociateLabelPadding = 0
        Me.txtCreditDescription_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCreditDescription_1.AssociateLabelText = Nothing
        Me.txtCreditDescription_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCreditDescription_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCreditDescription_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCreditDescription_1.ChangeBackColorOnFocus = True
        Me.txtCreditDescription_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtCreditDescription_1.Editable = True
        Me.txtCreditDescription_1.EnforceLowerCase = False
        Me.txtCreditDescription_1.EnforceNormalCase = False
        Me.txtCreditDescription_1.EnforceUpperCase = False
        Me.txtCreditDescription_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditDescription_1.HasAssociateLabel = False
        Me.txtCreditDescription_1.Location = New System.Drawing.Point(110, 98)
        Me.txtCreditDescription_1.MaxLength = 60
        Me.txtCreditDescription_1.MoneyPrecision = 2
        Me.txtCreditDescription_1.Name = "txtCreditDescription_1"
        Me.txtCreditDescription_1.Size = New System.Drawing.Size(420, 21)
        Me.txtCreditDescription_1.TabIndex = 2
        '
        'txtCreditDescription_2
        '
        Me.txtCreditDescription_2.AllowNegativeNumbers = False
        Me.txtCreditDescription_2.AssociateLabel = Nothing
        Me.txtCreditDescription_2.AssociateLabelAutoSize = False
        Me.txtCreditDescription_2.AssociateLabelHighlightOnFocus = False
        Me.txtCreditDescription_2.AssociateLabelPadding = 0
        Me.txtCreditDescription_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCreditDescription_2.AssociateLabelText = Nothing
        Me.txtCreditDescription_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCreditDescription_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCreditDescription_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCreditDescription_2.ChangeBackColorOnFocus = True
        Me.txtCreditDescription_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtCreditDescription_2.Editable = True
        Me.txtCreditDescription_2.EnforceLowerCase = False
        Me.txtCreditDescription_2.EnforceNormalCase = False
        Me.txtCreditDescription_2.EnforceUpperCase = False
        Me.txtCreditDescription_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditDescription_2.HasAssociateLabel = False
        Me.txtCreditDescription_2.Location = New System.Drawing.Point(110, 124)
        Me.txtCreditDescription_2.MaxLength = 60
        Me.txtCreditDescription_2.MoneyPrecision = 2
        Me.txtCreditDescription_2.Name = "txtCreditDescription_2"
        Me.txtCreditDescription_2.Size = New System.Drawing.Size(420, 21)
        Me.txtCreditDescription_2.TabIndex = 3
        '
        'txtCreditDescription_3
        '
        Me.txtCreditDescription_3.AllowNegativeNumbers = False
        Me.txtCreditDescription_3.AssociateLabel = Nothing
        Me.txtCreditDescription_3.AssociateLabelAutoSize = False
        Me.txtCreditDescription_3.AssociateLabelHighlightOnFocus = False
        Me.txtCreditDescription_3.AssociateLabelPadding = 0
        Me.txtCreditDescription_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtCreditDescription_3.AssociateLabelText = Nothing
        Me.txtCreditDescription_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCreditDescription_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCreditDescription_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtCreditDescription_3.ChangeBackColorOnFocus = True
        Me.txtCreditDescription_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtCreditDescription_3.Editable = True
        Me.txtCreditDescription_3.EnforceLowerCase = False
        Me.txtCreditDescription_3.EnforceNormalCase = False
        Me.txtCreditDescription_3.EnforceUpperCase = False
        Me.txtCreditDescription_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditDescription_3.HasAssociateLabel = False
        Me.txtCreditDescription_3.Location = New System.Drawing.Point(110, 150)
        Me.txtCreditDescription_3.MaxLength = 60
        Me.txtCreditDescription_3.MoneyPrecision = 2
        Me.txtCreditDescription_3.Name = "txtCreditDescription_3"
        Me.txtCreditDescription_3.Size = New System.Drawing.Size(420, 21)
        Me.txtCreditDescription_3.TabIndex = 4
        '
        'grdCreditItems
        '
        Me.grdCreditItems.AllowUserToAddRows = False
        Me.grdCreditItems.AllowUserToDeleteRows = False
        Me.grdCreditItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCreditItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCreditItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLine, Me.colStockNo, Me.colDescription, Me.colSite, Me.colUnitPrice, Me.colNetQtyIssued, Me.colCredited, Me.colAvailable, Me.colQtyToCredit})
        Me.grdCreditItems.Location = New System.Drawing.Point(12, 296)
        Me.grdCreditItems.MultiSelect = False
        Me.grdCreditItems.Name = "grdCreditItems"
        Me.grdCreditItems.RowHeadersVisible = False
        Me.grdCreditItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdCreditItems.Size = New System.Drawing.Size(760, 240)
        Me.grdCreditItems.TabIndex = 5
        '
        'colLine
        '
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLine.Width = 40
        '
        'colStockNo
        '
        Me.colStockNo.HeaderText = "Stock"
        Me.colStockNo.Name = "colStockNo"
        Me.colStockNo.ReadOnly = True
        Me.colStockNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStockNo.Width = 55
        '
        'colDescription
        '
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDescription.Width = 200
        '
        'colSite
        '
        Me.colSite.HeaderText = "Site"
        Me.colSite.Name = "colSite"
        Me.colSite.ReadOnly = True
        Me.colSite.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSite.Width = 40
        '
        'colUnitPrice
        '
        Me.colUnitPrice.HeaderText = "Unit price"
        Me.colUnitPrice.Name = "colUnitPrice"
        Me.colUnitPrice.ReadOnly = True
        Me.colUnitPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colUnitPrice.Width = 75
        '
        'colNetQtyIssued
        '
        Me.colNetQtyIssued.HeaderText = "Net issued"
        Me.colNetQtyIssued.Name = "colNetQtyIssued"
        Me.colNetQtyIssued.ReadOnly = True
        Me.colNetQtyIssued.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNetQtyIssued.Width = 75
        '
        'colCredited
        '
        Me.colCredited.HeaderText = "Credited"
        Me.colCredited.Name = "colCredited"
        Me.colCredited.ReadOnly = True
        Me.colCredited.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCredited.Width = 70
        '
        'colAvailable
        '
        Me.colAvailable.HeaderText = "Available"
        Me.colAvailable.Name = "colAvailable"
        Me.colAvailable.ReadOnly = True
        Me.colAvailable.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAvailable.Width = 70
        '
        'colQtyToCredit
        '
        Me.colQtyToCredit.HeaderText = "Qty to credit"
        Me.colQtyToCredit.Name = "colQtyToCredit"
        Me.colQtyToCredit.ReadOnly = False
        Me.colQtyToCredit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colQtyToCredit.Width = 85
        '
        'frmAddCreditBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 548)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Controls.Add(Me.grdCreditItems)
        Me.Name = "frmAddCreditBatch"
        Me.Text = "Add Credits (Batch)"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.Controls.SetChildIndex(Me.grdCreditItems, 0)
        CType(Me.grdCreditItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblIssueNo As System.Windows.Forms.Label
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents lblIssueDescription As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qdtCreditDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents chkCreditSC As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkChargeRestocking As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCreditDescription_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtCreditDescription_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtCreditDescription_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grdCreditItems As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStockNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSite As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnitPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNetQtyIssued As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCredited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAvailable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyToCredit As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
