<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStprodInfo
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
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblISFICT_PO = New System.Windows.Forms.Label
        Me.lblSOUPDT_PO = New System.Windows.Forms.Label
        Me.lblPLUPDT_PO = New System.Windows.Forms.Label
        Me.lblISUPDT_PO = New System.Windows.Forms.Label
        Me.txtSOUPDT_PO = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.chkSOUPDT_AN = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.chkSOUPDT_DF = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.txtPLUPDT_PO = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.chkPLUPDT_AN = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.chkPLUPDT_DF = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtISUPDT_PO = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.chkISUPDT_AN = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.chkISUPDT_DF = New TELTANORSystem.GUI.Controls.TELTANORCheckBox
        Me.txtISFICT_PO = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSOUPDT_OD = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtISUPDT_OD = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.txtPLUPDT_OD = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlSearchParms.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSearchParms
        '
        Me.pnlSearchParms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSearchParms.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSearchParms.BorderColor = System.Drawing.Color.Black
        Me.pnlSearchParms.Controls.Add(Me.Label10)
        Me.pnlSearchParms.Controls.Add(Me.GroupBox1)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.txtFY)
        Me.pnlSearchParms.Controls.Add(Me.Label4)
        Me.pnlSearchParms.Controls.Add(Me.txtSOUPDT_OD)
        Me.pnlSearchParms.Controls.Add(Me.txtISUPDT_OD)
        Me.pnlSearchParms.Controls.Add(Me.txtPLUPDT_OD)
        Me.pnlSearchParms.Controls.Add(Me.Label6)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(21, 91)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(833, 313)
        Me.pnlSearchParms.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.PaleGreen
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(314, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(506, 36)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "Note: Fields within the boxed area below are global to all fiscal years. Changing" & _
            " a setting for any one of these fields affects all fiscal years for that field."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.GroupBox1.Controls.Add(Me.lblISFICT_PO)
        Me.GroupBox1.Controls.Add(Me.lblSOUPDT_PO)
        Me.GroupBox1.Controls.Add(Me.lblPLUPDT_PO)
        Me.GroupBox1.Controls.Add(Me.lblISUPDT_PO)
        Me.GroupBox1.Controls.Add(Me.txtSOUPDT_PO)
        Me.GroupBox1.Controls.Add(Me.chkSOUPDT_AN)
        Me.GroupBox1.Controls.Add(Me.chkSOUPDT_DF)
        Me.GroupBox1.Controls.Add(Me.txtPLUPDT_PO)
        Me.GroupBox1.Controls.Add(Me.chkPLUPDT_AN)
        Me.GroupBox1.Controls.Add(Me.chkPLUPDT_DF)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtISUPDT_PO)
        Me.GroupBox1.Controls.Add(Me.chkISUPDT_AN)
        Me.GroupBox1.Controls.Add(Me.chkISUPDT_DF)
        Me.GroupBox1.Controls.Add(Me.txtISFICT_PO)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(317, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(503, 206)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        '
        'lblISFICT_PO
        '
        Me.lblISFICT_PO.AutoSize = True
        Me.lblISFICT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblISFICT_PO.Location = New System.Drawing.Point(527, 155)
        Me.lblISFICT_PO.Name = "lblISFICT_PO"
        Me.lblISFICT_PO.Size = New System.Drawing.Size(21, 15)
        Me.lblISFICT_PO.TabIndex = 47
        Me.lblISFICT_PO.Text = "00"
        '
        'lblSOUPDT_PO
        '
        Me.lblSOUPDT_PO.AutoSize = True
        Me.lblSOUPDT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSOUPDT_PO.Location = New System.Drawing.Point(527, 111)
        Me.lblSOUPDT_PO.Name = "lblSOUPDT_PO"
        Me.lblSOUPDT_PO.Size = New System.Drawing.Size(21, 15)
        Me.lblSOUPDT_PO.TabIndex = 46
        Me.lblSOUPDT_PO.Text = "02"
        '
        'lblPLUPDT_PO
        '
        Me.lblPLUPDT_PO.AutoSize = True
        Me.lblPLUPDT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPLUPDT_PO.Location = New System.Drawing.Point(527, 70)
        Me.lblPLUPDT_PO.Name = "lblPLUPDT_PO"
        Me.lblPLUPDT_PO.Size = New System.Drawing.Size(21, 15)
        Me.lblPLUPDT_PO.TabIndex = 45
        Me.lblPLUPDT_PO.Text = "02"
        '
        'lblISUPDT_PO
        '
        Me.lblISUPDT_PO.AutoSize = True
        Me.lblISUPDT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblISUPDT_PO.Location = New System.Drawing.Point(527, 29)
        Me.lblISUPDT_PO.Name = "lblISUPDT_PO"
        Me.lblISUPDT_PO.Size = New System.Drawing.Size(21, 15)
        Me.lblISUPDT_PO.TabIndex = 44
        Me.lblISUPDT_PO.Text = "02"
        '
        'txtSOUPDT_PO
        '
        Me.txtSOUPDT_PO.AllowNegativeNumbers = False
        Me.txtSOUPDT_PO.AssociateLabel = Nothing
        Me.txtSOUPDT_PO.AssociateLabelAutoSize = False
        Me.txtSOUPDT_PO.AssociateLabelHighlightOnFocus = False
        Me.txtSOUPDT_PO.AssociateLabelPadding = 0
        Me.txtSOUPDT_PO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtSOUPDT_PO.AssociateLabelText = Nothing
        Me.txtSOUPDT_PO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSOUPDT_PO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSOUPDT_PO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSOUPDT_PO.ChangeBackColorOnFocus = True
        Me.txtSOUPDT_PO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNoRestriction
        Me.txtSOUPDT_PO.Editable = True
        Me.txtSOUPDT_PO.EnforceLowerCase = False
        Me.txtSOUPDT_PO.EnforceNormalCase = False
        Me.txtSOUPDT_PO.EnforceUpperCase = False
        Me.txtSOUPDT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOUPDT_PO.HasAssociateLabel = False
        Me.txtSOUPDT_PO.Location = New System.Drawing.Point(139, 132)
        Me.txtSOUPDT_PO.MaxLength = 48
        Me.txtSOUPDT_PO.MoneyPrecision = 2
        Me.txtSOUPDT_PO.Name = "txtSOUPDT_PO"
        Me.txtSOUPDT_PO.Size = New System.Drawing.Size(345, 21)
        Me.txtSOUPDT_PO.TabIndex = 12
        '
        'chkSOUPDT_AN
        '
        Me.chkSOUPDT_AN.AutoSize = True
        Me.chkSOUPDT_AN.Editable = True
        Me.chkSOUPDT_AN.Location = New System.Drawing.Point(95, 135)
        Me.chkSOUPDT_AN.Name = "chkSOUPDT_AN"
        Me.chkSOUPDT_AN.Size = New System.Drawing.Size(15, 14)
        Me.chkSOUPDT_AN.TabIndex = 11
        Me.chkSOUPDT_AN.UseVisualStyleBackColor = True
        '
        'chkSOUPDT_DF
        '
        Me.chkSOUPDT_DF.AutoSize = True
        Me.chkSOUPDT_DF.Editable = True
        Me.chkSOUPDT_DF.Location = New System.Drawing.Point(29, 135)
        Me.chkSOUPDT_DF.Name = "chkSOUPDT_DF"
        Me.chkSOUPDT_DF.Size = New System.Drawing.Size(15, 14)
        Me.chkSOUPDT_DF.TabIndex = 10
        Me.chkSOUPDT_DF.UseVisualStyleBackColor = True
        '
        'txtPLUPDT_PO
        '
        Me.txtPLUPDT_PO.AllowNegativeNumbers = False
        Me.txtPLUPDT_PO.AssociateLabel = Nothing
        Me.txtPLUPDT_PO.AssociateLabelAutoSize = False
        Me.txtPLUPDT_PO.AssociateLabelHighlightOnFocus = False
        Me.txtPLUPDT_PO.AssociateLabelPadding = 0
        Me.txtPLUPDT_PO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtPLUPDT_PO.AssociateLabelText = Nothing
        Me.txtPLUPDT_PO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPLUPDT_PO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPLUPDT_PO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPLUPDT_PO.ChangeBackColorOnFocus = True
        Me.txtPLUPDT_PO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNoRestriction
        Me.txtPLUPDT_PO.Editable = True
        Me.txtPLUPDT_PO.EnforceLowerCase = False
        Me.txtPLUPDT_PO.EnforceNormalCase = False
        Me.txtPLUPDT_PO.EnforceUpperCase = False
        Me.txtPLUPDT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPLUPDT_PO.HasAssociateLabel = False
        Me.txtPLUPDT_PO.Location = New System.Drawing.Point(139, 93)
        Me.txtPLUPDT_PO.MaxLength = 48
        Me.txtPLUPDT_PO.MoneyPrecision = 2
        Me.txtPLUPDT_PO.Name = "txtPLUPDT_PO"
        Me.txtPLUPDT_PO.Size = New System.Drawing.Size(345, 21)
        Me.txtPLUPDT_PO.TabIndex = 8
        '
        'chkPLUPDT_AN
        '
        Me.chkPLUPDT_AN.AutoSize = True
        Me.chkPLUPDT_AN.Editable = True
        Me.chkPLUPDT_AN.Location = New System.Drawing.Point(95, 96)
        Me.chkPLUPDT_AN.Name = "chkPLUPDT_AN"
        Me.chkPLUPDT_AN.Size = New System.Drawing.Size(15, 14)
        Me.chkPLUPDT_AN.TabIndex = 7
        Me.chkPLUPDT_AN.UseVisualStyleBackColor = True
        '
        'chkPLUPDT_DF
        '
        Me.chkPLUPDT_DF.AutoSize = True
        Me.chkPLUPDT_DF.Editable = True
        Me.chkPLUPDT_DF.Location = New System.Drawing.Point(29, 96)
        Me.chkPLUPDT_DF.Name = "chkPLUPDT_DF"
        Me.chkPLUPDT_DF.Size = New System.Drawing.Size(15, 14)
        Me.chkPLUPDT_DF.TabIndex = 6
        Me.chkPLUPDT_DF.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(230, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 15)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Additional parameters"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(82, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 15)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Autonumber"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 15)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Date flag"
        '
        'txtISUPDT_PO
        '
        Me.txtISUPDT_PO.AllowNegativeNumbers = False
        Me.txtISUPDT_PO.AssociateLabel = Nothing
        Me.txtISUPDT_PO.AssociateLabelAutoSize = False
        Me.txtISUPDT_PO.AssociateLabelHighlightOnFocus = False
        Me.txtISUPDT_PO.AssociateLabelPadding = 0
        Me.txtISUPDT_PO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtISUPDT_PO.AssociateLabelText = Nothing
        Me.txtISUPDT_PO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtISUPDT_PO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtISUPDT_PO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtISUPDT_PO.ChangeBackColorOnFocus = True
        Me.txtISUPDT_PO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNoRestriction
        Me.txtISUPDT_PO.Editable = True
        Me.txtISUPDT_PO.EnforceLowerCase = False
        Me.txtISUPDT_PO.EnforceNormalCase = False
        Me.txtISUPDT_PO.EnforceUpperCase = False
        Me.txtISUPDT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtISUPDT_PO.HasAssociateLabel = False
        Me.txtISUPDT_PO.Location = New System.Drawing.Point(139, 54)
        Me.txtISUPDT_PO.MaxLength = 48
        Me.txtISUPDT_PO.MoneyPrecision = 2
        Me.txtISUPDT_PO.Name = "txtISUPDT_PO"
        Me.txtISUPDT_PO.Size = New System.Drawing.Size(345, 21)
        Me.txtISUPDT_PO.TabIndex = 4
        '
        'chkISUPDT_AN
        '
        Me.chkISUPDT_AN.AutoSize = True
        Me.chkISUPDT_AN.Editable = True
        Me.chkISUPDT_AN.Location = New System.Drawing.Point(95, 57)
        Me.chkISUPDT_AN.Name = "chkISUPDT_AN"
        Me.chkISUPDT_AN.Size = New System.Drawing.Size(15, 14)
        Me.chkISUPDT_AN.TabIndex = 3
        Me.chkISUPDT_AN.UseVisualStyleBackColor = True
        '
        'chkISUPDT_DF
        '
        Me.chkISUPDT_DF.AutoSize = True
        Me.chkISUPDT_DF.Editable = True
        Me.chkISUPDT_DF.Location = New System.Drawing.Point(29, 57)
        Me.chkISUPDT_DF.Name = "chkISUPDT_DF"
        Me.chkISUPDT_DF.Size = New System.Drawing.Size(15, 14)
        Me.chkISUPDT_DF.TabIndex = 2
        Me.chkISUPDT_DF.UseVisualStyleBackColor = True
        '
        'txtISFICT_PO
        '
        Me.txtISFICT_PO.AllowNegativeNumbers = False
        Me.txtISFICT_PO.AssociateLabel = Nothing
        Me.txtISFICT_PO.AssociateLabelAutoSize = False
        Me.txtISFICT_PO.AssociateLabelHighlightOnFocus = False
        Me.txtISFICT_PO.AssociateLabelPadding = 0
        Me.txtISFICT_PO.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtISFICT_PO.AssociateLabelText = Nothing
        Me.txtISFICT_PO.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtISFICT_PO.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtISFICT_PO.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtISFICT_PO.ChangeBackColorOnFocus = True
        Me.txtISFICT_PO.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNoRestriction
        Me.txtISFICT_PO.Editable = True
        Me.txtISFICT_PO.EnforceLowerCase = False
        Me.txtISFICT_PO.EnforceNormalCase = False
        Me.txtISFICT_PO.EnforceUpperCase = False
        Me.txtISFICT_PO.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtISFICT_PO.HasAssociateLabel = False
        Me.txtISFICT_PO.Location = New System.Drawing.Point(139, 171)
        Me.txtISFICT_PO.MaxLength = 50
        Me.txtISFICT_PO.MoneyPrecision = 2
        Me.txtISFICT_PO.Name = "txtISFICT_PO"
        Me.txtISFICT_PO.Size = New System.Drawing.Size(357, 21)
        Me.txtISFICT_PO.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(26, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 27)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Cross-fund control record (ISFICT) :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Stores orders odometer and options (SOUPDT) :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(211, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Pick lists odometer and options (PLUPDT) :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Issues odometer and options (ISUPDT) :"
        '
        'txtFY
        '
        Me.txtFY.AllowNegativeNumbers = False
        Me.txtFY.AssociateLabel = Nothing
        Me.txtFY.AssociateLabelAutoSize = False
        Me.txtFY.AssociateLabelHighlightOnFocus = False
        Me.txtFY.AssociateLabelPadding = 0
        Me.txtFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtFY.AssociateLabelText = Nothing
        Me.txtFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFY.ChangeBackColorOnFocus = True
        Me.txtFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNumericWhole
        Me.txtFY.Editable = True
        Me.txtFY.EnforceLowerCase = False
        Me.txtFY.EnforceNormalCase = False
        Me.txtFY.EnforceUpperCase = False
        Me.txtFY.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFY.HasAssociateLabel = False
        Me.txtFY.Location = New System.Drawing.Point(241, 62)
        Me.txtFY.MaxLength = 2
        Me.txtFY.MoneyPrecision = 2
        Me.txtFY.Name = "txtFY"
        Me.txtFY.Size = New System.Drawing.Size(21, 21)
        Me.txtFY.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(160, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Odometer FY :"
        '
        'txtSOUPDT_OD
        '
        Me.txtSOUPDT_OD.AllowNegativeNumbers = False
        Me.txtSOUPDT_OD.AssociateLabel = Nothing
        Me.txtSOUPDT_OD.AssociateLabelAutoSize = False
        Me.txtSOUPDT_OD.AssociateLabelHighlightOnFocus = False
        Me.txtSOUPDT_OD.AssociateLabelPadding = 0
        Me.txtSOUPDT_OD.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtSOUPDT_OD.AssociateLabelText = Nothing
        Me.txtSOUPDT_OD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSOUPDT_OD.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSOUPDT_OD.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSOUPDT_OD.ChangeBackColorOnFocus = True
        Me.txtSOUPDT_OD.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNumericWhole
        Me.txtSOUPDT_OD.Editable = True
        Me.txtSOUPDT_OD.EnforceLowerCase = False
        Me.txtSOUPDT_OD.EnforceNormalCase = False
        Me.txtSOUPDT_OD.EnforceUpperCase = False
        Me.txtSOUPDT_OD.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOUPDT_OD.HasAssociateLabel = False
        Me.txtSOUPDT_OD.Location = New System.Drawing.Point(251, 216)
        Me.txtSOUPDT_OD.MaxLength = 6
        Me.txtSOUPDT_OD.MoneyPrecision = 2
        Me.txtSOUPDT_OD.Name = "txtSOUPDT_OD"
        Me.txtSOUPDT_OD.Size = New System.Drawing.Size(50, 21)
        Me.txtSOUPDT_OD.TabIndex = 9
        '
        'txtISUPDT_OD
        '
        Me.txtISUPDT_OD.AllowNegativeNumbers = False
        Me.txtISUPDT_OD.AssociateLabel = Nothing
        Me.txtISUPDT_OD.AssociateLabelAutoSize = False
        Me.txtISUPDT_OD.AssociateLabelHighlightOnFocus = False
        Me.txtISUPDT_OD.AssociateLabelPadding = 0
        Me.txtISUPDT_OD.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtISUPDT_OD.AssociateLabelText = Nothing
        Me.txtISUPDT_OD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtISUPDT_OD.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtISUPDT_OD.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtISUPDT_OD.ChangeBackColorOnFocus = True
        Me.txtISUPDT_OD.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNumericWhole
        Me.txtISUPDT_OD.Editable = True
        Me.txtISUPDT_OD.EnforceLowerCase = False
        Me.txtISUPDT_OD.EnforceNormalCase = False
        Me.txtISUPDT_OD.EnforceUpperCase = False
        Me.txtISUPDT_OD.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtISUPDT_OD.HasAssociateLabel = False
        Me.txtISUPDT_OD.Location = New System.Drawing.Point(251, 138)
        Me.txtISUPDT_OD.MaxLength = 6
        Me.txtISUPDT_OD.MoneyPrecision = 2
        Me.txtISUPDT_OD.Name = "txtISUPDT_OD"
        Me.txtISUPDT_OD.Size = New System.Drawing.Size(50, 21)
        Me.txtISUPDT_OD.TabIndex = 1
        '
        'txtPLUPDT_OD
        '
        Me.txtPLUPDT_OD.AllowNegativeNumbers = False
        Me.txtPLUPDT_OD.AssociateLabel = Nothing
        Me.txtPLUPDT_OD.AssociateLabelAutoSize = False
        Me.txtPLUPDT_OD.AssociateLabelHighlightOnFocus = False
        Me.txtPLUPDT_OD.AssociateLabelPadding = 0
        Me.txtPLUPDT_OD.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.QSCLPrecedes
        Me.txtPLUPDT_OD.AssociateLabelText = Nothing
        Me.txtPLUPDT_OD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPLUPDT_OD.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPLUPDT_OD.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPLUPDT_OD.ChangeBackColorOnFocus = True
        Me.txtPLUPDT_OD.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.STNumericWhole
        Me.txtPLUPDT_OD.Editable = True
        Me.txtPLUPDT_OD.EnforceLowerCase = False
        Me.txtPLUPDT_OD.EnforceNormalCase = False
        Me.txtPLUPDT_OD.EnforceUpperCase = False
        Me.txtPLUPDT_OD.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPLUPDT_OD.HasAssociateLabel = False
        Me.txtPLUPDT_OD.Location = New System.Drawing.Point(251, 177)
        Me.txtPLUPDT_OD.MaxLength = 6
        Me.txtPLUPDT_OD.MoneyPrecision = 2
        Me.txtPLUPDT_OD.Name = "txtPLUPDT_OD"
        Me.txtPLUPDT_OD.Size = New System.Drawing.Size(50, 21)
        Me.txtPLUPDT_OD.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(228, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 15)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Odometer"
        '
        'frmStprodInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 436)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmStprodInfo"
        Me.Text = "Program Options and Odometers Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtISUPDT_OD As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtISFICT_PO As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtISUPDT_PO As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents chkISUPDT_AN As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkISUPDT_DF As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSOUPDT_PO As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents chkSOUPDT_AN As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkSOUPDT_DF As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents txtSOUPDT_OD As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents txtPLUPDT_PO As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents chkPLUPDT_AN As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents chkPLUPDT_DF As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents txtPLUPDT_OD As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblISFICT_PO As System.Windows.Forms.Label
    Friend WithEvents lblSOUPDT_PO As System.Windows.Forms.Label
    Friend WithEvents lblPLUPDT_PO As System.Windows.Forms.Label
    Friend WithEvents lblISUPDT_PO As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
