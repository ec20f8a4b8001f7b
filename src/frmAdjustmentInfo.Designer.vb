<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustmentInfo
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.TeltanorPanel2 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblAdjQty = New System.Windows.Forms.Label()
        Me.lblAdjValue = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtAdjDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbAdjRep = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtAdjSoS = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAdjValue = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtAdjAUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbCalcCUP = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtAfterCUP = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.chkAffectGL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qdtAdjDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtShortDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtStockNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtRatioUOO = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblStockClassName = New System.Windows.Forms.Label()
        Me.txtSCNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtToUOI = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtUnitOrderDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtUnitIssueDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlSearchParms.SuspendLayout()
        Me.TeltanorPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TeltanorPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.TeltanorPanel2)
        Me.pnlSearchParms.Controls.Add(Me.TeltanorPanel1)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(12, 81)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(903, 515)
        Me.pnlSearchParms.TabIndex = 0
        '
        'TeltanorPanel2
        '
        Me.TeltanorPanel2.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel2.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel2.Controls.Add(Me.GroupBox2)
        Me.TeltanorPanel2.Controls.Add(Me.GroupBox1)
        Me.TeltanorPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.TeltanorPanel2.Curvature = 10
        Me.TeltanorPanel2.Location = New System.Drawing.Point(13, 154)
        Me.TeltanorPanel2.Name = "TeltanorPanel2"
        Me.TeltanorPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel2.Size = New System.Drawing.Size(878, 346)
        Me.TeltanorPanel2.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox2.Location = New System.Drawing.Point(603, 204)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(225, 114)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Net Adjustment"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.22613!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.77387!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAdjQty, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAdjValue, 1, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(15, 44)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.84615!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 46.15385!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(202, 55)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 22)
        Me.Label12.TabIndex = 126
        Me.Label12.Tag = "D"
        Me.Label12.Text = "Value"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 24)
        Me.Label10.TabIndex = 125
        Me.Label10.Tag = "D"
        Me.Label10.Text = "Quantity"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAdjQty
        '
        Me.lblAdjQty.AutoSize = True
        Me.lblAdjQty.BackColor = System.Drawing.Color.White
        Me.lblAdjQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdjQty.Location = New System.Drawing.Point(96, 3)
        Me.lblAdjQty.Name = "lblAdjQty"
        Me.lblAdjQty.Size = New System.Drawing.Size(100, 24)
        Me.lblAdjQty.TabIndex = 142
        Me.lblAdjQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdjValue
        '
        Me.lblAdjValue.AutoSize = True
        Me.lblAdjValue.BackColor = System.Drawing.Color.White
        Me.lblAdjValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdjValue.Location = New System.Drawing.Point(96, 30)
        Me.lblAdjValue.Name = "lblAdjValue"
        Me.lblAdjValue.Size = New System.Drawing.Size(100, 22)
        Me.lblAdjValue.TabIndex = 143
        Me.lblAdjValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtAdjDescription)
        Me.GroupBox1.Location = New System.Drawing.Point(61, 204)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(533, 114)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adjustment Description (up to 180 chars)"
        '
        'txtAdjDescription
        '
        Me.txtAdjDescription.AllowNegativeNumbers = False
        Me.txtAdjDescription.AssociateLabel = Nothing
        Me.txtAdjDescription.AssociateLabelAutoSize = False
        Me.txtAdjDescription.AssociateLabelHighlightOnFocus = False
        Me.txtAdjDescription.AssociateLabelPadding = 0
        Me.txtAdjDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtAdjDescription.AssociateLabelText = Nothing
        Me.txtAdjDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjDescription.ChangeBackColorOnFocus = True
        Me.txtAdjDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.txtAdjDescription.Editable = True
        Me.txtAdjDescription.EnforceLowerCase = False
        Me.txtAdjDescription.EnforceNormalCase = False
        Me.txtAdjDescription.EnforceUpperCase = False
        Me.txtAdjDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjDescription.HasAssociateLabel = False
        Me.txtAdjDescription.Location = New System.Drawing.Point(47, 43)
        Me.txtAdjDescription.MaxLength = 180
        Me.txtAdjDescription.MoneyPrecision = 2
        Me.txtAdjDescription.Multiline = True
        Me.txtAdjDescription.Name = "txtAdjDescription"
        Me.txtAdjDescription.Size = New System.Drawing.Size(427, 55)
        Me.txtAdjDescription.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Inset]
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.82822!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.17178!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 225.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 212.0!))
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
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 3, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(61, 13)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.54546!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.45454!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(767, 180)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(5, 146)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(172, 32)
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
        Me.Label33.Location = New System.Drawing.Point(5, 110)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(172, 34)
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
        Me.Label35.Location = New System.Drawing.Point(5, 75)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(172, 33)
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
        Me.lblSoS.Location = New System.Drawing.Point(5, 42)
        Me.lblSoS.Name = "lblSoS"
        Me.lblSoS.Size = New System.Drawing.Size(172, 31)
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
        Me.Label45.Location = New System.Drawing.Point(328, 2)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(219, 38)
        Me.Label45.TabIndex = 135
        Me.Label45.Tag = "D"
        Me.Label45.Text = "Adjustment"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(555, 2)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(207, 38)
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
        Me.Label44.Location = New System.Drawing.Point(185, 2)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(135, 38)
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
        Me.lblSkSoS.Location = New System.Drawing.Point(185, 42)
        Me.lblSkSoS.Name = "lblSkSoS"
        Me.lblSkSoS.Size = New System.Drawing.Size(135, 31)
        Me.lblSkSoS.TabIndex = 137
        Me.lblSkSoS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSkValue
        '
        Me.lblSkValue.AutoSize = True
        Me.lblSkValue.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblSkValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkValue.Location = New System.Drawing.Point(185, 75)
        Me.lblSkValue.Name = "lblSkValue"
        Me.lblSkValue.Size = New System.Drawing.Size(135, 33)
        Me.lblSkValue.TabIndex = 138
        Me.lblSkValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSkAUP
        '
        Me.lblSkAUP.AutoSize = True
        Me.lblSkAUP.BackColor = System.Drawing.Color.White
        Me.lblSkAUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkAUP.Location = New System.Drawing.Point(185, 110)
        Me.lblSkAUP.Name = "lblSkAUP"
        Me.lblSkAUP.Size = New System.Drawing.Size(135, 34)
        Me.lblSkAUP.TabIndex = 139
        Me.lblSkAUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSkCUP
        '
        Me.lblSkCUP.AutoSize = True
        Me.lblSkCUP.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblSkCUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSkCUP.Location = New System.Drawing.Point(185, 146)
        Me.lblSkCUP.Name = "lblSkCUP"
        Me.lblSkCUP.Size = New System.Drawing.Size(135, 32)
        Me.lblSkCUP.TabIndex = 140
        Me.lblSkCUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterSoS
        '
        Me.lblAfterSoS.AutoSize = True
        Me.lblAfterSoS.BackColor = System.Drawing.Color.White
        Me.lblAfterSoS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterSoS.Location = New System.Drawing.Point(555, 42)
        Me.lblAfterSoS.Name = "lblAfterSoS"
        Me.lblAfterSoS.Size = New System.Drawing.Size(207, 31)
        Me.lblAfterSoS.TabIndex = 141
        Me.lblAfterSoS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterValue
        '
        Me.lblAfterValue.AutoSize = True
        Me.lblAfterValue.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblAfterValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterValue.Location = New System.Drawing.Point(555, 75)
        Me.lblAfterValue.Name = "lblAfterValue"
        Me.lblAfterValue.Size = New System.Drawing.Size(207, 33)
        Me.lblAfterValue.TabIndex = 142
        Me.lblAfterValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAfterAUP
        '
        Me.lblAfterAUP.AutoSize = True
        Me.lblAfterAUP.BackColor = System.Drawing.Color.White
        Me.lblAfterAUP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAfterAUP.Location = New System.Drawing.Point(555, 110)
        Me.lblAfterAUP.Name = "lblAfterAUP"
        Me.lblAfterAUP.Size = New System.Drawing.Size(207, 34)
        Me.lblAfterAUP.TabIndex = 143
        Me.lblAfterAUP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmbAdjRep)
        Me.Panel1.Controls.Add(Me.txtAdjSoS)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(328, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(219, 25)
        Me.Panel1.TabIndex = 0
        '
        'cmbAdjRep
        '
        Me.cmbAdjRep.AssociateLabel = Nothing
        Me.cmbAdjRep.AssociateLabelAutoSize = False
        Me.cmbAdjRep.AssociateLabelHighlightOnFocus = False
        Me.cmbAdjRep.AssociateLabelPadding = 0
        Me.cmbAdjRep.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.cmbAdjRep.AssociateLabelText = Nothing
        Me.cmbAdjRep.BackColor = System.Drawing.Color.White
        Me.cmbAdjRep.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbAdjRep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAdjRep.Editable = True
        Me.cmbAdjRep.FormattingEnabled = True
        Me.cmbAdjRep.GrowOnGotFocus = False
        Me.cmbAdjRep.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbAdjRep.HasAssociateLabel = False
        Me.cmbAdjRep.IsMasterFile = False
        Me.cmbAdjRep.Location = New System.Drawing.Point(3, 2)
        Me.cmbAdjRep.Name = "cmbAdjRep"
        Me.cmbAdjRep.Size = New System.Drawing.Size(108, 21)
        Me.cmbAdjRep.TabIndex = 0
        '
        'txtAdjSoS
        '
        Me.txtAdjSoS.AllowNegativeNumbers = True
        Me.txtAdjSoS.AssociateLabel = Nothing
        Me.txtAdjSoS.AssociateLabelAutoSize = False
        Me.txtAdjSoS.AssociateLabelHighlightOnFocus = False
        Me.txtAdjSoS.AssociateLabelPadding = 0
        Me.txtAdjSoS.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtAdjSoS.AssociateLabelText = Nothing
        Me.txtAdjSoS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjSoS.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjSoS.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjSoS.ChangeBackColorOnFocus = True
        Me.txtAdjSoS.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
        Me.txtAdjSoS.Editable = True
        Me.txtAdjSoS.EnforceLowerCase = False
        Me.txtAdjSoS.EnforceNormalCase = False
        Me.txtAdjSoS.EnforceUpperCase = False
        Me.txtAdjSoS.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjSoS.HasAssociateLabel = False
        Me.txtAdjSoS.Location = New System.Drawing.Point(126, 2)
        Me.txtAdjSoS.MaxLength = 12
        Me.txtAdjSoS.MoneyPrecision = 2
        Me.txtAdjSoS.Name = "txtAdjSoS"
        Me.txtAdjSoS.Size = New System.Drawing.Size(90, 21)
        Me.txtAdjSoS.TabIndex = 1
        Me.txtAdjSoS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtAdjValue)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(328, 78)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(219, 27)
        Me.Panel2.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(56, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 13)
        Me.Label13.TabIndex = 61
        Me.Label13.Text = "New value :"
        '
        'txtAdjValue
        '
        Me.txtAdjValue.AllowNegativeNumbers = False
        Me.txtAdjValue.AssociateLabel = Nothing
        Me.txtAdjValue.AssociateLabelAutoSize = False
        Me.txtAdjValue.AssociateLabelHighlightOnFocus = False
        Me.txtAdjValue.AssociateLabelPadding = 0
        Me.txtAdjValue.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtAdjValue.AssociateLabelText = Nothing
        Me.txtAdjValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjValue.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjValue.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjValue.ChangeBackColorOnFocus = True
        Me.txtAdjValue.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Decimal
        Me.txtAdjValue.Editable = True
        Me.txtAdjValue.EnforceLowerCase = False
        Me.txtAdjValue.EnforceNormalCase = False
        Me.txtAdjValue.EnforceUpperCase = False
        Me.txtAdjValue.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjValue.HasAssociateLabel = False
        Me.txtAdjValue.Location = New System.Drawing.Point(126, 3)
        Me.txtAdjValue.MaxLength = 12
        Me.txtAdjValue.MoneyPrecision = 2
        Me.txtAdjValue.Name = "txtAdjValue"
        Me.txtAdjValue.Size = New System.Drawing.Size(90, 21)
        Me.txtAdjValue.TabIndex = 0
        Me.txtAdjValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.txtAdjAUP)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(328, 113)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(219, 28)
        Me.Panel4.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(60, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "New AUP :"
        '
        'txtAdjAUP
        '
        Me.txtAdjAUP.AllowNegativeNumbers = False
        Me.txtAdjAUP.AssociateLabel = Nothing
        Me.txtAdjAUP.AssociateLabelAutoSize = False
        Me.txtAdjAUP.AssociateLabelHighlightOnFocus = False
        Me.txtAdjAUP.AssociateLabelPadding = 0
        Me.txtAdjAUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtAdjAUP.AssociateLabelText = Nothing
        Me.txtAdjAUP.BackColor = System.Drawing.Color.White
        Me.txtAdjAUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjAUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjAUP.ChangeBackColorOnFocus = True
        Me.txtAdjAUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Decimal
        Me.txtAdjAUP.Editable = True
        Me.txtAdjAUP.EnforceLowerCase = False
        Me.txtAdjAUP.EnforceNormalCase = False
        Me.txtAdjAUP.EnforceUpperCase = False
        Me.txtAdjAUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjAUP.HasAssociateLabel = False
        Me.txtAdjAUP.Location = New System.Drawing.Point(126, 3)
        Me.txtAdjAUP.MaxLength = 12
        Me.txtAdjAUP.MoneyPrecision = 4
        Me.txtAdjAUP.Name = "txtAdjAUP"
        Me.txtAdjAUP.Size = New System.Drawing.Size(90, 21)
        Me.txtAdjAUP.TabIndex = 0
        Me.txtAdjAUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LemonChiffon
        Me.Panel3.Controls.Add(Me.cmbCalcCUP)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(328, 149)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(219, 26)
        Me.Panel3.TabIndex = 3
        '
        'cmbCalcCUP
        '
        Me.cmbCalcCUP.AssociateLabel = Nothing
        Me.cmbCalcCUP.AssociateLabelAutoSize = False
        Me.cmbCalcCUP.AssociateLabelHighlightOnFocus = False
        Me.cmbCalcCUP.AssociateLabelPadding = 0
        Me.cmbCalcCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.cmbCalcCUP.AssociateLabelText = Nothing
        Me.cmbCalcCUP.BackColor = System.Drawing.Color.White
        Me.cmbCalcCUP.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbCalcCUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalcCUP.Editable = True
        Me.cmbCalcCUP.FormattingEnabled = True
        Me.cmbCalcCUP.GrowOnGotFocus = False
        Me.cmbCalcCUP.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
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
        Me.Panel5.Location = New System.Drawing.Point(555, 149)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(207, 26)
        Me.Panel5.TabIndex = 4
        '
        'txtAfterCUP
        '
        Me.txtAfterCUP.AllowNegativeNumbers = False
        Me.txtAfterCUP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAfterCUP.AssociateLabel = Nothing
        Me.txtAfterCUP.AssociateLabelAutoSize = False
        Me.txtAfterCUP.AssociateLabelHighlightOnFocus = False
        Me.txtAfterCUP.AssociateLabelPadding = 0
        Me.txtAfterCUP.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtAfterCUP.AssociateLabelText = Nothing
        Me.txtAfterCUP.BackColor = System.Drawing.Color.White
        Me.txtAfterCUP.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAfterCUP.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAfterCUP.ChangeBackColorOnFocus = True
        Me.txtAfterCUP.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Decimal
        Me.txtAfterCUP.Editable = True
        Me.txtAfterCUP.EnforceLowerCase = False
        Me.txtAfterCUP.EnforceNormalCase = False
        Me.txtAfterCUP.EnforceUpperCase = False
        Me.txtAfterCUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAfterCUP.HasAssociateLabel = False
        Me.txtAfterCUP.Location = New System.Drawing.Point(114, 3)
        Me.txtAfterCUP.MaxLength = 12
        Me.txtAfterCUP.MoneyPrecision = 4
        Me.txtAfterCUP.Name = "txtAfterCUP"
        Me.txtAfterCUP.Size = New System.Drawing.Size(90, 21)
        Me.txtAfterCUP.TabIndex = 0
        Me.txtAfterCUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.chkAffectGL)
        Me.TeltanorPanel1.Controls.Add(Me.qdtAdjDate)
        Me.TeltanorPanel1.Controls.Add(Me.Label36)
        Me.TeltanorPanel1.Controls.Add(Me.txtFY)
        Me.TeltanorPanel1.Controls.Add(Me.lblWHName)
        Me.TeltanorPanel1.Controls.Add(Me.Label8)
        Me.TeltanorPanel1.Controls.Add(Me.Label7)
        Me.TeltanorPanel1.Controls.Add(Me.Label6)
        Me.TeltanorPanel1.Controls.Add(Me.txtShortDesc)
        Me.TeltanorPanel1.Controls.Add(Me.txtDescription)
        Me.TeltanorPanel1.Controls.Add(Me.txtStockNo)
        Me.TeltanorPanel1.Controls.Add(Me.Label2)
        Me.TeltanorPanel1.Controls.Add(Me.Label1)
        Me.TeltanorPanel1.Controls.Add(Me.txtWH)
        Me.TeltanorPanel1.Controls.Add(Me.txtRatioUOO)
        Me.TeltanorPanel1.Controls.Add(Me.lblStockClassName)
        Me.TeltanorPanel1.Controls.Add(Me.txtSCNo)
        Me.TeltanorPanel1.Controls.Add(Me.Label9)
        Me.TeltanorPanel1.Controls.Add(Me.Label3)
        Me.TeltanorPanel1.Controls.Add(Me.txtToUOI)
        Me.TeltanorPanel1.Controls.Add(Me.txtUnitOrderDesc)
        Me.TeltanorPanel1.Controls.Add(Me.Label11)
        Me.TeltanorPanel1.Controls.Add(Me.txtUnitIssueDesc)
        Me.TeltanorPanel1.Controls.Add(Me.Label5)
        Me.TeltanorPanel1.Controls.Add(Me.Label4)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(13, 13)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(880, 135)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'chkAffectGL
        '
        Me.chkAffectGL.AutoSize = True
        Me.chkAffectGL.Editable = True
        Me.chkAffectGL.Location = New System.Drawing.Point(235, 112)
        Me.chkAffectGL.Name = "chkAffectGL"
        Me.chkAffectGL.Size = New System.Drawing.Size(71, 17)
        Me.chkAffectGL.TabIndex = 10
        Me.chkAffectGL.Text = "Affect GL"
        Me.chkAffectGL.UseVisualStyleBackColor = True
        '
        'qdtAdjDate
        '
        Me.qdtAdjDate.AssociateLabel = Nothing
        Me.qdtAdjDate.AssociateLabelAutoSize = False
        Me.qdtAdjDate.AssociateLabelHighlightOnFocus = False
        Me.qdtAdjDate.AssociateLabelPadding = 0
        Me.qdtAdjDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtAdjDate.AssociateLabelText = Nothing
        Me.qdtAdjDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtAdjDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtAdjDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtAdjDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtAdjDate.Editable = True
        Me.qdtAdjDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtAdjDate.HasAssociateLabel = False
        Me.qdtAdjDate.Location = New System.Drawing.Point(92, 109)
        Me.qdtAdjDate.Name = "qdtAdjDate"
        Me.qdtAdjDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtAdjDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdtAdjDate.TabIndex = 9
        Me.qdtAdjDate.TabStop = False
        Me.qdtAdjDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(34, 113)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 13)
        Me.Label36.TabIndex = 132
        Me.Label36.Text = "Adj date :"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(92, 24)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(21, 21)
        Me.txtFY.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(262, 28)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(218, 16)
        Me.lblWHName.TabIndex = 50
        Me.lblWHName.Text = ".............................."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(555, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "Short Desc :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(165, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Long Desc :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "Stock No :"
        '
        'txtShortDesc
        '
        Me.txtShortDesc.AllowNegativeNumbers = False
        Me.txtShortDesc.AssociateLabel = Nothing
        Me.txtShortDesc.AssociateLabelAutoSize = False
        Me.txtShortDesc.AssociateLabelHighlightOnFocus = False
        Me.txtShortDesc.AssociateLabelPadding = 0
        Me.txtShortDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtShortDesc.AssociateLabelText = Nothing
        Me.txtShortDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtShortDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtShortDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtShortDesc.ChangeBackColorOnFocus = True
        Me.txtShortDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.txtShortDesc.Editable = False
        Me.txtShortDesc.EnforceLowerCase = False
        Me.txtShortDesc.EnforceNormalCase = False
        Me.txtShortDesc.EnforceUpperCase = False
        Me.txtShortDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortDesc.HasAssociateLabel = False
        Me.txtShortDesc.Location = New System.Drawing.Point(626, 56)
        Me.txtShortDesc.MaxLength = 24
        Me.txtShortDesc.MoneyPrecision = 2
        Me.txtShortDesc.Name = "txtShortDesc"
        Me.txtShortDesc.ReadOnly = True
        Me.txtShortDesc.Size = New System.Drawing.Size(175, 21)
        Me.txtShortDesc.TabIndex = 5
        Me.txtShortDesc.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.AllowNegativeNumbers = False
        Me.txtDescription.AssociateLabel = Nothing
        Me.txtDescription.AssociateLabelAutoSize = False
        Me.txtDescription.AssociateLabelHighlightOnFocus = False
        Me.txtDescription.AssociateLabelPadding = 0
        Me.txtDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtDescription.AssociateLabelText = Nothing
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDescription.ChangeBackColorOnFocus = True
        Me.txtDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.txtDescription.Editable = False
        Me.txtDescription.EnforceLowerCase = False
        Me.txtDescription.EnforceNormalCase = False
        Me.txtDescription.EnforceUpperCase = False
        Me.txtDescription.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.HasAssociateLabel = False
        Me.txtDescription.Location = New System.Drawing.Point(235, 55)
        Me.txtDescription.MaxLength = 40
        Me.txtDescription.MoneyPrecision = 2
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.Size = New System.Drawing.Size(286, 21)
        Me.txtDescription.TabIndex = 4
        Me.txtDescription.TabStop = False
        '
        'txtStockNo
        '
        Me.txtStockNo.AllowNegativeNumbers = False
        Me.txtStockNo.AssociateLabel = Nothing
        Me.txtStockNo.AssociateLabelAutoSize = False
        Me.txtStockNo.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo.AssociateLabelPadding = 0
        Me.txtStockNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtStockNo.AssociateLabelText = Nothing
        Me.txtStockNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo.ChangeBackColorOnFocus = True
        Me.txtStockNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
        Me.txtStockNo.Editable = True
        Me.txtStockNo.EnforceLowerCase = False
        Me.txtStockNo.EnforceNormalCase = False
        Me.txtStockNo.EnforceUpperCase = False
        Me.txtStockNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo.HasAssociateLabel = False
        Me.txtStockNo.Location = New System.Drawing.Point(92, 55)
        Me.txtStockNo.MaxLength = 6
        Me.txtStockNo.MoneyPrecision = 2
        Me.txtStockNo.Name = "txtStockNo"
        Me.txtStockNo.Size = New System.Drawing.Size(51, 21)
        Me.txtStockNo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "FY :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(145, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Warehouse No :"
        '
        'txtWH
        '
        Me.txtWH.AllowNegativeNumbers = False
        Me.txtWH.AssociateLabel = Nothing
        Me.txtWH.AssociateLabelAutoSize = False
        Me.txtWH.AssociateLabelHighlightOnFocus = False
        Me.txtWH.AssociateLabelPadding = 0
        Me.txtWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(235, 24)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(21, 21)
        Me.txtWH.TabIndex = 1
        '
        'txtRatioUOO
        '
        Me.txtRatioUOO.AllowNegativeNumbers = False
        Me.txtRatioUOO.AssociateLabel = Nothing
        Me.txtRatioUOO.AssociateLabelAutoSize = False
        Me.txtRatioUOO.AssociateLabelHighlightOnFocus = False
        Me.txtRatioUOO.AssociateLabelPadding = 0
        Me.txtRatioUOO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtRatioUOO.AssociateLabelText = Nothing
        Me.txtRatioUOO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRatioUOO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRatioUOO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRatioUOO.ChangeBackColorOnFocus = True
        Me.txtRatioUOO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
        Me.txtRatioUOO.Editable = False
        Me.txtRatioUOO.EnforceLowerCase = False
        Me.txtRatioUOO.EnforceNormalCase = False
        Me.txtRatioUOO.EnforceUpperCase = False
        Me.txtRatioUOO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatioUOO.HasAssociateLabel = False
        Me.txtRatioUOO.Location = New System.Drawing.Point(92, 82)
        Me.txtRatioUOO.MaxLength = 6
        Me.txtRatioUOO.MoneyPrecision = 2
        Me.txtRatioUOO.Name = "txtRatioUOO"
        Me.txtRatioUOO.ReadOnly = True
        Me.txtRatioUOO.Size = New System.Drawing.Size(51, 21)
        Me.txtRatioUOO.TabIndex = 6
        Me.txtRatioUOO.TabStop = False
        Me.txtRatioUOO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStockClassName
        '
        Me.lblStockClassName.AutoSize = True
        Me.lblStockClassName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStockClassName.Location = New System.Drawing.Point(653, 29)
        Me.lblStockClassName.Name = "lblStockClassName"
        Me.lblStockClassName.Size = New System.Drawing.Size(218, 16)
        Me.lblStockClassName.TabIndex = 54
        Me.lblStockClassName.Text = ".............................."
        '
        'txtSCNo
        '
        Me.txtSCNo.AllowNegativeNumbers = False
        Me.txtSCNo.AssociateLabel = Nothing
        Me.txtSCNo.AssociateLabelAutoSize = False
        Me.txtSCNo.AssociateLabelHighlightOnFocus = False
        Me.txtSCNo.AssociateLabelPadding = 0
        Me.txtSCNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtSCNo.AssociateLabelText = Nothing
        Me.txtSCNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSCNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSCNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSCNo.ChangeBackColorOnFocus = True
        Me.txtSCNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
        Me.txtSCNo.Editable = False
        Me.txtSCNo.EnforceLowerCase = False
        Me.txtSCNo.EnforceNormalCase = False
        Me.txtSCNo.EnforceUpperCase = False
        Me.txtSCNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCNo.HasAssociateLabel = False
        Me.txtSCNo.Location = New System.Drawing.Point(626, 25)
        Me.txtSCNo.MaxLength = 2
        Me.txtSCNo.MoneyPrecision = 2
        Me.txtSCNo.Name = "txtSCNo"
        Me.txtSCNo.ReadOnly = True
        Me.txtSCNo.Size = New System.Drawing.Size(21, 21)
        Me.txtSCNo.TabIndex = 2
        Me.txtSCNo.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Ratio UOO :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(535, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Stock Class No :"
        '
        'txtToUOI
        '
        Me.txtToUOI.AllowNegativeNumbers = False
        Me.txtToUOI.AssociateLabel = Nothing
        Me.txtToUOI.AssociateLabelAutoSize = False
        Me.txtToUOI.AssociateLabelHighlightOnFocus = False
        Me.txtToUOI.AssociateLabelPadding = 0
        Me.txtToUOI.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtToUOI.AssociateLabelText = Nothing
        Me.txtToUOI.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToUOI.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToUOI.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToUOI.ChangeBackColorOnFocus = True
        Me.txtToUOI.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Integer
        Me.txtToUOI.Editable = False
        Me.txtToUOI.EnforceLowerCase = False
        Me.txtToUOI.EnforceNormalCase = False
        Me.txtToUOI.EnforceUpperCase = False
        Me.txtToUOI.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToUOI.HasAssociateLabel = False
        Me.txtToUOI.Location = New System.Drawing.Point(235, 82)
        Me.txtToUOI.MaxLength = 6
        Me.txtToUOI.MoneyPrecision = 2
        Me.txtToUOI.Name = "txtToUOI"
        Me.txtToUOI.ReadOnly = True
        Me.txtToUOI.Size = New System.Drawing.Size(51, 21)
        Me.txtToUOI.TabIndex = 7
        Me.txtToUOI.TabStop = False
        Me.txtToUOI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUnitOrderDesc
        '
        Me.txtUnitOrderDesc.AllowNegativeNumbers = False
        Me.txtUnitOrderDesc.AssociateLabel = Nothing
        Me.txtUnitOrderDesc.AssociateLabelAutoSize = False
        Me.txtUnitOrderDesc.AssociateLabelHighlightOnFocus = False
        Me.txtUnitOrderDesc.AssociateLabelPadding = 0
        Me.txtUnitOrderDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtUnitOrderDesc.AssociateLabelText = Nothing
        Me.txtUnitOrderDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitOrderDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitOrderDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitOrderDesc.ChangeBackColorOnFocus = True
        Me.txtUnitOrderDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.txtUnitOrderDesc.Editable = False
        Me.txtUnitOrderDesc.EnforceLowerCase = False
        Me.txtUnitOrderDesc.EnforceNormalCase = False
        Me.txtUnitOrderDesc.EnforceUpperCase = False
        Me.txtUnitOrderDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitOrderDesc.HasAssociateLabel = False
        Me.txtUnitOrderDesc.Location = New System.Drawing.Point(422, 82)
        Me.txtUnitOrderDesc.MaxLength = 8
        Me.txtUnitOrderDesc.MoneyPrecision = 2
        Me.txtUnitOrderDesc.Name = "txtUnitOrderDesc"
        Me.txtUnitOrderDesc.ReadOnly = True
        Me.txtUnitOrderDesc.Size = New System.Drawing.Size(62, 21)
        Me.txtUnitOrderDesc.TabIndex = 8
        Me.txtUnitOrderDesc.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(168, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 107
        Me.Label11.Text = "to       UOI :"
        '
        'txtUnitIssueDesc
        '
        Me.txtUnitIssueDesc.AllowNegativeNumbers = False
        Me.txtUnitIssueDesc.AssociateLabel = Nothing
        Me.txtUnitIssueDesc.AssociateLabelAutoSize = False
        Me.txtUnitIssueDesc.AssociateLabelHighlightOnFocus = False
        Me.txtUnitIssueDesc.AssociateLabelPadding = 0
        Me.txtUnitIssueDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.txtUnitIssueDesc.AssociateLabelText = Nothing
        Me.txtUnitIssueDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitIssueDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUnitIssueDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtUnitIssueDesc.ChangeBackColorOnFocus = True
        Me.txtUnitIssueDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.txtUnitIssueDesc.Editable = False
        Me.txtUnitIssueDesc.EnforceLowerCase = False
        Me.txtUnitIssueDesc.EnforceNormalCase = False
        Me.txtUnitIssueDesc.EnforceUpperCase = False
        Me.txtUnitIssueDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitIssueDesc.HasAssociateLabel = False
        Me.txtUnitIssueDesc.Location = New System.Drawing.Point(626, 83)
        Me.txtUnitIssueDesc.MaxLength = 8
        Me.txtUnitIssueDesc.MoneyPrecision = 2
        Me.txtUnitIssueDesc.Name = "txtUnitIssueDesc"
        Me.txtUnitIssueDesc.ReadOnly = True
        Me.txtUnitIssueDesc.Size = New System.Drawing.Size(62, 21)
        Me.txtUnitIssueDesc.TabIndex = 9
        Me.txtUnitIssueDesc.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(533, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Unit/Issue desc :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(327, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Unit/Order desc :"
        '
        'frmAdjustmentInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(927, 622)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmAdjustmentInfo"
        Me.Text = "Add Adjustment"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.TeltanorPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.TeltanorPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtStockNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtAdjAUP As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtToUOI As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRatioUOO As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUnitIssueDesc As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUnitOrderDesc As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblSoS As System.Windows.Forms.Label
    Friend WithEvents lblStockClassName As System.Windows.Forms.Label
    Friend WithEvents txtSCNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtShortDesc As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents TeltanorPanel2 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblSkSoS As System.Windows.Forms.Label
    Friend WithEvents lblSkValue As System.Windows.Forms.Label
    Friend WithEvents lblSkAUP As System.Windows.Forms.Label
    Friend WithEvents lblSkCUP As System.Windows.Forms.Label
    Friend WithEvents lblAfterSoS As System.Windows.Forms.Label
    Friend WithEvents lblAfterValue As System.Windows.Forms.Label
    Friend WithEvents lblAfterAUP As System.Windows.Forms.Label
    Friend WithEvents txtAfterCUP As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtAdjValue As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtAdjSoS As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbAdjRep As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cmbCalcCUP As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblAdjQty As System.Windows.Forms.Label
    Friend WithEvents lblAdjValue As System.Windows.Forms.Label
    Friend WithEvents chkAffectGL As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAdjDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtAdjDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
