<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtPrimaryWHLoc_2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.lblPrimaryWHLoc_2 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(39, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(801, 609)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtPrimaryWHLoc_2)
        Me.TabPage1.Controls.Add(Me.Label85)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.lblPrimaryWHLoc_2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(793, 583)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtPrimaryWHLoc_2
        '
        Me.txtPrimaryWHLoc_2.AllowNegativeNumbers = False
        Me.txtPrimaryWHLoc_2.AssociateLabel = Nothing
        Me.txtPrimaryWHLoc_2.AssociateLabelAutoSize = False
        Me.txtPrimaryWHLoc_2.AssociateLabelHighlightOnFocus = False
        Me.txtPrimaryWHLoc_2.AssociateLabelPadding = 0
        Me.txtPrimaryWHLoc_2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.ToTheLeft
        Me.txtPrimaryWHLoc_2.AssociateLabelText = Nothing
        Me.txtPrimaryWHLoc_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrimaryWHLoc_2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPrimaryWHLoc_2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtPrimaryWHLoc_2.ChangeBackColorOnFocus = True
        Me.txtPrimaryWHLoc_2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.txtPrimaryWHLoc_2.Editable = True
        Me.txtPrimaryWHLoc_2.EnforceLowerCase = False
        Me.txtPrimaryWHLoc_2.EnforceNormalCase = False
        Me.txtPrimaryWHLoc_2.EnforceUpperCase = False
        Me.txtPrimaryWHLoc_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryWHLoc_2.HasAssociateLabel = False
        Me.txtPrimaryWHLoc_2.Location = New System.Drawing.Point(153, 27)
        Me.txtPrimaryWHLoc_2.MaxLength = 8
        Me.txtPrimaryWHLoc_2.MoneyPrecision = 2
        Me.txtPrimaryWHLoc_2.Name = "txtPrimaryWHLoc_2"
        Me.txtPrimaryWHLoc_2.Size = New System.Drawing.Size(62, 21)
        Me.txtPrimaryWHLoc_2.TabIndex = 103
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(38, 64)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(190, 13)
        Me.Label85.TabIndex = 106
        Me.Label85.Text = "Additional Warehouse Locations"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(38, 30)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 13)
        Me.Label83.TabIndex = 105
        Me.Label83.Text = "Primary WH location :"
        '
        'lblPrimaryWHLoc_2
        '
        Me.lblPrimaryWHLoc_2.AutoSize = True
        Me.lblPrimaryWHLoc_2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrimaryWHLoc_2.Location = New System.Drawing.Point(237, 30)
        Me.lblPrimaryWHLoc_2.Name = "lblPrimaryWHLoc_2"
        Me.lblPrimaryWHLoc_2.Size = New System.Drawing.Size(218, 16)
        Me.lblPrimaryWHLoc_2.TabIndex = 104
        Me.lblPrimaryWHLoc_2.Text = ".............................."
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(793, 583)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(885, 691)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmTest"
        Me.Text = "frmTest"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryWHLoc_2 As System.Windows.Forms.Label
    Friend WithEvents txtPrimaryWHLoc_2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
End Class
