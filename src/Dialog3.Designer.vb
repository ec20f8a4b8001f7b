<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog3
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.grdSearchResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtQtyOrdered = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtUnitPrice = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.colOrderNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLine = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSkNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSkDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colItemCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colQtyOrd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOrderCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCancelled = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colQtyRcvd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBalOnOrder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOnBackOrder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBackOrdersRcvd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.62416!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.37584!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(696, 164)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(298, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(132, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(163, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Quit without cancelling items"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(122, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Cancel items"
        '
        'grdSearchResults
        '
        Me.grdSearchResults.AllowAddNew = False
        Me.grdSearchResults.AllowUserToAddRows = False
        Me.grdSearchResults.AllowUserToDeleteRows = False
        Me.grdSearchResults.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSearchResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSearchResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdSearchResults.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdSearchResults.AutoTabInReadOnlyCell = False
        Me.grdSearchResults.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdSearchResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdSearchResults.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOrderNo, Me.colLine, Me.colSkNo, Me.colSkDescription, Me.colItemCost, Me.colQtyOrd, Me.colOrderCost, Me.colCancelled, Me.colQtyRcvd, Me.colBalOnOrder, Me.colOnBackOrder, Me.colBackOrdersRcvd, Me.Column1})
        Me.grdSearchResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Pick
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdSearchResults.Editable = False
        Me.grdSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSearchResults.FileSaveLocation = Nothing
        Me.grdSearchResults.GlobalGLDSYSDistrict = Nothing
        Me.grdSearchResults.GridBold = False
        Me.grdSearchResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.GrowingCombo = False
        Me.grdSearchResults.HeaderBold = False
        Me.grdSearchResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.ImportBypassRowsWithDuplicateData = False
        Me.grdSearchResults.ImportColumns = 0
        Me.grdSearchResults.ImportMaximumRows = 10000
        Me.grdSearchResults.ImportProcessEveryAcctLine = False
        Me.grdSearchResults.InterceptTabs = True
        Me.grdSearchResults.JustCalculateNoOfPages = False
        Me.grdSearchResults.Location = New System.Drawing.Point(8, 8)
        Me.grdSearchResults.MultiSelect = False
        Me.grdSearchResults.Name = "grdSearchResults"
        Me.grdSearchResults.Persistence = False
        Me.grdSearchResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSearchResults.ProcessBackTabKeyPressed = False
        Me.grdSearchResults.ReadOnly = True
        Me.grdSearchResults.RowHeadersVisible = False
        Me.grdSearchResults.RowHeight = 22
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LemonChiffon
        Me.grdSearchResults.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.grdSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchResults.Size = New System.Drawing.Size(983, 79)
        Me.grdSearchResults.SmartCombo = False
        Me.grdSearchResults.TabIndex = 8
        Me.grdSearchResults.TabStop = False
        Me.grdSearchResults.WordWrap = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(5, 112)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 13)
        Me.Label32.TabIndex = 273
        Me.Label32.Text = "Qty ordered :"
        '
        'txtQtyOrdered
        '
        Me.txtQtyOrdered.AllowNegativeNumbers = False
        Me.txtQtyOrdered.AssociateLabel = Nothing
        Me.txtQtyOrdered.AssociateLabelAutoSize = False
        Me.txtQtyOrdered.AssociateLabelHighlightOnFocus = False
        Me.txtQtyOrdered.AssociateLabelPadding = 0
        Me.txtQtyOrdered.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.[TopLeft]
        Me.txtQtyOrdered.AssociateLabelText = Nothing
        Me.txtQtyOrdered.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyOrdered.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQtyOrdered.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQtyOrdered.ChangeBackColorOnFocus = True
        Me.txtQtyOrdered.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtQtyOrdered.Editable = True
        Me.txtQtyOrdered.EnforceLowerCase = False
        Me.txtQtyOrdered.EnforceNormalCase = False
        Me.txtQtyOrdered.EnforceUpperCase = False
        Me.txtQtyOrdered.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyOrdered.HasAssociateLabel = False
        Me.txtQtyOrdered.Location = New System.Drawing.Point(87, 108)
        Me.txtQtyOrdered.MaxLength = 10
        Me.txtQtyOrdered.MoneyPrecision = 2
        Me.txtQtyOrdered.Name = "txtQtyOrdered"
        Me.txtQtyOrdered.Size = New System.Drawing.Size(85, 21)
        Me.txtQtyOrdered.TabIndex = 0
        Me.txtQtyOrdered.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(210, 112)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 13)
        Me.Label33.TabIndex = 274
        Me.Label33.Text = "Unit price :"
        '
        'txtUnitPrice
        '
        Me.txtUnitPrice.AllowNegativeNumbers = False
        Me.txtUnitPrice.AssociateLabel = Nothing
        Me.txtUnitPrice.AssociateLabelAutoSize = False
        Me.txtUnitPrice.AssociateLabelHighlightOnFocus = False
        Me.txtUnitPrice.AssociateLabelPadding = 0
        Me.txtUnitPrice.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.[TopLeft]
        Me.txtUnitPrice.AssociateLabelText = Nothing
        Me.txtUnitPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitPrice.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitPrice.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitPrice.ChangeBackColorOnFocus = True
        Me.txtUnitPrice.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.txtUnitPrice.Editable = True
        Me.txtUnitPrice.EnforceLowerCase = False
        Me.txtUnitPrice.EnforceNormalCase = False
        Me.txtUnitPrice.EnforceUpperCase = False
        Me.txtUnitPrice.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitPrice.HasAssociateLabel = False
        Me.txtUnitPrice.Location = New System.Drawing.Point(281, 108)
        Me.txtUnitPrice.MaxLength = 10
        Me.txtUnitPrice.MoneyPrecision = 4
        Me.txtUnitPrice.Name = "txtUnitPrice"
        Me.txtUnitPrice.Size = New System.Drawing.Size(85, 21)
        Me.txtUnitPrice.TabIndex = 1
        Me.txtUnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colOrderNo
        '
        Me.colOrderNo.HeaderText = "Order No"
        Me.colOrderNo.Name = "colOrderNo"
        Me.colOrderNo.ReadOnly = True
        Me.colOrderNo.Width = 75
        '
        'colLine
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colLine.DefaultCellStyle = DataGridViewCellStyle4
        Me.colLine.HeaderText = "Line"
        Me.colLine.Name = "colLine"
        Me.colLine.ReadOnly = True
        Me.colLine.Width = 52
        '
        'colSkNo
        '
        Me.colSkNo.HeaderText = "Sk No"
        Me.colSkNo.Name = "colSkNo"
        Me.colSkNo.ReadOnly = True
        Me.colSkNo.Width = 62
        '
        'colSkDescription
        '
        Me.colSkDescription.HeaderText = "Sk description"
        Me.colSkDescription.Name = "colSkDescription"
        Me.colSkDescription.ReadOnly = True
        Me.colSkDescription.Width = 99
        '
        'colItemCost
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCost.DefaultCellStyle = DataGridViewCellStyle5
        Me.colItemCost.HeaderText = "Order Unit price"
        Me.colItemCost.Name = "colItemCost"
        Me.colItemCost.ReadOnly = True
        Me.colItemCost.Width = 77
        '
        'colQtyOrd
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyOrd.DefaultCellStyle = DataGridViewCellStyle6
        Me.colQtyOrd.HeaderText = "Original order Qty"
        Me.colQtyOrd.Name = "colQtyOrd"
        Me.colQtyOrd.ReadOnly = True
        Me.colQtyOrd.Width = 89
        '
        'colOrderCost
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOrderCost.DefaultCellStyle = DataGridViewCellStyle7
        Me.colOrderCost.HeaderText = "Net order cost"
        Me.colOrderCost.Name = "colOrderCost"
        Me.colOrderCost.ReadOnly = True
        Me.colOrderCost.Width = 91
        '
        'colCancelled
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCancelled.DefaultCellStyle = DataGridViewCellStyle8
        Me.colCancelled.HeaderText = "Cancelled Qty"
        Me.colCancelled.Name = "colCancelled"
        Me.colCancelled.ReadOnly = True
        Me.colCancelled.Width = 90
        '
        'colQtyRcvd
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQtyRcvd.DefaultCellStyle = DataGridViewCellStyle9
        Me.colQtyRcvd.HeaderText = "Received Qty"
        Me.colQtyRcvd.Name = "colQtyRcvd"
        Me.colQtyRcvd.ReadOnly = True
        Me.colQtyRcvd.Width = 89
        '
        'colBalOnOrder
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBalOnOrder.DefaultCellStyle = DataGridViewCellStyle10
        Me.colBalOnOrder.HeaderText = "Balance on order"
        Me.colBalOnOrder.Name = "colBalOnOrder"
        Me.colBalOnOrder.ReadOnly = True
        Me.colBalOnOrder.Width = 82
        '
        'colOnBackOrder
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOnBackOrder.DefaultCellStyle = DataGridViewCellStyle11
        Me.colOnBackOrder.HeaderText = "Backorders placed"
        Me.colOnBackOrder.Name = "colOnBackOrder"
        Me.colOnBackOrder.ReadOnly = True
        Me.colOnBackOrder.Width = 111
        '
        'colBackOrdersRcvd
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBackOrdersRcvd.DefaultCellStyle = DataGridViewCellStyle12
        Me.colBackOrdersRcvd.HeaderText = "Backorders received"
        Me.colBackOrdersRcvd.Name = "colBackOrdersRcvd"
        Me.colBackOrdersRcvd.ReadOnly = True
        Me.colBackOrdersRcvd.Width = 119
        '
        'Column1
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column1.HeaderText = "Backorders remaining"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 123
        '
        'Dialog2
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1006, 205)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtQtyOrdered)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtUnitPrice)
        Me.Controls.Add(Me.grdSearchResults)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog3"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change order item"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grdSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents grdSearchResults As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtQtyOrdered As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtUnitPrice As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents colOrderNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyOrd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrderCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCancelled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQtyRcvd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBalOnOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOnBackOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBackOrdersRcvd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
