<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferInfo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtStockNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblStockDesc = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSkSoS = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSkAUP = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtXferWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblXferWHName = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtQty = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblXferValue = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.qdtXferDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.chkAffectGL = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAdjDescription_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtAdjDescription_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtAdjDescription_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.pnlSearchParms.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Controls.Add(Me.txtStockNo)
        Me.pnlSearchParms.Controls.Add(Me.lblStockDesc)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.lblSkSoS)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.lblSkAUP)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.txtXferWH)
        Me.pnlSearchParms.Controls.Add(Me.lblXferWHName)
        Me.pnlSearchParms.Controls.Add(Me.Label7)
        Me.pnlSearchParms.Controls.Add(Me.txtQty)
        Me.pnlSearchParms.Controls.Add(Me.Label8)
        Me.pnlSearchParms.Controls.Add(Me.lblXferValue)
        Me.pnlSearchParms.Controls.Add(Me.Label9)
        Me.pnlSearchParms.Controls.Add(Me.qdtXferDate)
        Me.pnlSearchParms.Controls.Add(Me.chkAffectGL)
        Me.pnlSearchParms.Controls.Add(Me.Label10)
        Me.pnlSearchParms.Controls.Add(Me.txtAdjDescription_1)
        Me.pnlSearchParms.Controls.Add(Me.txtAdjDescription_2)
        Me.pnlSearchParms.Controls.Add(Me.txtAdjDescription_3)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(31, 96)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(600, 400)
        Me.pnlSearchParms.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "From warehouse :"
        '
        'txtWH
        '
        Me.txtWH.AllowNegativeNumbers = False
        Me.txtWH.AssociateLabel = Nothing
        Me.txtWH.AssociateLabelAutoSize = False
        Me.txtWH.AssociateLabelHighlightOnFocus = False
        Me.txtWH.AssociateLabelPadding = 0
        Me.txtWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegerNumber
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(160, 20)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(22, 21)
        Me.txtWH.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = False
        Me.lblWHName.Location = New System.Drawing.Point(192, 24)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(200, 13)
        Me.lblWHName.TabIndex = 21
        Me.lblWHName.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(125, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "FY :"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegerNumber
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(160, 48)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(100, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Stock No :"
        '
        'txtStockNo
        '
        Me.txtStockNo.AllowNegativeNumbers = False
        Me.txtStockNo.AssociateLabel = Nothing
        Me.txtStockNo.AssociateLabelAutoSize = False
        Me.txtStockNo.AssociateLabelHighlightOnFocus = False
        Me.txtStockNo.AssociateLabelPadding = 0
        Me.txtStockNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtStockNo.AssociateLabelText = Nothing
        Me.txtStockNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStockNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtStockNo.ChangeBackColorOnFocus = True
        Me.txtStockNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegerNumber
        Me.txtStockNo.Editable = True
        Me.txtStockNo.EnforceLowerCase = False
        Me.txtStockNo.EnforceNormalCase = False
        Me.txtStockNo.EnforceUpperCase = False
        Me.txtStockNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStockNo.HasAssociateLabel = False
        Me.txtStockNo.Location = New System.Drawing.Point(160, 76)
        Me.txtStockNo.MaxLength = 6
        Me.txtStockNo.MoneyPrecision = 2
        Me.txtStockNo.Name = "txtStockNo"
        Me.txtStockNo.Size = New System.Drawing.Size(50, 21)
        Me.txtStockNo.TabIndex = 2
        '
        'lblStockDesc
        '
        Me.lblStockDesc.AutoSize = False
        Me.lblStockDesc.Location = New System.Drawing.Point(220, 80)
        Me.lblStockDesc.Name = "lblStockDesc"
        Me.lblStockDesc.Size = New System.Drawing.Size(340, 13)
        Me.lblStockDesc.TabIndex = 24
        Me.lblStockDesc.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(80, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Stock on shelf :"
        '
        'lblSkSoS
        '
        Me.lblSkSoS.AutoSize = False
        Me.lblSkSoS.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkSoS.Location = New System.Drawing.Point(160, 108)
        Me.lblSkSoS.Name = "lblSkSoS"
        Me.lblSkSoS.Size = New System.Drawing.Size(90, 15)
        Me.lblSkSoS.TabIndex = 26
        Me.lblSkSoS.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "AUP :"
        '
        'lblSkAUP
        '
        Me.lblSkAUP.AutoSize = False
        Me.lblSkAUP.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkAUP.Location = New System.Drawing.Point(320, 108)
        Me.lblSkAUP.Name = "lblSkAUP"
        Me.lblSkAUP.Size = New System.Drawing.Size(100, 15)
        Me.lblSkAUP.TabIndex = 28
        Me.lblSkAUP.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(72, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "To warehouse :"
        '
        'txtXferWH
        '
        Me.txtXferWH.AllowNegativeNumbers = False
        Me.txtXferWH.AssociateLabel = Nothing
        Me.txtXferWH.AssociateLabelAutoSize = False
        Me.txtXferWH.AssociateLabelHighlightOnFocus = False
        Me.txtXferWH.AssociateLabelPadding = 0
        Me.txtXferWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtXferWH.AssociateLabelText = Nothing
        Me.txtXferWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtXferWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtXferWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtXferWH.ChangeBackColorOnFocus = True
        Me.txtXferWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegerNumber
        Me.txtXferWH.Editable = True
        Me.txtXferWH.EnforceLowerCase = False
        Me.txtXferWH.EnforceNormalCase = False
        Me.txtXferWH.EnforceUpperCase = False
        Me.txtXferWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXferWH.HasAssociateLabel = False
        Me.txtXferWH.Location = New System.Drawing.Point(160, 136)
        Me.txtXferWH.MaxLength = 2
        Me.txtXferWH.MoneyPrecision = 2
        Me.txtXferWH.Name = "txtXferWH"
        Me.txtXferWH.Size = New System.Drawing.Size(22, 21)
        Me.txtXferWH.TabIndex = 3
        '
        'lblXferWHName
        '
        Me.lblXferWHName.AutoSize = False
        Me.lblXferWHName.Location = New System.Drawing.Point(192, 140)
        Me.lblXferWHName.Name = "lblXferWHName"
        Me.lblXferWHName.Size = New System.Drawing.Size(200, 13)
        Me.lblXferWHName.TabIndex = 30
        Me.lblXferWHName.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(60, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Qty to transfer :"
        '
        'txtQty
        '
        Me.txtQty.AllowNegativeNumbers = False
        Me.txtQty.AssociateLabel = Nothing
        Me.txtQty.AssociateLabelAutoSize = False
        Me.txtQty.AssociateLabelHighlightOnFocus = False
        Me.txtQty.AssociateLabelPadding = 0
        Me.txtQty.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtQty.AssociateLabelText = Nothing
        Me.txtQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQty.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtQty.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtQty.ChangeBackColorOnFocus = True
        Me.txtQty.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtQty.Editable = True
        Me.txtQty.EnforceLowerCase = False
        Me.txtQty.EnforceNormalCase = False
        Me.txtQty.EnforceUpperCase = False
        Me.txtQty.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.HasAssociateLabel = False
        Me.txtQty.Location = New System.Drawing.Point(160, 164)
        Me.txtQty.MaxLength = 9
        Me.txtQty.MoneyPrecision = 2
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(90, 21)
        Me.txtQty.TabIndex = 4
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(280, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "Value :"
        '
        'lblXferValue
        '
        Me.lblXferValue.AutoSize = False
        Me.lblXferValue.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXferValue.Location = New System.Drawing.Point(320, 168)
        Me.lblXferValue.Name = "lblXferValue"
        Me.lblXferValue.Size = New System.Drawing.Size(100, 15)
        Me.lblXferValue.TabIndex = 33
        Me.lblXferValue.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(76, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Transfer date :"
        '
        'qdtXferDate
        '
        Me.qdtXferDate.AssociateLabel = Nothing
        Me.qdtXferDate.AssociateLabelAutoSize = False
        Me.qdtXferDate.AssociateLabelHighlightOnFocus = False
        Me.qdtXferDate.AssociateLabelPadding = 0
        Me.qdtXferDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TextBoxShowsNode
        Me.qdtXferDate.AssociateLabelText = Nothing
        Me.qdtXferDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtXferDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtXferDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ClearDate
        Me.qdtXferDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnlyAmericanFormat
        Me.qdtXferDate.Editable = True
        Me.qdtXferDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtXferDate.HasAssociateLabel = False
        Me.qdtXferDate.Location = New System.Drawing.Point(160, 192)
        Me.qdtXferDate.Name = "qdtXferDate"
        Me.qdtXferDate.Size = New System.Drawing.Size(100, 20)
        Me.qdtXferDate.TabIndex = 5
        '
        'chkAffectGL
        '
        Me.chkAffectGL.AutoSize = True
        Me.chkAffectGL.Editable = True
        Me.chkAffectGL.Location = New System.Drawing.Point(280, 194)
        Me.chkAffectGL.Name = "chkAffectGL"
        Me.chkAffectGL.Size = New System.Drawing.Size(71, 17)
        Me.chkAffectGL.TabIndex = 6
        Me.chkAffectGL.Text = "Affect GL"
        Me.chkAffectGL.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(86, 228)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Description :"
        '
        'txtAdjDescription_1
        '
        Me.txtAdjDescription_1.AllowNegativeNumbers = False
        Me.txtAdjDescription_1.AssociateLabel = Nothing
        Me.txtAdjDescription_1.AssociateLabelAutoSize = False
        Me.txtAdjDescription_1.AssociateLabelHighlightOnFocus = False
        Me.txtAdjDescription_1.AssociateLabelPadding = 0
        Me.txtAdjDescription_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAdjDescription_1.AssociateLabelText = Nothing
        Me.txtAdjDescription_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjDescription_1.ChangeBackColorOnFocus = True
        Me.txtAdjDescription_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtAdjDescription_1.Editable = True
        Me.txtAdjDescription_1.EnforceLowerCase = False
        Me.txtAdjDescription_1.EnforceNormalCase = False
        Me.txtAdjDescription_1.EnforceUpperCase = False
        Me.txtAdjDescription_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjDescription_1.HasAssociateLabel = False
        Me.txtAdjDescription_1.Location = New System.Drawing.Point(160, 224)
        Me.txtAdjDescription_1.MaxLength = 60
        Me.txtAdjDescription_1.MoneyPrecision = 2
        Me.txtAdjDescription_1.Name = "txtAdjDescription_1"
        Me.txtAdjDescription_1.Size = New System.Drawing.Size(420, 21)
        Me.txtAdjDescription_1.TabIndex = 7
        '
        'txtAdjDescription_2
        '
        Me.txtAdjDescription_2.AllowNegativeNumbers = False
        Me.txtAdjDescription_2.AssociateLabel = Nothing
        Me.txtAdjDescription_2.AssociateLabelAutoSize = False
        Me.txtAdjDescription_2.AssociateLabelHighlightOnFocus = False
        Me.txtAdjDescription_2.AssociateLabelPadding = 0
        Me.txtAdjDescription_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAdjDescription_2.AssociateLabelText = Nothing
        Me.txtAdjDescription_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjDescription_2.ChangeBackColorOnFocus = True
        Me.txtAdjDescription_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtAdjDescription_2.Editable = True
        Me.txtAdjDescription_2.EnforceLowerCase = False
        Me.txtAdjDescription_2.EnforceNormalCase = False
        Me.txtAdjDescription_2.EnforceUpperCase = False
        Me.txtAdjDescription_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjDescription_2.HasAssociateLabel = False
        Me.txtAdjDescription_2.Location = New System.Drawing.Point(160, 250)
        Me.txtAdjDescription_2.MaxLength = 60
        Me.txtAdjDescription_2.MoneyPrecision = 2
        Me.txtAdjDescription_2.Name = "txtAdjDescription_2"
        Me.txtAdjDescription_2.Size = New System.Drawing.Size(420, 21)
        Me.txtAdjDescription_2.TabIndex = 8
        '
        'txtAdjDescription_3
        '
        Me.txtAdjDescription_3.AllowNegativeNumbers = False
        Me.txtAdjDescription_3.AssociateLabel = Nothing
        Me.txtAdjDescription_3.AssociateLabelAutoSize = False
        Me.txtAdjDescription_3.AssociateLabelHighlightOnFocus = False
        Me.txtAdjDescription_3.AssociateLabelPadding = 0
        Me.txtAdjDescription_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAdjDescription_3.AssociateLabelText = Nothing
        Me.txtAdjDescription_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdjDescription_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAdjDescription_3.ChangeBackColorOnFocus = True
        Me.txtAdjDescription_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtAdjDescription_3.Editable = True
        Me.txtAdjDescription_3.EnforceLowerCase = False
        Me.txtAdjDescription_3.EnforceNormalCase = False
        Me.txtAdjDescription_3.EnforceUpperCase = False
        Me.txtAdjDescription_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdjDescription_3.HasAssociateLabel = False
        Me.txtAdjDescription_3.Location = New System.Drawing.Point(160, 276)
        Me.txtAdjDescription_3.MaxLength = 60
        Me.txtAdjDescription_3.MoneyPrecision = 2
        Me.txtAdjDescription_3.Name = "txtAdjDescription_3"
        Me.txtAdjDescription_3.Size = New System.Drawing.Size(420, 21)
        Me.txtAdjDescription_3.TabIndex = 9
        '
        'frmTransferInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 520)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmTransferInfo"
        Me.Text = "Stock Transfer"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblWHName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtStockNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblStockDesc As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSkSoS As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSkAUP As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtXferWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblXferWHName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtQty As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblXferValue As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents qdtXferDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents chkAffectGL As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAdjDescription_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtAdjDescription_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtAdjDescription_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox

End Class
