<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIA1200Login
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
        Me.TeltanorPanel1 = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblError = New System.Windows.Forms.Label()
        Me.grpIssue = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPass_3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPass_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPass_1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TeltanorPanel1.SuspendLayout()
        Me.grpIssue.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeltanorPanel1
        '
        Me.TeltanorPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorPanel1.BackColor = System.Drawing.Color.Silver
        Me.TeltanorPanel1.BorderColor = System.Drawing.Color.Black
        Me.TeltanorPanel1.Controls.Add(Me.lblError)
        Me.TeltanorPanel1.Controls.Add(Me.grpIssue)
        Me.TeltanorPanel1.Curvature = 10
        Me.TeltanorPanel1.Location = New System.Drawing.Point(23, 38)
        Me.TeltanorPanel1.Name = "TeltanorPanel1"
        Me.TeltanorPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.TeltanorPanel1.Size = New System.Drawing.Size(367, 188)
        Me.TeltanorPanel1.TabIndex = 0
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(30, 10)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(304, 34)
        Me.lblError.TabIndex = 62
        Me.lblError.Text = "<err>"
        '
        'grpIssue
        '
        Me.grpIssue.Controls.Add(Me.Label3)
        Me.grpIssue.Controls.Add(Me.txtPass_3)
        Me.grpIssue.Controls.Add(Me.Label2)
        Me.grpIssue.Controls.Add(Me.txtPass_2)
        Me.grpIssue.Controls.Add(Me.Label1)
        Me.grpIssue.Controls.Add(Me.txtPass_1)
        Me.grpIssue.Location = New System.Drawing.Point(33, 47)
        Me.grpIssue.Name = "grpIssue"
        Me.grpIssue.Size = New System.Drawing.Size(301, 118)
        Me.grpIssue.TabIndex = 0
        Me.grpIssue.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Level 3 password:"
        '
        'txtPass_3
        '
        Me.txtPass_3.AllowNegativeNumbers = False
        Me.txtPass_3.AssociateLabel = Nothing
        Me.txtPass_3.AssociateLabelAutoSize = False
        Me.txtPass_3.AssociateLabelHighlightOnFocus = False
        Me.txtPass_3.AssociateLabelPadding = 0
        Me.txtPass_3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.csTopLeft
        Me.txtPass_3.AssociateLabelText = Nothing
        Me.txtPass_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPass_3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPass_3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPass_3.ChangeBackColorOnFocus = True
        Me.txtPass_3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.csGeneric
        Me.txtPass_3.Editable = True
        Me.txtPass_3.EnforceLowerCase = False
        Me.txtPass_3.EnforceNormalCase = False
        Me.txtPass_3.EnforceUpperCase = False
        Me.txtPass_3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPass_3.HasAssociateLabel = False
        Me.txtPass_3.Location = New System.Drawing.Point(137, 77)
        Me.txtPass_3.MaxLength = 8
        Me.txtPass_3.MoneyPrecision = 2
        Me.txtPass_3.Name = "txtPass_3"
        Me.txtPass_3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass_3.Size = New System.Drawing.Size(68, 21)
        Me.txtPass_3.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Level 2 password:"
        '
        'txtPass_2
        '
        Me.txtPass_2.AllowNegativeNumbers = False
        Me.txtPass_2.AssociateLabel = Nothing
        Me.txtPass_2.AssociateLabelAutoSize = False
        Me.txtPass_2.AssociateLabelHighlightOnFocus = False
        Me.txtPass_2.AssociateLabelPadding = 0
        Me.txtPass_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.csTopLeft
        Me.txtPass_2.AssociateLabelText = Nothing
        Me.txtPass_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPass_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPass_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPass_2.ChangeBackColorOnFocus = True
        Me.txtPass_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.csGeneric
        Me.txtPass_2.Editable = True
        Me.txtPass_2.EnforceLowerCase = False
        Me.txtPass_2.EnforceNormalCase = False
        Me.txtPass_2.EnforceUpperCase = False
        Me.txtPass_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPass_2.HasAssociateLabel = False
        Me.txtPass_2.Location = New System.Drawing.Point(137, 48)
        Me.txtPass_2.MaxLength = 8
        Me.txtPass_2.MoneyPrecision = 2
        Me.txtPass_2.Name = "txtPass_2"
        Me.txtPass_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass_2.Size = New System.Drawing.Size(68, 21)
        Me.txtPass_2.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Level 1 password:"
        '
        'txtPass_1
        '
        Me.txtPass_1.AllowNegativeNumbers = False
        Me.txtPass_1.AssociateLabel = Nothing
        Me.txtPass_1.AssociateLabelAutoSize = False
        Me.txtPass_1.AssociateLabelHighlightOnFocus = False
        Me.txtPass_1.AssociateLabelPadding = 0
        Me.txtPass_1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.csTopLeft
        Me.txtPass_1.AssociateLabelText = Nothing
        Me.txtPass_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPass_1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPass_1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPass_1.ChangeBackColorOnFocus = True
        Me.txtPass_1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.csGeneric
        Me.txtPass_1.Editable = True
        Me.txtPass_1.EnforceLowerCase = False
        Me.txtPass_1.EnforceNormalCase = False
        Me.txtPass_1.EnforceUpperCase = False
        Me.txtPass_1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPass_1.HasAssociateLabel = False
        Me.txtPass_1.Location = New System.Drawing.Point(137, 19)
        Me.txtPass_1.MaxLength = 8
        Me.txtPass_1.MoneyPrecision = 2
        Me.txtPass_1.Name = "txtPass_1"
        Me.txtPass_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass_1.Size = New System.Drawing.Size(68, 21)
        Me.txtPass_1.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(222, 242)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(315, 242)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmIA1200Login
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(423, 290)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TeltanorPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIA1200Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Approval password validator"
        Me.TeltanorPanel1.ResumeLayout(False)
        Me.grpIssue.ResumeLayout(False)
        Me.grpIssue.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TeltanorPanel1 As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents grpIssue As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPass_1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPass_3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPass_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblError As System.Windows.Forms.Label
End Class
