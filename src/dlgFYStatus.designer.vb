<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFYStatus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgFYStatus))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFY_1 = New System.Windows.Forms.Label()
        Me.lblStatus_1 = New System.Windows.Forms.Label()
        Me.lblStatus_2 = New System.Windows.Forms.Label()
        Me.lblFY_2 = New System.Windows.Forms.Label()
        Me.lblStatus_3 = New System.Windows.Forms.Label()
        Me.lblFY_3 = New System.Windows.Forms.Label()
        Me.lblStatus_4 = New System.Windows.Forms.Label()
        Me.lblFY_4 = New System.Windows.Forms.Label()
        Me.lblStatus_5 = New System.Windows.Forms.Label()
        Me.lblFY_5 = New System.Windows.Forms.Label()
        Me.lblStatus_6 = New System.Windows.Forms.Label()
        Me.lblFY_6 = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(309, 297)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "&Proceed"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "&Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(178, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "FY Status"
        '
        'lblFY_1
        '
        Me.lblFY_1.Location = New System.Drawing.Point(149, 53)
        Me.lblFY_1.Name = "lblFY_1"
        Me.lblFY_1.Size = New System.Drawing.Size(89, 13)
        Me.lblFY_1.TabIndex = 2
        Me.lblFY_1.Text = "9999 Proposed :"
        Me.lblFY_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatus_1
        '
        Me.lblStatus_1.AutoSize = True
        Me.lblStatus_1.Location = New System.Drawing.Point(244, 53)
        Me.lblStatus_1.Name = "lblStatus_1"
        Me.lblStatus_1.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus_1.TabIndex = 3
        Me.lblStatus_1.Text = "Label2"
        '
        'lblStatus_2
        '
        Me.lblStatus_2.AutoSize = True
        Me.lblStatus_2.Location = New System.Drawing.Point(244, 75)
        Me.lblStatus_2.Name = "lblStatus_2"
        Me.lblStatus_2.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus_2.TabIndex = 5
        Me.lblStatus_2.Text = "Label2"
        '
        'lblFY_2
        '
        Me.lblFY_2.Location = New System.Drawing.Point(149, 75)
        Me.lblFY_2.Name = "lblFY_2"
        Me.lblFY_2.Size = New System.Drawing.Size(89, 13)
        Me.lblFY_2.TabIndex = 4
        Me.lblFY_2.Text = "9999 Proposed :"
        Me.lblFY_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatus_3
        '
        Me.lblStatus_3.AutoSize = True
        Me.lblStatus_3.Location = New System.Drawing.Point(244, 103)
        Me.lblStatus_3.Name = "lblStatus_3"
        Me.lblStatus_3.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus_3.TabIndex = 7
        Me.lblStatus_3.Text = "Label2"
        '
        'lblFY_3
        '
        Me.lblFY_3.Location = New System.Drawing.Point(149, 103)
        Me.lblFY_3.Name = "lblFY_3"
        Me.lblFY_3.Size = New System.Drawing.Size(89, 13)
        Me.lblFY_3.TabIndex = 6
        Me.lblFY_3.Text = "9999 Proposed :"
        Me.lblFY_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatus_4
        '
        Me.lblStatus_4.AutoSize = True
        Me.lblStatus_4.Location = New System.Drawing.Point(244, 116)
        Me.lblStatus_4.Name = "lblStatus_4"
        Me.lblStatus_4.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus_4.TabIndex = 9
        Me.lblStatus_4.Text = "Label2"
        '
        'lblFY_4
        '
        Me.lblFY_4.Location = New System.Drawing.Point(149, 116)
        Me.lblFY_4.Name = "lblFY_4"
        Me.lblFY_4.Size = New System.Drawing.Size(89, 13)
        Me.lblFY_4.TabIndex = 8
        Me.lblFY_4.Text = "9999 Proposed :"
        Me.lblFY_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatus_5
        '
        Me.lblStatus_5.AutoSize = True
        Me.lblStatus_5.Location = New System.Drawing.Point(244, 143)
        Me.lblStatus_5.Name = "lblStatus_5"
        Me.lblStatus_5.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus_5.TabIndex = 11
        Me.lblStatus_5.Text = "Label2"
        '
        'lblFY_5
        '
        Me.lblFY_5.Location = New System.Drawing.Point(149, 143)
        Me.lblFY_5.Name = "lblFY_5"
        Me.lblFY_5.Size = New System.Drawing.Size(89, 13)
        Me.lblFY_5.TabIndex = 10
        Me.lblFY_5.Text = "9999 Proposed :"
        Me.lblFY_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatus_6
        '
        Me.lblStatus_6.AutoSize = True
        Me.lblStatus_6.Location = New System.Drawing.Point(244, 165)
        Me.lblStatus_6.Name = "lblStatus_6"
        Me.lblStatus_6.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus_6.TabIndex = 13
        Me.lblStatus_6.Text = "Label2"
        '
        'lblFY_6
        '
        Me.lblFY_6.Location = New System.Drawing.Point(149, 165)
        Me.lblFY_6.Name = "lblFY_6"
        Me.lblFY_6.Size = New System.Drawing.Size(89, 13)
        Me.lblFY_6.TabIndex = 12
        Me.lblFY_6.Text = "9999 Proposed :"
        Me.lblFY_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(28, 202)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(424, 81)
        Me.lblMsg.TabIndex = 14
        Me.lblMsg.Text = resources.GetString("lblMsg.Text")
        '
        'dlgFYStatus
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(467, 338)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.lblStatus_6)
        Me.Controls.Add(Me.lblFY_6)
        Me.Controls.Add(Me.lblStatus_5)
        Me.Controls.Add(Me.lblFY_5)
        Me.Controls.Add(Me.lblStatus_4)
        Me.Controls.Add(Me.lblFY_4)
        Me.Controls.Add(Me.lblStatus_3)
        Me.Controls.Add(Me.lblFY_3)
        Me.Controls.Add(Me.lblStatus_2)
        Me.Controls.Add(Me.lblFY_2)
        Me.Controls.Add(Me.lblStatus_1)
        Me.Controls.Add(Me.lblFY_1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFYStatus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FY Status"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFY_1 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_1 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_2 As System.Windows.Forms.Label
    Friend WithEvents lblFY_2 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_3 As System.Windows.Forms.Label
    Friend WithEvents lblFY_3 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_4 As System.Windows.Forms.Label
    Friend WithEvents lblFY_4 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_5 As System.Windows.Forms.Label
    Friend WithEvents lblFY_5 As System.Windows.Forms.Label
    Friend WithEvents lblStatus_6 As System.Windows.Forms.Label
    Friend WithEvents lblFY_6 As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
End Class
