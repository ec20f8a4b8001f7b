<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTrackingTransContainer
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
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
            Me.tlpTransactions = New System.Windows.Forms.TableLayoutPanel
            Me.trns_1 = New TalveVo.ucTrackingTrans
            Me.Label45 = New System.Windows.Forms.Label
            Me.Label46 = New System.Windows.Forms.Label
            Me.Label5 = New System.Windows.Forms.Label
            Me.Label9 = New System.Windows.Forms.Label
            Me.tlpHeader = New System.Windows.Forms.TableLayoutPanel
            Me.Label1 = New System.Windows.Forms.Label
            Me.tlpTransactions.SuspendLayout()
            Me.tlpHeader.SuspendLayout()
            Me.SuspendLayout()
            '
            'tlpTransactions
            '
            Me.tlpTransactions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.tlpTransactions.AutoScroll = True
            Me.tlpTransactions.BackColor = System.Drawing.SystemColors.ControlDark
            Me.tlpTransactions.ColumnCount = 1
            Me.tlpTransactions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.tlpTransactions.Controls.Add(Me.trns_1, 0, 0)
            Me.tlpTransactions.Location = New System.Drawing.Point(3, 32)
            Me.tlpTransactions.Name = "tlpTransactions"
            Me.tlpTransactions.RowCount = 20
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
            Me.tlpTransactions.Size = New System.Drawing.Size(558, 304)
            Me.tlpTransactions.TabIndex = 109
            '
            'trns_1
            '
            Me.trns_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.trns_1.Editable = False
            Me.trns_1.FromDate = New Date(1899, 12, 31, 0, 0, 0, 0)
            Me.trns_1.FromNumber = ""
            Me.trns_1.Location = New System.Drawing.Point(3, 3)
            Me.trns_1.MaximumSize = New System.Drawing.Size(553, 27)
            Me.trns_1.MinimumSize = New System.Drawing.Size(553, 27)
            Me.trns_1.Name = "trns_1"
            Me.trns_1.OwningContainer = Nothing
            Me.trns_1.PositionIndex = 0
            Me.trns_1.Size = New System.Drawing.Size(553, 27)
            Me.trns_1.TabIndex = 0
            Me.trns_1.ToDate = New Date(1899, 12, 31, 0, 0, 0, 0)
            Me.trns_1.ToNumber = ""
            Me.trns_1.TransactionCode = Nothing
            '
            'Label45
            '
            Me.Label45.AutoSize = True
            Me.Label45.BackColor = System.Drawing.Color.Tan
            Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label45.Location = New System.Drawing.Point(160, 0)
            Me.Label45.Name = "Label45"
            Me.Label45.Size = New System.Drawing.Size(55, 26)
            Me.Label45.TabIndex = 147
            Me.Label45.Tag = "D"
            Me.Label45.Text = "From No"
            Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label46
            '
            Me.Label46.AutoSize = True
            Me.Label46.BackColor = System.Drawing.Color.Tan
            Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label46.Location = New System.Drawing.Point(221, 0)
            Me.Label46.Name = "Label46"
            Me.Label46.Size = New System.Drawing.Size(87, 26)
            Me.Label46.TabIndex = 148
            Me.Label46.Tag = "D"
            Me.Label46.Text = "To No"
            Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.BackColor = System.Drawing.Color.Tan
            Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label5.Location = New System.Drawing.Point(314, 0)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(66, 26)
            Me.Label5.TabIndex = 149
            Me.Label5.Tag = "D"
            Me.Label5.Text = "From Date"
            Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.BackColor = System.Drawing.Color.Tan
            Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label9.Location = New System.Drawing.Point(386, 0)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(63, 26)
            Me.Label9.TabIndex = 150
            Me.Label9.Tag = "D"
            Me.Label9.Text = "To Date"
            Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'tlpHeader
            '
            Me.tlpHeader.ColumnCount = 6
            Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 157.0!))
            Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
            Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
            Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
            Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
            Me.tlpHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
            Me.tlpHeader.Controls.Add(Me.Label1, 0, 0)
            Me.tlpHeader.Controls.Add(Me.Label45, 1, 0)
            Me.tlpHeader.Controls.Add(Me.Label9, 4, 0)
            Me.tlpHeader.Controls.Add(Me.Label46, 2, 0)
            Me.tlpHeader.Controls.Add(Me.Label5, 3, 0)
            Me.tlpHeader.Location = New System.Drawing.Point(3, 3)
            Me.tlpHeader.Name = "tlpHeader"
            Me.tlpHeader.RowCount = 1
            Me.tlpHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
            Me.tlpHeader.Size = New System.Drawing.Size(558, 26)
            Me.tlpHeader.TabIndex = 151
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Tan
            Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label1.Location = New System.Drawing.Point(3, 0)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(151, 26)
            Me.Label1.TabIndex = 151
            Me.Label1.Tag = "D"
            Me.Label1.Text = "Transaction type"
            Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'ucTrackingTransContainer
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.tlpHeader)
            Me.Controls.Add(Me.tlpTransactions)
            Me.DoubleBuffered = True
            Me.Name = "ucTrackingTransContainer"
            Me.Size = New System.Drawing.Size(564, 339)
            Me.tlpTransactions.ResumeLayout(False)
            Me.tlpHeader.ResumeLayout(False)
            Me.tlpHeader.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents tlpTransactions As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents Label45 As System.Windows.Forms.Label
        Friend WithEvents Label46 As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents tlpHeader As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents trns_1 As ucTrackingTrans
    End Class
