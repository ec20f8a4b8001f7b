<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteReceiptsConfirmation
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
        Me.TeltanorPanel2 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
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
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblTotalBOQtyToDelete = New System.Windows.Forms.Label()
        Me.lblTotalDmgQtyToDelete = New System.Windows.Forms.Label()
        Me.lblTotalRecdQtyToDelete = New System.Windows.Forms.Label()
        Me.chkAffectGL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.lblSkDesc = New System.Windows.Forms.Label()
        Me.lblSkNo = New System.Windows.Forms.Label()
        Me.lblVendorNo = New System.Windows.Forms.Label()
        Me.lblVendorName = New System.Windows.Forms.Label()
        Me.lblPONo = New System.Windows.Forms.Label()
        Me.lblOrderDescription = New System.Windows.Forms.Label()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.lblWH = New System.Windows.Forms.Label()
        Me.lblOrderDate = New System.Windows.Forms.Label()
        Me.TeltanorPanel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel2
        '
        Me.TeltanorPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel2.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel2.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel2.Controls.Add(Me.TableLayoutPanel2)
        Me.TeltanorPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.TeltanorPanel2.Curvature = 10
        Me.TeltanorPanel2.Location = New System.Drawing.Point(2, 137)
        Me.TeltanorPanel2.Name = "TeltanorPanel2"
        Me.TeltanorPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel2.Size = New System.Drawing.Size(787, 267)
        Me.TeltanorPanel2.TabIndex = 19
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.62416!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.37584!))
        Me.TableLayoutPanel2.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(476, 213)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(298, 29)
        Me.TableLayoutPanel2.TabIndex = 15
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(132, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(163, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Quit without deleting"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(122, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Delete receipts"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 13)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 165)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(5, 130)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(240, 33)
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
        Me.Label33.Size = New System.Drawing.Size(240, 30)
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
        Me.Label35.Size = New System.Drawing.Size(240, 30)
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
        Me.lblSoS.Size = New System.Drawing.Size(240, 30)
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
        Me.Label45.Location = New System.Drawing.Point(380, 2)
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
        Me.Label46.Location = New System.Drawing.Point(579, 2)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(183, 30)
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
        Me.Label44.Location = New System.Drawing.Point(253, 2)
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
        Me.lblSkSoS.Location = New System.Drawing.Point(253, 34)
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
        Me.lblSkValue.Location = New System.Drawing.Point(253, 66)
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
        Me.lblSkAUP.Location = New System.Drawing.Point(253, 98)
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
        Me.lblSkCUP.Location = New System.Drawing.Point(253, 130)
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
        Me.lblAfterSoS.Location = New System.Drawing.Point(579, 34)
        Me.lblAfterSoS.Name = "lblAfterSoS"
        Me.lblAfterSoS.Size = New System.Drawing.Size(183, 30)
        Me.lblAfterSoS.TabIndex = 141
        Me.lblAfterSoS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterValue
        '
        Me.lblAfterValue.AutoSize = True
        Me.lblAfterValue.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblAfterValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterValue.Location = New System.Drawing.Point(579, 66)
        Me.lblAfterValue.Name = "lblAfterValue"
        Me.lblAfterValue.Size = New System.Drawing.Size(183, 30)
        Me.lblAfterValue.TabIndex = 142
        Me.lblAfterValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterAUP
        '
        Me.lblAfterAUP.AutoSize = True
        Me.lblAfterAUP.BackColor = System.Drawing.Color.White
        Me.lblAfterAUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterAUP.Location = New System.Drawing.Point(579, 98)
        Me.lblAfterAUP.Name = "lblAfterAUP"
        Me.lblAfterAUP.Size = New System.Drawing.Size(183, 30)
        Me.lblAfterAUP.TabIndex = 143
        Me.lblAfterAUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel3.Controls.Add(Me.cmbCalcCUP)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(380, 133)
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
        Me.cmbCalcCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cmbCalcCUP.AssociateLabelText = Nothing
        Me.cmbCalcCUP.BackColor = System.Drawing.Color.White
        Me.cmbCalcCUP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCalcCUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalcCUP.Editable = True
        Me.cmbCalcCUP.FormattingEnabled = True
        Me.cmbCalcCUP.GrowOnGotFocus = False
        Me.cmbCalcCUP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.none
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
        Me.Panel5.Location = New System.Drawing.Point(579, 133)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(183, 27)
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
        Me.txtAfterCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAfterCUP.AssociateLabelText = Nothing
        Me.txtAfterCUP.BackColor = System.Drawing.Color.White
        Me.txtAfterCUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAfterCUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAfterCUP.ChangeBackColorOnFocus = True
        Me.txtAfterCUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers
        Me.txtAfterCUP.Editable = True
        Me.txtAfterCUP.EnforceLowerCase = False
        Me.txtAfterCUP.EnforceNormalCase = False
        Me.txtAfterCUP.EnforceUpperCase = False
        Me.txtAfterCUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAfterCUP.HasAssociateLabel = False
        Me.txtAfterCUP.Location = New System.Drawing.Point(90, 3)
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
        Me.Label12.Location = New System.Drawing.Point(380, 34)
        Me.Label12.Name = "Label12"
        Me.TableLayoutPanel1.SetRowSpan(Me.Label12, 3)
        Me.Label12.Size = New System.Drawing.Size(191, 94)
        Me.Label12.TabIndex = 144
        Me.Label12.Text = "Please choose the CUP you would like to use:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalBOQtyToDelete)
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalDmgQtyToDelete)
        Me.TeltanorPanel1.Controls.Add(Me.lblTotalRecdQtyToDelete)
        Me.TeltanorPanel1.Controls.Add(Me.chkAffectGL)
        Me.TeltanorPanel1.Controls.Add(Me.lblSkDesc)
        Me.TeltanorPanel1.Controls.Add(Me.lblSkNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblVendorName)
        Me.TeltanorPanel1.Controls.Add(Me.lblPONo)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDescription)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderNo)
        Me.TeltanorPanel1.Controls.Add(Me.lblFY)
        Me.TeltanorPanel1.Controls.Add(Me.lblWH)
        Me.TeltanorPanel1.Controls.Add(Me.lblOrderDate)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(787, 129)
        Me.TeltanorPanel1.TabIndex = 18
        '
        'lblTotalBOQtyToDelete
        '
        Me.lblTotalBOQtyToDelete.AutoSize = True
        Me.lblTotalBOQtyToDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBOQtyToDelete.Location = New System.Drawing.Point(365, 101)
        Me.lblTotalBOQtyToDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalBOQtyToDelete.Name = "lblTotalBOQtyToDelete"
        Me.lblTotalBOQtyToDelete.Size = New System.Drawing.Size(118, 13)
        Me.lblTotalBOQtyToDelete.TabIndex = 209
        Me.lblTotalBOQtyToDelete.Tag = "Total BO Qty to delete : "
        Me.lblTotalBOQtyToDelete.Text = "Total BO Qty to delete :"
        '
        'lblTotalDmgQtyToDelete
        '
        Me.lblTotalDmgQtyToDelete.AutoSize = True
        Me.lblTotalDmgQtyToDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDmgQtyToDelete.Location = New System.Drawing.Point(190, 101)
        Me.lblTotalDmgQtyToDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalDmgQtyToDelete.Name = "lblTotalDmgQtyToDelete"
        Me.lblTotalDmgQtyToDelete.Size = New System.Drawing.Size(125, 13)
        Me.lblTotalDmgQtyToDelete.TabIndex = 208
        Me.lblTotalDmgQtyToDelete.Tag = "Total Dmg Qty to delete : "
        Me.lblTotalDmgQtyToDelete.Text = "Total Dmg Qty to delete :"
        '
        'lblTotalRecdQtyToDelete
        '
        Me.lblTotalRecdQtyToDelete.AutoSize = True
        Me.lblTotalRecdQtyToDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRecdQtyToDelete.Location = New System.Drawing.Point(11, 101)
        Me.lblTotalRecdQtyToDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalRecdQtyToDelete.Name = "lblTotalRecdQtyToDelete"
        Me.lblTotalRecdQtyToDelete.Size = New System.Drawing.Size(129, 13)
        Me.lblTotalRecdQtyToDelete.TabIndex = 206
        Me.lblTotalRecdQtyToDelete.Tag = "Total Recd Qty to delete : "
        Me.lblTotalRecdQtyToDelete.Text = "Total Recd Qty to delete :"
        '
        'chkAffectGL
        '
        Me.chkAffectGL.AutoSize = True
        Me.chkAffectGL.Editable = True
        Me.chkAffectGL.Location = New System.Drawing.Point(608, 50)
        Me.chkAffectGL.Name = "chkAffectGL"
        Me.chkAffectGL.Size = New System.Drawing.Size(167, 17)
        Me.chkAffectGL.TabIndex = 204
        Me.chkAffectGL.Text = "Affect GL with this transaction"
        Me.chkAffectGL.UseVisualStyleBackColor = True
        '
        'lblSkDesc
        '
        Me.lblSkDesc.AutoSize = True
        Me.lblSkDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkDesc.Location = New System.Drawing.Point(235, 74)
        Me.lblSkDesc.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSkDesc.Name = "lblSkDesc"
        Me.lblSkDesc.Size = New System.Drawing.Size(54, 13)
        Me.lblSkDesc.TabIndex = 199
        Me.lblSkDesc.Tag = "Sk Desc :  "
        Me.lblSkDesc.Text = "Sk Desc :"
        '
        'lblSkNo
        '
        Me.lblSkNo.AutoSize = True
        Me.lblSkNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkNo.Location = New System.Drawing.Point(31, 73)
        Me.lblSkNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSkNo.Name = "lblSkNo"
        Me.lblSkNo.Size = New System.Drawing.Size(43, 13)
        Me.lblSkNo.TabIndex = 198
        Me.lblSkNo.Tag = "Sk No :  "
        Me.lblSkNo.Text = "Sk No :"
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorNo.Location = New System.Drawing.Point(10, 52)
        Me.lblVendorNo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(64, 13)
        Me.lblVendorNo.TabIndex = 167
        Me.lblVendorNo.Tag = "Vendor No :  "
        Me.lblVendorNo.Text = "Vendor No :"
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.Location = New System.Drawing.Point(213, 52)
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
        Me.lblPONo.Location = New System.Drawing.Point(573, 10)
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
        Me.lblOrderDescription.Location = New System.Drawing.Point(7, 31)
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
        Me.lblFY.Location = New System.Drawing.Point(48, 10)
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
        'frmDeleteReceiptsConfirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 407)
        Me.Controls.Add(Me.TeltanorPanel2)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(803, 445)
        Me.MinimumSize = New System.Drawing.Size(803, 445)
        Me.Name = "frmDeleteReceiptsConfirmation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confirm delete"
        Me.TeltanorPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TeltanorPanel2 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblSkDesc As System.Windows.Forms.Label
    Friend WithEvents lblSkNo As System.Windows.Forms.Label
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents lblVendorName As System.Windows.Forms.Label
    Friend WithEvents lblPONo As System.Windows.Forms.Label
    Friend WithEvents lblOrderDescription As System.Windows.Forms.Label
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents lblWH As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblSoS As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblSkSoS As System.Windows.Forms.Label
    Friend WithEvents lblSkValue As System.Windows.Forms.Label
    Friend WithEvents lblSkAUP As System.Windows.Forms.Label
    Friend WithEvents lblSkCUP As System.Windows.Forms.Label
    Friend WithEvents lblAfterSoS As System.Windows.Forms.Label
    Friend WithEvents lblAfterValue As System.Windows.Forms.Label
    Friend WithEvents lblAfterAUP As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbCalcCUP As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtAfterCUP As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents chkAffectGL As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents lblTotalRecdQtyToDelete As System.Windows.Forms.Label
    Friend WithEvents lblTotalBOQtyToDelete As System.Windows.Forms.Label
    Friend WithEvents lblTotalDmgQtyToDelete As System.Windows.Forms.Label
End Class
