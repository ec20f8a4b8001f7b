<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWarehouseLocatorInfo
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
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblWHName = New System.Windows.Forms.Label()
        Me.txtWH = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAbbrev = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlAudit = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblLastChangedBy = New System.Windows.Forms.Label()
        Me.lblAddedBy = New System.Windows.Forms.Label()
        Me.txtName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.pnlSearchParms.Controls.Add(Me.lblWHName)
        Me.pnlSearchParms.Controls.Add(Me.txtWH)
        Me.pnlSearchParms.Controls.Add(Me.Label1)
        Me.pnlSearchParms.Controls.Add(Me.txtAbbrev)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Controls.Add(Me.txtName)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.txtNo)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(30, 80)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(557, 223)
        Me.pnlSearchParms.TabIndex = 0
        '
        'lblWHName
        '
        Me.lblWHName.AutoSize = True
        Me.lblWHName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHName.Location = New System.Drawing.Point(210, 17)
        Me.lblWHName.Name = "lblWHName"
        Me.lblWHName.Size = New System.Drawing.Size(47, 13)
        Me.lblWHName.TabIndex = 26
        Me.lblWHName.Text = ".........."
        '
        'txtWH
        '
        Me.txtWH.AllowNegativeNumbers = False
        Me.txtWH.AssociateLabel = Nothing
        Me.txtWH.AssociateLabelAutoSize = False
        Me.txtWH.AssociateLabelHighlightOnFocus = False
        Me.txtWH.AssociateLabelPadding = 0
        Me.txtWH.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.BeforeLeft
        Me.txtWH.AssociateLabelText = Nothing
        Me.txtWH.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtWH.ChangeBackColorOnFocus = True
        Me.txtWH.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AnyTextData
        Me.txtWH.Editable = True
        Me.txtWH.EnforceLowerCase = False
        Me.txtWH.EnforceNormalCase = False
        Me.txtWH.EnforceUpperCase = False
        Me.txtWH.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH.HasAssociateLabel = False
        Me.txtWH.Location = New System.Drawing.Point(167, 13)
        Me.txtWH.MaxLength = 2
        Me.txtWH.MoneyPrecision = 2
        Me.txtWH.Name = "txtWH"
        Me.txtWH.Size = New System.Drawing.Size(21, 21)
        Me.txtWH.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Warehouse No :"
        '
        'txtAbbrev
        '
        Me.txtAbbrev.AllowNegativeNumbers = False
        Me.txtAbbrev.AssociateLabel = Nothing
        Me.txtAbbrev.AssociateLabelAutoSize = False
        Me.txtAbbrev.AssociateLabelHighlightOnFocus = False
        Me.txtAbbrev.AssociateLabelPadding = 0
        Me.txtAbbrev.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.BeforeLeft
        Me.txtAbbrev.AssociateLabelText = Nothing
        Me.txtAbbrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAbbrev.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAbbrev.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAbbrev.ChangeBackColorOnFocus = True
        Me.txtAbbrev.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TextOnly
        Me.txtAbbrev.Editable = True
        Me.txtAbbrev.EnforceLowerCase = False
        Me.txtAbbrev.EnforceNormalCase = False
        Me.txtAbbrev.EnforceUpperCase = False
        Me.txtAbbrev.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbbrev.HasAssociateLabel = False
        Me.txtAbbrev.Location = New System.Drawing.Point(167, 112)
        Me.txtAbbrev.MaxLength = 8
        Me.txtAbbrev.MoneyPrecision = 2
        Me.txtAbbrev.Name = "txtAbbrev"
        Me.txtAbbrev.Size = New System.Drawing.Size(65, 21)
        Me.txtAbbrev.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Abbrev :"
        '
        'pnlAudit
        '
        Me.pnlAudit.BackColor = System.Drawing.Color.Silver
        Me.pnlAudit.BorderColor = System.Drawing.Color.Black
        Me.pnlAudit.Controls.Add(Me.lblLastChangedBy)
        Me.pnlAudit.Controls.Add(Me.lblAddedBy)
        Me.pnlAudit.Curvature = 10
        Me.pnlAudit.Location = New System.Drawing.Point(32, 149)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAudit.Size = New System.Drawing.Size(494, 61)
        Me.pnlAudit.TabIndex = 18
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
        'txtName
        '
        Me.txtName.AllowNegativeNumbers = False
        Me.txtName.AssociateLabel = Nothing
        Me.txtName.AssociateLabelAutoSize = False
        Me.txtName.AssociateLabelHighlightOnFocus = False
        Me.txtName.AssociateLabelPadding = 0
        Me.txtName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.BeforeLeft
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TextOnly
        Me.txtName.Editable = True
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(167, 79)
        Me.txtName.MaxLength = 30
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(217, 21)
        Me.txtName.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(121, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Name :"
        '
        'txtNo
        '
        Me.txtNo.AllowNegativeNumbers = False
        Me.txtNo.AssociateLabel = Nothing
        Me.txtNo.AssociateLabelAutoSize = False
        Me.txtNo.AssociateLabelHighlightOnFocus = False
        Me.txtNo.AssociateLabelPadding = 0
        Me.txtNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.BeforeLeft
        Me.txtNo.AssociateLabelText = Nothing
        Me.txtNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtNo.ChangeBackColorOnFocus = True
        Me.txtNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TextOnly
        Me.txtNo.Editable = True
        Me.txtNo.EnforceLowerCase = False
        Me.txtNo.EnforceNormalCase = False
        Me.txtNo.EnforceUpperCase = False
        Me.txtNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.HasAssociateLabel = False
        Me.txtNo.Location = New System.Drawing.Point(167, 46)
        Me.txtNo.MaxLength = 8
        Me.txtNo.MoneyPrecision = 2
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(65, 21)
        Me.txtNo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(74, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "WH Locator No :"
        '
        'frmWarehouseLocatorInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 372)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmWarehouseLocatorInfo"
        Me.Text = "WH Locator Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents txtAbbrev As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlAudit As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblLastChangedBy As System.Windows.Forms.Label
    Friend WithEvents lblAddedBy As System.Windows.Forms.Label
    Friend WithEvents txtName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWH As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblWHName As System.Windows.Forms.Label
End Class
