<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFYRecordCounts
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.grdRecordCount = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.ColRecName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FY1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FY2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnGridOutput = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grdRecordCount, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(430, 508)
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
        Me.OK_Button.Text = "&OK"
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
        'grdRecordCount
        '
        Me.grdRecordCount.AllowAddNew = False
        Me.grdRecordCount.AllowUserToAddRows = False
        Me.grdRecordCount.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdRecordCount.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdRecordCount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdRecordCount.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdRecordCount.AutoTabInReadOnlyCell = False
        Me.grdRecordCount.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRecordCount.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdRecordCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRecordCount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRecName, Me.FY1, Me.FY2})
        Me.grdRecordCount.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TELTANORStandard
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRecordCount.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdRecordCount.Editable = False
        Me.grdRecordCount.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdRecordCount.FileSaveLocation = ""
        Me.grdRecordCount.GlobalGLDSYSDistrict = Nothing
        Me.grdRecordCount.GridBold = False
        Me.grdRecordCount.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdRecordCount.GrowingCombo = False
        Me.grdRecordCount.HeaderBold = True
        Me.grdRecordCount.HeaderFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdRecordCount.ImportAllowFixedLengthFile = False
        Me.grdRecordCount.ImportAppendData = True
        Me.grdRecordCount.ImportBypassRowsWithDuplicateData = False
        Me.grdRecordCount.ImportColumns = 0
        Me.grdRecordCount.ImportFileLocation = Nothing
        Me.grdRecordCount.ImportFixedLengthFileFilter = ""
        Me.grdRecordCount.ImportFixedLengthFileFilterCol = -1
        Me.grdRecordCount.ImportMaximumRows = 10000
        Me.grdRecordCount.ImportProcessEveryAcctLine = False
        Me.grdRecordCount.ImportRemoveHeader = True
        Me.grdRecordCount.ImportReturnFixedLengthFileRow = False
        Me.grdRecordCount.InterceptTabs = True
        Me.grdRecordCount.JustCalculateNoOfPages = False
        Me.grdRecordCount.Location = New System.Drawing.Point(56, 33)
        Me.grdRecordCount.MultiSelect = False
        Me.grdRecordCount.Name = "grdRecordCount"
        Me.grdRecordCount.Persistence = False
        Me.grdRecordCount.PresetNewAccountClassColumnWithWildCards = False
        Me.grdRecordCount.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRecordCount.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdRecordCount.RowHeadersVisible = False
        Me.grdRecordCount.RowHeadersWidth = 125
        Me.grdRecordCount.RowHeight = 22
        Me.grdRecordCount.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdRecordCount.Size = New System.Drawing.Size(406, 386)
        Me.grdRecordCount.SmartCombo = False
        Me.grdRecordCount.TabIndex = 1
        Me.grdRecordCount.WordWrap = True
        '
        'ColRecName
        '
        Me.ColRecName.HeaderText = "Description"
        Me.ColRecName.Name = "ColRecName"
        Me.ColRecName.ReadOnly = True
        Me.ColRecName.Width = 97
        '
        'FY1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FY1.DefaultCellStyle = DataGridViewCellStyle5
        Me.FY1.HeaderText = "FY1"
        Me.FY1.Name = "FY1"
        Me.FY1.Width = 52
        '
        'FY2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FY2.DefaultCellStyle = DataGridViewCellStyle6
        Me.FY2.HeaderText = "FY2"
        Me.FY2.Name = "FY2"
        Me.FY2.Width = 52
        '
        'lblMsg
        '
        Me.lblMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic)
        Me.lblMsg.Location = New System.Drawing.Point(53, 439)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Padding = New System.Windows.Forms.Padding(5)
        Me.lblMsg.Size = New System.Drawing.Size(349, 95)
        Me.lblMsg.TabIndex = 2
        Me.lblMsg.Text = "Label1"
        '
        'btnGridOutput
        '
        Me.btnGridOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGridOutput.Location = New System.Drawing.Point(479, 57)
        Me.btnGridOutput.Name = "btnGridOutput"
        Me.btnGridOutput.Size = New System.Drawing.Size(83, 35)
        Me.btnGridOutput.TabIndex = 3
        Me.btnGridOutput.Text = "&Grid output"
        Me.btnGridOutput.UseVisualStyleBackColor = True
        '
        'dlgFYRecordCounts
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(588, 549)
        Me.Controls.Add(Me.btnGridOutput)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.grdRecordCount)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFYRecordCounts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Year-End Warehouse Information"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grdRecordCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents grdRecordCount As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnGridOutput As System.Windows.Forms.Button
    Friend WithEvents ColRecName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FY1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FY2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
