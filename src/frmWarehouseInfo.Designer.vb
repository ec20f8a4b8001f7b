<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWarehouseInfo
    Inherits frmMasterfileMaintenanceFormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlSearchParms = New TELTANORSystem.GUI.Controls.TELTANORPanel()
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
        Me.pnlSearchParms.Controls.Add(Me.txtAbbrev)
        Me.pnlSearchParms.Controls.Add(Me.Label2)
        Me.pnlSearchParms.Controls.Add(Me.pnlAudit)
        Me.pnlSearchParms.Controls.Add(Me.txtName)
        Me.pnlSearchParms.Controls.Add(Me.Label5)
        Me.pnlSearchParms.Controls.Add(Me.txtNo)
        Me.pnlSearchParms.Controls.Add(Me.Label3)
        Me.pnlSearchParms.Curvature = 10
        Me.pnlSearchParms.Location = New System.Drawing.Point(30, 95)
        Me.pnlSearchParms.Name = "pnlSearchParms"
        Me.pnlSearchParms.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSearchParms.Size = New System.Drawing.Size(557, 223)
        Me.pnlSearchParms.TabIndex = 0
        '
        'txtAbbrev
        '
        Me.txtAbbrev.AllowNegativeNumbers = False
        Me.txtAbbrev.AssociateLabel = Nothing
        Me.txtAbbrev.AssociateLabelAutoSize = False
        Me.txtAbbrev.AssociateLabelHighlightOnFocus = False
        Me.txtAbbrev.AssociateLabelPadding = 0
        Me.txtAbbrev.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtAbbrev.AssociateLabelText = Nothing
        Me.txtAbbrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAbbrev.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAbbrev.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtAbbrev.ChangeBackColorOnFocus = True
        Me.txtAbbrev.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AnyText
        Me.txtAbbrev.Editable = True
        Me.txtAbbrev.EnforceLowerCase = False
        Me.txtAbbrev.EnforceNormalCase = False
        Me.txtAbbrev.EnforceUpperCase = False
        Me.txtAbbrev.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbbrev.HasAssociateLabel = False
        Me.txtAbbrev.Location = New System.Drawing.Point(167, 106)
        Me.txtAbbrev.MaxLength = 8
        Me.txtAbbrev.MoneyPrecision = 2
        Me.txtAbbrev.Name = "txtAbbrev"
        Me.txtAbbrev.Size = New System.Drawing.Size(65, 21)
        Me.txtAbbrev.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 110)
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
        Me.txtName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtName.AssociateLabelText = Nothing
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtName.ChangeBackColorOnFocus = True
        Me.txtName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AnyText
        Me.txtName.Editable = True
        Me.txtName.EnforceLowerCase = False
        Me.txtName.EnforceNormalCase = False
        Me.txtName.EnforceUpperCase = False
        Me.txtName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.HasAssociateLabel = False
        Me.txtName.Location = New System.Drawing.Point(167, 75)
        Me.txtName.MaxLength = 30
        Me.txtName.MoneyPrecision = 2
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(217, 21)
        Me.txtName.TabIndex = 1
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
        Me.txtNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.txtNo.AssociateLabelText = Nothing
        Me.txtNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtNo.ChangeBackColorOnFocus = True
        Me.txtNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.txtNo.Editable = True
        Me.txtNo.EnforceLowerCase = False
        Me.txtNo.EnforceNormalCase = False
        Me.txtNo.EnforceUpperCase = False
        Me.txtNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.HasAssociateLabel = False
        Me.txtNo.Location = New System.Drawing.Point(167, 46)
        Me.txtNo.MaxLength = 2
        Me.txtNo.MoneyPrecision = 2
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(21, 21)
        Me.txtNo.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(77, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Warehouse No :"
        '
        'frmWarehouseInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 372)
        Me.Controls.Add(Me.pnlSearchParms)
        Me.Name = "frmWarehouseInfo"
        Me.Text = "Warehouse Maintenance"
        Me.Controls.SetChildIndex(Me.pnlSearchParms, 0)
        Me.pnlSearchParms.ResumeLayout(False)
        Me.pnlSearchParms.PerformLayout()
        Me.pnlAudit.ResumeLayout(False)
        Me.pnlAudit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchParms As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents txtName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlAudit As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents lblAddedBy As System.Windows.Forms.Label
    Friend WithEvents lblLastChangedBy As System.Windows.Forms.Label
    Friend WithEvents txtAbbrev As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
