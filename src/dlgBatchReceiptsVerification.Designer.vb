<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBatchReceiptsVerification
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.QssPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSorting = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.lblOtherChanges = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblUnitPrice = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblQtyToRcv = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblUseCUP = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblAffectGL = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblSkipLines = New System.Windows.Forms.Label()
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
        Me.grdOrderItems = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSorting = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.QssPanel1.SuspendLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(770, 601)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(381, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(184, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Save Receipts"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(202, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(167, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Close without Saving"
        '
        'QssPanel1
        '
        Me.QssPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QssPanel1.BackColor = System.Drawing.Color.Silver
        Me.QssPanel1.BorderColor = System.Drawing.Color.Black
        Me.QssPanel1.Controls.Add(Me.Label3)
        Me.QssPanel1.Controls.Add(Me.lblOtherChanges)
        Me.QssPanel1.Controls.Add(Me.Label27)
        Me.QssPanel1.Controls.Add(Me.lblDate)
        Me.QssPanel1.Controls.Add(Me.Label21)
        Me.QssPanel1.Controls.Add(Me.lblUnitPrice)
        Me.QssPanel1.Controls.Add(Me.Label23)
        Me.QssPanel1.Controls.Add(Me.lblQtyToRcv)
        Me.QssPanel1.Controls.Add(Me.Label25)
        Me.QssPanel1.Controls.Add(Me.lblUseCUP)
        Me.QssPanel1.Controls.Add(Me.Label10)
        Me.QssPanel1.Controls.Add(Me.lblAffectGL)
        Me.QssPanel1.Controls.Add(Me.Label12)
        Me.QssPanel1.Controls.Add(Me.lblSkipLines)
        Me.QssPanel1.Controls.Add(Me.Label19)
        Me.QssPanel1.Controls.Add(Me.lblUnmodifiedLines)
        Me.QssPanel1.Controls.Add(Me.Label7)
        Me.QssPanel1.Controls.Add(Me.lblModifiedLines)
        Me.QssPanel1.Controls.Add(Me.Label5)
        Me.QssPanel1.Controls.Add(Me.lblTotalLines)
        Me.QssPanel1.Controls.Add(Me.Label1)
        Me.QssPanel1.Controls.Add(Me.lblCounters)
        Me.QssPanel1.Controls.Add(Me.lblTotalOrdered)
        Me.QssPanel1.Controls.Add(Me.lblOrderTax)
        Me.QssPanel1.Controls.Add(Me.lblTotalReceived)
        Me.QssPanel1.Controls.Add(Me.lblHandlingCharges)
        Me.QssPanel1.Controls.Add(Me.lblOrderTotal)
        Me.QssPanel1.Controls.Add(Me.lblTotalAddtlCost)
        Me.QssPanel1.Controls.Add(Me.lblOrderCost)
        Me.QssPanel1.Controls.Add(Me.Label17)
        Me.QssPanel1.Controls.Add(Me.Label16)
        Me.QssPanel1.Controls.Add(Me.Label15)
        Me.QssPanel1.Controls.Add(Me.Label14)
        Me.QssPanel1.Controls.Add(Me.Label13)
        Me.QssPanel1.Controls.Add(Me.Label8)
        Me.QssPanel1.Controls.Add(Me.Label4)
        Me.QssPanel1.Controls.Add(Me.lblVendorNo)
        Me.QssPanel1.Controls.Add(Me.lblVendorName)
        Me.QssPanel1.Controls.Add(Me.lblPONo)
        Me.QssPanel1.Controls.Add(Me.lblOrderDescription)
        Me.QssPanel1.Controls.Add(Me.lblOrderNo)
        Me.QssPanel1.Controls.Add(Me.lblFY)
        Me.QssPanel1.Controls.Add(Me.lblWH)
        Me.QssPanel1.Controls.Add(Me.lblOrderDate)
        Me.QssPanel1.Controls.Add(Me.grdOrderItems)
        Me.QssPanel1.Controls.Add(Me.cmbSorting)
        Me.QssPanel1.Controls.Add(Me.lblSorting)
        Me.QssPanel1.Curvature = 10
        Me.QssPanel1.Location = New System.Drawing.Point(12, 12)
        Me.QssPanel1.Name = "QssPanel1"
        Me.QssPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.QssPanel1.Size = New System.Drawing.Size(1139, 556)
        Me.QssPanel1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(25, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 21)
        Me.Label3.TabIndex = 277
        Me.Label3.Text = "Sorting :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSorting
        '
        Me.cmbSorting.AssociateLabel = Nothing
        Me.cmbSorting.AssociateLabelAutoSize = False
        Me.cmbSorting.AssociateLabelHighlightOnFocus = False
        Me.cmbSorting.AssociateLabelPadding = 0
        Me.cmbSorting.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.cmbSorting.AssociateLabelText = Nothing
        Me.cmbSorting.BackColor = System.Drawing.Color.White
        Me.cmbSorting.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbSorting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSorting.Editable = True
        Me.cmbSorting.FormattingEnabled = True
        Me.cmbSorting.GrowOnGotFocus = False
        Me.cmbSorting.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.NoGrowOnGotFocus
        Me.cmbSorting.HasAssociateLabel = False
        Me.cmbSorting.IsMasterFile = False
        Me.cmbSorting.Items.AddRange(New Object() {"Show in Line Order", "Skipped Lines First", "Skipped Lines Last"})
        Me.cmbSorting.Location = New System.Drawing.Point(77, 136)
        Me.cmbSorting.Name = "cmbSorting"
        Me.cmbSorting.Size = New System.Drawing.Size(245, 21)
        Me.cmbSorting.TabIndex = 276
        '
        'lblOtherChanges
        '
        Me.lblOtherChanges.BackColor = System.Drawing.Color.Transparent
        Me.lblOtherChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtherChanges.Location = New System.Drawing.Point(1072, 101)
        Me.lblOtherChanges.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOtherChanges.Name = "lblOtherChanges"
        Me.lblOtherChanges.Size = New System.Drawing.Size(35, 13)
        Me.lblOtherChanges.TabIndex = 274
        Me.lblOtherChanges.Tag = ""
        Me.lblOtherChanges.Text = "000"
        Me.lblOtherChanges.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(988, 101)
        Me.Label27.Margin = New System.Windows.Forms.Padding(0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(84, 13)
        Me.Label27.TabIndex = 273
        Me.Label27.Tag = ""
        Me.Label27.Text = "Other Changes :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(1072, 81)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(35, 13)
        Me.lblDate.TabIndex = 272
        Me.lblDate.Tag = ""
        Me.lblDate.Text = "000"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(1036, 81)
        Me.Label21.Margin = New System.Windows.Forms.Padding(0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 13)
        Me.Label21.TabIndex = 271
        Me.Label21.Tag = ""
        Me.Label21.Text = "Date :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnitPrice
        '
        Me.lblUnitPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitPrice.Location = New System.Drawing.Point(1072, 61)
        Me.lblUnitPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUnitPrice.Name = "lblUnitPrice"
        Me.lblUnitPrice.Size = New System.Drawing.Size(35, 13)
        Me.lblUnitPrice.TabIndex = 270
        Me.lblUnitPrice.Tag = ""
        Me.lblUnitPrice.Text = "000"
        Me.lblUnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1013, 61)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 269
        Me.Label23.Tag = ""
        Me.Label23.Text = "Unit Price :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQtyToRcv
        '
        Me.lblQtyToRcv.BackColor = System.Drawing.Color.Transparent
        Me.lblQtyToRcv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyToRcv.Location = New System.Drawing.Point(1072, 41)
        Me.lblQtyToRcv.Margin = New System.Windows.Forms.Padding(0)
        Me.lblQtyToRcv.Name = "lblQtyToRcv"
        Me.lblQtyToRcv.Size = New System.Drawing.Size(35, 13)
        Me.lblQtyToRcv.TabIndex = 268
        Me.lblQtyToRcv.Tag = ""
        Me.lblQtyToRcv.Text = "000"
        Me.lblQtyToRcv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1010, 41)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 13)
        Me.Label25.TabIndex = 267
        Me.Label25.Tag = ""
        Me.Label25.Text = "QtyToRcv :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUseCUP
        '
        Me.lblUseCUP.BackColor = System.Drawing.Color.Transparent
        Me.lblUseCUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUseCUP.Location = New System.Drawing.Point(930, 81)
        Me.lblUseCUP.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUseCUP.Name = "lblUseCUP"
        Me.lblUseCUP.Size = New System.Drawing.Size(35, 13)
        Me.lblUseCUP.TabIndex = 266
        Me.lblUseCUP.Tag = ""
        Me.lblUseCUP.Text = "000"
        Me.lblUseCUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(873, 81)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 265
        Me.Label10.Tag = ""
        Me.Label10.Text = "Use CUP :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAffectGL
        '
        Me.lblAffectGL.BackColor = System.Drawing.Color.Transparent
        Me.lblAffectGL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAffectGL.Location = New System.Drawing.Point(930, 61)
        Me.lblAffectGL.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAffectGL.Name = "lblAffectGL"
        Me.lblAffectGL.Size = New System.Drawing.Size(35, 13)
        Me.lblAffectGL.TabIndex = 264
        Me.lblAffectGL.Tag = ""
        Me.lblAffectGL.Text = "000"
        Me.lblAffectGL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(872, 61)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 263
        Me.Label12.Tag = ""
        Me.Label12.Text = "Affect GL :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSkipLines
        '
        Me.lblSkipLines.BackColor = System.Drawing.Color.Transparent
        Me.lblSkipLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkipLines.Location = New System.Drawing.Point(930, 41)
        Me.lblSkipLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSkipLines.Name = "lblSkipLines"
        Me.lblSkipLines.Size = New System.Drawing.Size(35, 13)
        Me.lblSkipLines.TabIndex = 262
        Me.lblSkipLines.Tag = ""
        Me.lblSkipLines.Text = "000"
        Me.lblSkipLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(872, 41)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 261
        Me.Label19.Tag = ""
        Me.Label19.Text = "Skip lines :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnmodifiedLines
        '
        Me.lblUnmodifiedLines.BackColor = System.Drawing.Color.Transparent
        Me.lblUnmodifiedLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnmodifiedLines.Location = New System.Drawing.Point(807, 81)
        Me.lblUnmodifiedLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblUnmodifiedLines.Name = "lblUnmodifiedLines"
        Me.lblUnmodifiedLines.Size = New System.Drawing.Size(35, 13)
        Me.lblUnmodifiedLines.TabIndex = 260
        Me.lblUnmodifiedLines.Tag = ""
        Me.lblUnmodifiedLines.Text = "000"
        Me.lblUnmodifiedLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(720, 81)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 259
        Me.Label7.Tag = ""
        Me.Label7.Text = "Unmodified lines :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblModifiedLines
        '
        Me.lblModifiedLines.BackColor = System.Drawing.Color.Transparent
        Me.lblModifiedLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedLines.Location = New System.Drawing.Point(807, 61)
        Me.lblModifiedLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblModifiedLines.Name = "lblModifiedLines"
        Me.lblModifiedLines.Size = New System.Drawing.Size(35, 13)
        Me.lblModifiedLines.TabIndex = 258
        Me.lblModifiedLines.Tag = ""
        Me.lblModifiedLines.Text = "000"
        Me.lblModifiedLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(733, 61)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 257
        Me.Label5.Tag = ""
        Me.Label5.Text = "Modified lines :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalLines
        '
        Me.lblTotalLines.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLines.Location = New System.Drawing.Point(807, 41)
        Me.lblTotalLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalLines.Name = "lblTotalLines"
        Me.lblTotalLines.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalLines.TabIndex = 256
        Me.lblTotalLines.Tag = ""
        Me.lblTotalLines.Text = "000"
        Me.lblTotalLines.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(746, 41)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 255
        Me.Label1.Tag = ""
        Me.Label1.Text = "Total lines :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCounters
        '
        Me.lblCounters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCounters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounters.Location = New System.Drawing.Point(714, 21)
        Me.lblCounters.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCounters.Name = "lblCounters"
        Me.lblCounters.Size = New System.Drawing.Size(415, 101)
        Me.lblCounters.TabIndex = 254
        '
        'lblTotalOrdered
        '
        Me.lblTotalOrdered.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalOrdered.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOrdered.Location = New System.Drawing.Point(84, 101)
        Me.lblTotalOrdered.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalOrdered.Name = "lblTotalOrdered"
        Me.lblTotalOrdered.Size = New System.Drawing.Size(148, 13)
        Me.lblTotalOrdered.TabIndex = 253
        Me.lblTotalOrdered.Tag = ""
        Me.lblTotalOrdered.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderTax
        '
        Me.lblOrderTax.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTax.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTax.Location = New System.Drawing.Point(84, 81)
        Me.lblOrderTax.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTax.Name = "lblOrderTax"
        Me.lblOrderTax.Size = New System.Drawing.Size(148, 13)
        Me.lblOrderTax.TabIndex = 252
        Me.lblOrderTax.Tag = ""
        Me.lblOrderTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalReceived
        '
        Me.lblTotalReceived.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalReceived.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalReceived.Location = New System.Drawing.Point(340, 101)
        Me.lblTotalReceived.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalReceived.Name = "lblTotalReceived"
        Me.lblTotalReceived.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalReceived.TabIndex = 251
        Me.lblTotalReceived.Tag = ""
        Me.lblTotalReceived.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHandlingCharges
        '
        Me.lblHandlingCharges.BackColor = System.Drawing.Color.Transparent
        Me.lblHandlingCharges.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHandlingCharges.Location = New System.Drawing.Point(340, 81)
        Me.lblHandlingCharges.Margin = New System.Windows.Forms.Padding(0)
        Me.lblHandlingCharges.Name = "lblHandlingCharges"
        Me.lblHandlingCharges.Size = New System.Drawing.Size(99, 13)
        Me.lblHandlingCharges.TabIndex = 250
        Me.lblHandlingCharges.Tag = ""
        Me.lblHandlingCharges.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderTotal
        '
        Me.lblOrderTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderTotal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTotal.Location = New System.Drawing.Point(565, 100)
        Me.lblOrderTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderTotal.Name = "lblOrderTotal"
        Me.lblOrderTotal.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderTotal.TabIndex = 249
        Me.lblOrderTotal.Tag = ""
        Me.lblOrderTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAddtlCost
        '
        Me.lblTotalAddtlCost.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAddtlCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAddtlCost.Location = New System.Drawing.Point(565, 80)
        Me.lblTotalAddtlCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalAddtlCost.Name = "lblTotalAddtlCost"
        Me.lblTotalAddtlCost.Size = New System.Drawing.Size(99, 13)
        Me.lblTotalAddtlCost.TabIndex = 248
        Me.lblTotalAddtlCost.Tag = ""
        Me.lblTotalAddtlCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOrderCost
        '
        Me.lblOrderCost.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderCost.Location = New System.Drawing.Point(565, 60)
        Me.lblOrderCost.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderCost.Name = "lblOrderCost"
        Me.lblOrderCost.Size = New System.Drawing.Size(99, 13)
        Me.lblOrderCost.TabIndex = 247
        Me.lblOrderCost.Tag = ""
        Me.lblOrderCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(503, 100)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 13)
        Me.Label17.TabIndex = 246
        Me.Label17.Text = "Order total :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(257, 101)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 13)
        Me.Label16.TabIndex = 245
        Me.Label16.Text = "Total received :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(2, 101)
        Me.Label15.Margin = New System.Windows.Forms.Padding(0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 244
        Me.Label15.Text = "Total ordered :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(479, 80)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 243
        Me.Label14.Text = "Total addtl cost :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(503, 60)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 242
        Me.Label13.Text = "Order cost :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(242, 81)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 241
        Me.Label8.Text = "Handling charges :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 81)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 240
        Me.Label4.Text = "Order tax :"
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(11, 61)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(67, 13)
        Me.lblVendorNo.TabIndex = 238
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No : "
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.Location = New System.Drawing.Point(262, 61)
        Me.lblVendorName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Size = New System.Drawing.Size(76, 13)
        Me.lblVendorName.TabIndex = 239
        Me.lblVendorName.Tag = "Vendor name : "
        Me.lblVendorName.Text = "Vendor name :"
        '
        'lblPONo
        '
        Me.lblPONo.AutoSize = True
        Me.lblPONo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONo.Location = New System.Drawing.Point(585, 21)
        Me.lblPONo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPONo.Name = "lblPONo"
        Me.lblPONo.Size = New System.Drawing.Size(45, 13)
        Me.lblPONo.TabIndex = 237
        Me.lblPONo.Tag = "PO No : "
        Me.lblPONo.Text = "PO No :"
        '
        'lblOrderDescription
        '
        Me.lblOrderDescription.AutoSize = True
        Me.lblOrderDescription.Location = New System.Drawing.Point(11, 41)
        Me.lblOrderDescription.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDescription.Name = "lblOrderDescription"
        Me.lblOrderDescription.Size = New System.Drawing.Size(67, 13)
        Me.lblOrderDescription.TabIndex = 233
        Me.lblOrderDescription.Tag = "Order Desc : "
        Me.lblOrderDescription.Text = "Order Desc :"
        '
        'lblOrderNo
        '
        Me.lblOrderNo.AutoSize = True
        Me.lblOrderNo.Location = New System.Drawing.Point(282, 21)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(56, 13)
        Me.lblOrderNo.TabIndex = 235
        Me.lblOrderNo.Tag = "Order No : "
        Me.lblOrderNo.Text = "Order No :"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.Location = New System.Drawing.Point(52, 21)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(26, 13)
        Me.lblFY.TabIndex = 232
        Me.lblFY.Tag = "FY : "
        Me.lblFY.Text = "FY :"
        '
        'lblWH
        '
        Me.lblWH.AutoSize = True
        Me.lblWH.Location = New System.Drawing.Point(99, 21)
        Me.lblWH.Name = "lblWH"
        Me.lblWH.Size = New System.Drawing.Size(32, 13)
        Me.lblWH.TabIndex = 234
        Me.lblWH.Tag = "WH : "
        Me.lblWH.Text = "WH :"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.AutoSize = True
        Me.lblOrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDate.Location = New System.Drawing.Point(458, 21)
        Me.lblOrderDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.Size = New System.Drawing.Size(53, 13)
        Me.lblOrderDate.TabIndex = 236
        Me.lblOrderDate.Tag = "Order Dt :  "
        Me.lblOrderDate.Text = "Order Dt :"
        '
        'grdOrderItems
        '
        Me.grdOrderItems.AllowAddNew = False
        Me.grdOrderItems.AllowUserToAddRows = False
        Me.grdOrderItems.AllowUserToDeleteRows = False
        Me.grdOrderItems.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdOrderItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdOrderItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdOrderItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdOrderItems.AutoTabInReadOnlyCell = True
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
        Me.grdOrderItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17})
        Me.grdOrderItems.ColumnType = QSSSystem.GUI.Controls.QSSGridNET.GridColumnType.DataGridText
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderItems.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdOrderItems.Editable = False
        Me.grdOrderItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdOrderItems.FileSaveLocation = ""
        Me.grdOrderItems.GlobalGLDSYSDistrict = Nothing
        Me.grdOrderItems.GridBold = False
        Me.grdOrderItems.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrderItems.GrowingCombo = False
        Me.grdOrderItems.HeaderBold = False
        Me.grdOrderItems.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrderItems.ImportAllowFixedLengthFile = False
        Me.grdOrderItems.ImportAppendData = True
        Me.grdOrderItems.ImportBypassRowsWithDuplicateData = False
        Me.grdOrderItems.ImportColumns = 0
        Me.grdOrderItems.ImportFileLocation = Nothing
        Me.grdOrderItems.ImportFixedLengthFileFilter = ""
        Me.grdOrderItems.ImportFixedLengthFileFilterCol = -1
        Me.grdOrderItems.ImportMaximumRows = 10000
        Me.grdOrderItems.ImportProcessEveryAcctLine = False
        Me.grdOrderItems.ImportRemoveHeader = True
        Me.grdOrderItems.ImportReturnFixedLengthFileRow = False
        Me.grdOrderItems.InterceptTabs = True
        Me.grdOrderItems.JustCalculateNoOfPages = False
        Me.grdOrderItems.Location = New System.Drawing.Point(13, 175)
        Me.grdOrderItems.MultiSelect = False
        Me.grdOrderItems.Name = "grdOrderItems"
        Me.grdOrderItems.Persistence = False
        Me.grdOrderItems.PresetNewAccountClassColumnWithWildCards = False
        Me.grdOrderItems.ProcessBackTabKeyPressed = False
        Me.grdOrderItems.RowHeadersVisible = False
        Me.grdOrderItems.RowHeadersWidth = 20
        Me.grdOrderItems.RowHeight = 22
        Me.grdOrderItems.Size = New System.Drawing.Size(1119, 368)
        Me.grdOrderItems.SmartCombo = False
        Me.grdOrderItems.TabIndex = 0
        Me.grdOrderItems.TabStop = False
        Me.grdOrderItems.WordWrap = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column3.Frozen = True
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 300
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column4.Frozen = True
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 35
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column5.Frozen = True
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 35
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column6.Frozen = True
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 35
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column9.HeaderText = ""
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column10.HeaderText = ""
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column11.HeaderText = ""
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column12.HeaderText = ""
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column13.HeaderText = ""
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column14.HeaderText = ""
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Width = 19
        '
        'Column15
        '
        Me.Column15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column15.HeaderText = ""
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column16.HeaderText = ""
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'Column17
        '
        Me.Column17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column17.HeaderText = ""
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(22, 587)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(432, 40)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Verification form. No changes permitted on this form." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Make any changes on the Add" & _
            " Receipts Batch form."
        '
        'lblSorting
        '
        Me.lblSorting.Location = New System.Drawing.Point(77, 136)
        Me.lblSorting.Name = "lblSorting"
        Me.lblSorting.Size = New System.Drawing.Size(245, 21)
        Me.lblSorting.TabIndex = 279
        Me.lblSorting.Tag = ""
        Me.lblSorting.Text = "No skipped lines. Sorted by Line No."
        Me.lblSorting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dlgBatchReceiptsVerification
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1163, 642)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.QssPanel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimizeBox = False
        Me.Name = "dlgBatchReceiptsVerification"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Receipts Verification"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.QssPanel1.ResumeLayout(False)
        Me.QssPanel1.PerformLayout()
        CType(Me.grdOrderItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents QssPanel1 As QSSSystem.GUI.Controls.QSSPanel
    Friend WithEvents grdOrderItems As QSSSystem.GUI.Controls.QSSGridNET
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblOtherChanges As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblUnitPrice As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblQtyToRcv As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblUseCUP As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblAffectGL As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSkipLines As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblUnmodifiedLines As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblModifiedLines As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotalLines As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCounters As System.Windows.Forms.Label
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
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents lblVendorName As System.Windows.Forms.Label
    Friend WithEvents lblPONo As System.Windows.Forms.Label
    Friend WithEvents lblOrderDescription As System.Windows.Forms.Label
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSorting As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents lblSorting As System.Windows.Forms.Label
End Class
