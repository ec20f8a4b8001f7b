<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWarehouseSiteInfo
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
        Me.txtSiteNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblSiteName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblRange_1 = New System.Windows.Forms.Label()
        Me.txtFrObject_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtToObject_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblRange_2 = New System.Windows.Forms.Label()
        Me.txtFrObject_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtToObject_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblRange_3 = New System.Windows.Forms.Label()
        Me.txtFrObject_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.txtToObject_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbGLMode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkLevel_1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkLevel_2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.chkLevel_3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
        Me.pnlSearchParms.SuspendLayout()
        Me.pnlAudit.SuspendLayout()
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
        Me.pnlSearchParms.Controls.Add(Me.txtSiteNo)
        Me.pnlSearchParms.Controls.Add(Me.lblSiteName)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Controls.Add(Me.lblRange_1)
        Me.pnlSearchParms.Controls.Add(Me.txtFrObject_1)
        Me.pnlSearchParms.Controls.Add(Me.txtToObject_1)
        Me.pnlSearchParms.Controls.Add(Me.lblRange_2)
        Me.pnlSearchParms.Controls.Add(Me.txtFrObject_2)
        Me.pnlSearchParms.Controls.Add(Me.txtToObject_2)
        Me.pnlSearchParms.Controls.Add(Me.lblRange_3)
        Me.pnlSearchParms.Controls.Add(Me.txtFrObject_3)
        Me.pnlSearchParms.Controls.Add(Me.txtToObject_3)
        Me.pnlSearchParms.Controls.Add(Me.Label7)
        Me.pnlSearchParms.Controls.Add(Me.cmbGLMode)
        Me.pnlSearchParms.Controls.Add(Me.Label8)
        Me.pnlSearchParms.Controls.Add(Me.chkLevel_1)
        Me.pnlSearchParms.Controls.Add(Me.chkLevel_2)
        Me.pnlSearchParms.Controls.Add(Me.chkLevel_3)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(31, 96)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(557, 380)
        Me.pnlSearchParms.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(78, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Warehouse :"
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
        Me.txtWH.Location = New System.Drawing.Point(147, 20)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(22, 21)
        Me.txtWH.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = False
        Me.lblWHName.Location = New System.Drawing.Point(180, 24)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(200, 13)
        Me.lblWHName.TabIndex = 21
        Me.lblWHName.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(112, 52)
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
        Me.txtFY.Location = New System.Drawing.Point(147, 48)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(22, 21)
        Me.txtFY.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(98, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Site No :"
        '
        'txtSiteNo
        '
        Me.txtSiteNo.AllowNegativeNumbers = False
        Me.txtSiteNo.AssociateLabel = Nothing
        Me.txtSiteNo.AssociateLabelAutoSize = False
        Me.txtSiteNo.AssociateLabelHighlightOnFocus = False
        Me.txtSiteNo.AssociateLabelPadding = 0
        Me.txtSiteNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtSiteNo.AssociateLabelText = Nothing
        Me.txtSiteNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSiteNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSiteNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSiteNo.ChangeBackColorOnFocus = True
        Me.txtSiteNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.IntegerNumber
        Me.txtSiteNo.Editable = True
        Me.txtSiteNo.EnforceLowerCase = False
        Me.txtSiteNo.EnforceNormalCase = False
        Me.txtSiteNo.EnforceUpperCase = False
        Me.txtSiteNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteNo.HasAssociateLabel = False
        Me.txtSiteNo.Location = New System.Drawing.Point(147, 76)
        Me.txtSiteNo.MaxLength = 4
        Me.txtSiteNo.MoneyPrecision = 2
        Me.txtSiteNo.Name = "txtSiteNo"
        Me.txtSiteNo.Size = New System.Drawing.Size(36, 21)
        Me.txtSiteNo.TabIndex = 2
        '
        'lblSiteName
        '
        Me.lblSiteName.AutoSize = False
        Me.lblSiteName.Location = New System.Drawing.Point(194, 80)
        Me.lblSiteName.Name = "lblSiteName"
        Me.lblSiteName.Size = New System.Drawing.Size(200, 13)
        Me.lblSiteName.TabIndex = 24
        Me.lblSiteName.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Account object ranges allowed for this site"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(147, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "From"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(237, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "To"
        '
        'lblRange_1
        '
        Me.lblRange_1.AutoSize = True
        Me.lblRange_1.Location = New System.Drawing.Point(88, 152)
        Me.lblRange_1.Name = "lblRange_1"
        Me.lblRange_1.Size = New System.Drawing.Size(55, 13)
        Me.lblRange_1.TabIndex = 29
        Me.lblRange_1.Text = "Range 1 :"
        '
        'txtFrObject_1
        '
        Me.txtFrObject_1.AllowNegativeNumbers = False
        Me.txtFrObject_1.AssociateLabel = Nothing
        Me.txtFrObject_1.AssociateLabelAutoSize = False
        Me.txtFrObject_1.AssociateLabelHighlightOnFocus = False
        Me.txtFrObject_1.AssociateLabelPadding = 0
        Me.txtFrObject_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFrObject_1.AssociateLabelText = Nothing
        Me.txtFrObject_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFrObject_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFrObject_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFrObject_1.ChangeBackColorOnFocus = True
        Me.txtFrObject_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtFrObject_1.Editable = True
        Me.txtFrObject_1.EnforceLowerCase = False
        Me.txtFrObject_1.EnforceNormalCase = False
        Me.txtFrObject_1.EnforceUpperCase = False
        Me.txtFrObject_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrObject_1.HasAssociateLabel = False
        Me.txtFrObject_1.Location = New System.Drawing.Point(147, 148)
        Me.txtFrObject_1.MaxLength = 8
        Me.txtFrObject_1.MoneyPrecision = 2
        Me.txtFrObject_1.Name = "txtFrObject_1"
        Me.txtFrObject_1.Size = New System.Drawing.Size(75, 21)
        Me.txtFrObject_1.TabIndex = 3
        '
        'txtToObject_1
        '
        Me.txtToObject_1.AllowNegativeNumbers = False
        Me.txtToObject_1.AssociateLabel = Nothing
        Me.txtToObject_1.AssociateLabelAutoSize = False
        Me.txtToObject_1.AssociateLabelHighlightOnFocus = False
        Me.txtToObject_1.AssociateLabelPadding = 0
        Me.txtToObject_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtToObject_1.AssociateLabelText = Nothing
        Me.txtToObject_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToObject_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToObject_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToObject_1.ChangeBackColorOnFocus = True
        Me.txtToObject_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtToObject_1.Editable = True
        Me.txtToObject_1.EnforceLowerCase = False
        Me.txtToObject_1.EnforceNormalCase = False
        Me.txtToObject_1.EnforceUpperCase = False
        Me.txtToObject_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToObject_1.HasAssociateLabel = False
        Me.txtToObject_1.Location = New System.Drawing.Point(237, 148)
        Me.txtToObject_1.MaxLength = 8
        Me.txtToObject_1.MoneyPrecision = 2
        Me.txtToObject_1.Name = "txtToObject_1"
        Me.txtToObject_1.Size = New System.Drawing.Size(75, 21)
        Me.txtToObject_1.TabIndex = 4
        '
        'lblRange_2
        '
        Me.lblRange_2.AutoSize = True
        Me.lblRange_2.Location = New System.Drawing.Point(88, 180)
        Me.lblRange_2.Name = "lblRange_2"
        Me.lblRange_2.Size = New System.Drawing.Size(55, 13)
        Me.lblRange_2.TabIndex = 30
        Me.lblRange_2.Text = "Range 2 :"
        '
        'txtFrObject_2
        '
        Me.txtFrObject_2.AllowNegativeNumbers = False
        Me.txtFrObject_2.AssociateLabel = Nothing
        Me.txtFrObject_2.AssociateLabelAutoSize = False
        Me.txtFrObject_2.AssociateLabelHighlightOnFocus = False
        Me.txtFrObject_2.AssociateLabelPadding = 0
        Me.txtFrObject_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFrObject_2.AssociateLabelText = Nothing
        Me.txtFrObject_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFrObject_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFrObject_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFrObject_2.ChangeBackColorOnFocus = True
        Me.txtFrObject_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtFrObject_2.Editable = True
        Me.txtFrObject_2.EnforceLowerCase = False
        Me.txtFrObject_2.EnforceNormalCase = False
        Me.txtFrObject_2.EnforceUpperCase = False
        Me.txtFrObject_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrObject_2.HasAssociateLabel = False
        Me.txtFrObject_2.Location = New System.Drawing.Point(147, 176)
        Me.txtFrObject_2.MaxLength = 8
        Me.txtFrObject_2.MoneyPrecision = 2
        Me.txtFrObject_2.Name = "txtFrObject_2"
        Me.txtFrObject_2.Size = New System.Drawing.Size(75, 21)
        Me.txtFrObject_2.TabIndex = 5
        '
        'txtToObject_2
        '
        Me.txtToObject_2.AllowNegativeNumbers = False
        Me.txtToObject_2.AssociateLabel = Nothing
        Me.txtToObject_2.AssociateLabelAutoSize = False
        Me.txtToObject_2.AssociateLabelHighlightOnFocus = False
        Me.txtToObject_2.AssociateLabelPadding = 0
        Me.txtToObject_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtToObject_2.AssociateLabelText = Nothing
        Me.txtToObject_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToObject_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToObject_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToObject_2.ChangeBackColorOnFocus = True
        Me.txtToObject_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtToObject_2.Editable = True
        Me.txtToObject_2.EnforceLowerCase = False
        Me.txtToObject_2.EnforceNormalCase = False
        Me.txtToObject_2.EnforceUpperCase = False
        Me.txtToObject_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToObject_2.HasAssociateLabel = False
        Me.txtToObject_2.Location = New System.Drawing.Point(237, 176)
        Me.txtToObject_2.MaxLength = 8
        Me.txtToObject_2.MoneyPrecision = 2
        Me.txtToObject_2.Name = "txtToObject_2"
        Me.txtToObject_2.Size = New System.Drawing.Size(75, 21)
        Me.txtToObject_2.TabIndex = 6
        '
        'lblRange_3
        '
        Me.lblRange_3.AutoSize = True
        Me.lblRange_3.Location = New System.Drawing.Point(88, 208)
        Me.lblRange_3.Name = "lblRange_3"
        Me.lblRange_3.Size = New System.Drawing.Size(55, 13)
        Me.lblRange_3.TabIndex = 31
        Me.lblRange_3.Text = "Range 3 :"
        '
        'txtFrObject_3
        '
        Me.txtFrObject_3.AllowNegativeNumbers = False
        Me.txtFrObject_3.AssociateLabel = Nothing
        Me.txtFrObject_3.AssociateLabelAutoSize = False
        Me.txtFrObject_3.AssociateLabelHighlightOnFocus = False
        Me.txtFrObject_3.AssociateLabelPadding = 0
        Me.txtFrObject_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtFrObject_3.AssociateLabelText = Nothing
        Me.txtFrObject_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFrObject_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFrObject_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFrObject_3.ChangeBackColorOnFocus = True
        Me.txtFrObject_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtFrObject_3.Editable = True
        Me.txtFrObject_3.EnforceLowerCase = False
        Me.txtFrObject_3.EnforceNormalCase = False
        Me.txtFrObject_3.EnforceUpperCase = False
        Me.txtFrObject_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrObject_3.HasAssociateLabel = False
        Me.txtFrObject_3.Location = New System.Drawing.Point(147, 204)
        Me.txtFrObject_3.MaxLength = 8
        Me.txtFrObject_3.MoneyPrecision = 2
        Me.txtFrObject_3.Name = "txtFrObject_3"
        Me.txtFrObject_3.Size = New System.Drawing.Size(75, 21)
        Me.txtFrObject_3.TabIndex = 7
        '
        'txtToObject_3
        '
        Me.txtToObject_3.AllowNegativeNumbers = False
        Me.txtToObject_3.AssociateLabel = Nothing
        Me.txtToObject_3.AssociateLabelAutoSize = False
        Me.txtToObject_3.AssociateLabelHighlightOnFocus = False
        Me.txtToObject_3.AssociateLabelPadding = 0
        Me.txtToObject_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtToObject_3.AssociateLabelText = Nothing
        Me.txtToObject_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToObject_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToObject_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToObject_3.ChangeBackColorOnFocus = True
        Me.txtToObject_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.txtToObject_3.Editable = True
        Me.txtToObject_3.EnforceLowerCase = False
        Me.txtToObject_3.EnforceNormalCase = False
        Me.txtToObject_3.EnforceUpperCase = False
        Me.txtToObject_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToObject_3.HasAssociateLabel = False
        Me.txtToObject_3.Location = New System.Drawing.Point(237, 204)
        Me.txtToObject_3.MaxLength = 8
        Me.txtToObject_3.MoneyPrecision = 2
        Me.txtToObject_3.Name = "txtToObject_3"
        Me.txtToObject_3.Size = New System.Drawing.Size(75, 21)
        Me.txtToObject_3.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(80, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Post Mode :"
        '
        'cmbGLMode
        '
        Me.cmbGLMode.AssociateLabel = Nothing
        Me.cmbGLMode.AssociateLabelAutoSize = False
        Me.cmbGLMode.AssociateLabelHighlightOnFocus = False
        Me.cmbGLMode.AssociateLabelPadding = 0
        Me.cmbGLMode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.cmbGLMode.AssociateLabelText = Nothing
        Me.cmbGLMode.BackColor = System.Drawing.Color.White
        Me.cmbGLMode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cmbGLMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGLMode.Editable = True
        Me.cmbGLMode.FormattingEnabled = True
        Me.cmbGLMode.GrowOnGotFocus = False
        Me.cmbGLMode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cmbGLMode.HasAssociateLabel = False
        Me.cmbGLMode.IsMasterFile = False
        Me.cmbGLMode.Location = New System.Drawing.Point(147, 236)
        Me.cmbGLMode.Name = "cmbGLMode"
        Me.cmbGLMode.Size = New System.Drawing.Size(165, 21)
        Me.cmbGLMode.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 268)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Issue approval required :"
        '
        'chkLevel_1
        '
        Me.chkLevel_1.AutoSize = True
        Me.chkLevel_1.Editable = True
        Me.chkLevel_1.Location = New System.Drawing.Point(147, 266)
        Me.chkLevel_1.Name = "chkLevel_1"
        Me.chkLevel_1.Size = New System.Drawing.Size(61, 17)
        Me.chkLevel_1.TabIndex = 10
        Me.chkLevel_1.Text = "Level 1"
        Me.chkLevel_1.UseVisualStyleBackColor = True
        '
        'chkLevel_2
        '
        Me.chkLevel_2.AutoSize = True
        Me.chkLevel_2.Editable = True
        Me.chkLevel_2.Location = New System.Drawing.Point(218, 266)
        Me.chkLevel_2.Name = "chkLevel_2"
        Me.chkLevel_2.Size = New System.Drawing.Size(61, 17)
        Me.chkLevel_2.TabIndex = 11
        Me.chkLevel_2.Text = "Level 2"
        Me.chkLevel_2.UseVisualStyleBackColor = True
        '
        'chkLevel_3
        '
        Me.chkLevel_3.AutoSize = True
        Me.chkLevel_3.Editable = True
        Me.chkLevel_3.Location = New System.Drawing.Point(289, 266)
        Me.chkLevel_3.Name = "chkLevel_3"
        Me.chkLevel_3.Size = New System.Drawing.Size(61, 17)
        Me.chkLevel_3.TabIndex = 12
        Me.chkLevel_3.Text = "Level 3"
        Me.chkLevel_3.UseVisualStyleBackColor = True
        '
        'pnlAudit
        '
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(32, 300)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(494, 61)
        Me.pnlAudit.TabIndex = 30
        '
        'lblLastChangedBy
        '
        Me.lblLastChangedBy.AutoSize = True
        Me.lblLastChangedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChangedBy.Location = New System.Drawing.Point(16, 36)
        Me.lblLastChangedBy.Name = "lblLastChangedBy"
        Me.lblLastChangedBy.Size = New System.Drawing.Size(84, 15)
        Me.lblLastChangedBy.TabIndex = 2
        Me.lblLastChangedBy.Text = "Changed by:"
        '
        'lblAddedBy
        '
        Me.lblAddedBy.AutoSize = True
        Me.lblAddedBy.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddedBy.Location = New System.Drawing.Point(30, 10)
        Me.lblAddedBy.Name = "lblAddedBy"
        Me.lblAddedBy.Size = New System.Drawing.Size(70, 15)
        Me.lblAddedBy.TabIndex = 1
        Me.lblAddedBy.Text = "Added by:"
        '
        'frmWarehouseSiteInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 490)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmWarehouseSiteInfo"
        Me.Text = "Warehouse Site Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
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
    Friend WithEvents txtSiteNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblSiteName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblRange_1 As System.Windows.Forms.Label
    Friend WithEvents txtFrObject_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtToObject_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblRange_2 As System.Windows.Forms.Label
    Friend WithEvents txtFrObject_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtToObject_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblRange_3 As System.Windows.Forms.Label
    Friend WithEvents txtFrObject_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtToObject_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbGLMode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkLevel_1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkLevel_2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkLevel_3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents pnlAudit As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblLastChangedBy As System.Windows.Forms.Label
    Friend WithEvents lblAddedBy As System.Windows.Forms.Label

End Class
