<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgChangeHandlingAndTax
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.chkRecalculateHandling = New System.Windows.Forms.CheckBox()
        Me.chkRecalculateTax = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(282, 179)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(95, 30)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'chkRecalculateHandling
        '
        Me.chkRecalculateHandling.AutoSize = True
        Me.chkRecalculateHandling.Location = New System.Drawing.Point(55, 40)
        Me.chkRecalculateHandling.Name = "chkRecalculateHandling"
        Me.chkRecalculateHandling.Size = New System.Drawing.Size(202, 17)
        Me.chkRecalculateHandling.TabIndex = 2
        Me.chkRecalculateHandling.Text = "Recalculate &Handling Cost      [Alt+H]"
        Me.chkRecalculateHandling.UseVisualStyleBackColor = True
        '
        'chkRecalculateTax
        '
        Me.chkRecalculateTax.AutoSize = True
        Me.chkRecalculateTax.Location = New System.Drawing.Point(55, 77)
        Me.chkRecalculateTax.Name = "chkRecalculateTax"
        Me.chkRecalculateTax.Size = New System.Drawing.Size(201, 17)
        Me.chkRecalculateTax.TabIndex = 3
        Me.chkRecalculateTax.Text = "Recalculate Ta&x                      [Alt+X]"
        Me.chkRecalculateTax.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkRecalculateTax)
        Me.GroupBox1.Controls.Add(Me.chkRecalculateHandling)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(365, 128)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Please check the fields you want to be recalculated"
        '
        'dlgChangeHandlingAndTax
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 221)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(441, 261)
        Me.MinimizeBox = False
        Me.Name = "dlgChangeHandlingAndTax"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Handling/Tax Recalculation Confirmation"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents chkRecalculateHandling As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecalculateTax As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
