<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTrackingTrans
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTrackingTrans))
        Me.pnlContainer = New TELTANORSystem.GUI.Controls.TELTANORPanel()
        Me.lblTrans = New System.Windows.Forms.Label()
        Me.txtFromNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtToDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.txtToNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtFromDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbTransaction = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmMoveToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTransactionType = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIssues = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCredits = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBackIssues = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCancelledIssues = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStoresOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBackorders = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmStoresReceipts = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAdjustments = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveToBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlContainer.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContainer
        '
        Me.pnlContainer.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlContainer.BackColor2 = System.Drawing.Color.MediumAquamarine
        Me.pnlContainer.BorderColor = System.Drawing.Color.Black
        Me.pnlContainer.Controls.Add(Me.lblTrans)
        Me.pnlContainer.Controls.Add(Me.txtFromNo)
        Me.pnlContainer.Controls.Add(Me.qdtToDate)
        Me.pnlContainer.Controls.Add(Me.txtToNo)
        Me.pnlContainer.Controls.Add(Me.qdtFromDate)
        Me.pnlContainer.Controls.Add(Me.ToolStrip1)
        Me.pnlContainer.Curvature = 10
        Me.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlContainer.Size = New System.Drawing.Size(553, 27)
        Me.pnlContainer.TabIndex = 0
        '
        'lblTrans
        '
        Me.lblTrans.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTrans.BackColor = System.Drawing.Color.Transparent
        Me.lblTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrans.ForeColor = System.Drawing.Color.Black
        Me.lblTrans.Location = New System.Drawing.Point(3, 1)
        Me.lblTrans.Name = "lblTrans"
        Me.lblTrans.Size = New System.Drawing.Size(131, 24)
        Me.lblTrans.TabIndex = 0
        Me.lblTrans.Tag = "D"
        Me.lblTrans.Text = "Cancelled issues :"
        Me.lblTrans.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFromNo
        '
        Me.txtFromNo.AllowNegativeNumbers = False
        Me.txtFromNo.AssociateLabel = Nothing
        Me.txtFromNo.AssociateLabelAutoSize = False
        Me.txtFromNo.AssociateLabelHighlightOnFocus = False
        Me.txtFromNo.AssociateLabelPadding = 0
        Me.txtFromNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.clpLeft
        Me.txtFromNo.AssociateLabelText = Nothing
        Me.txtFromNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFromNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFromNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFromNo.ChangeBackColorOnFocus = True
        Me.txtFromNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.txtIntegerPositive
        Me.txtFromNo.Editable = True
        Me.txtFromNo.EnforceLowerCase = False
        Me.txtFromNo.EnforceNormalCase = False
        Me.txtFromNo.EnforceUpperCase = False
        Me.txtFromNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFromNo.HasAssociateLabel = False
        Me.txtFromNo.Location = New System.Drawing.Point(155, 3)
        Me.txtFromNo.MaxLength = 6
        Me.txtFromNo.MoneyPrecision = 2
        Me.txtFromNo.Name = "txtFromNo"
        Me.txtFromNo.Size = New System.Drawing.Size(51, 21)
        Me.txtFromNo.TabIndex = 0
        '
        'qdtToDate
        '
        Me.qdtToDate.AssociateLabel = Nothing
        Me.qdtToDate.AssociateLabelAutoSize = False
        Me.qdtToDate.AssociateLabelHighlightOnFocus = False
        Me.qdtToDate.AssociateLabelPadding = 0
        Me.qdtToDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.clpLeft
        Me.qdtToDate.AssociateLabelText = Nothing
        Me.qdtToDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtToDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtToDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.dteTodayIfErrorOrCleared
        Me.qdtToDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.dtpCustom
        Me.qdtToDate.Editable = True
        Me.qdtToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtToDate.HasAssociateLabel = False
        Me.qdtToDate.Location = New System.Drawing.Point(387, 3)
        Me.qdtToDate.Name = "qdtToDate"
        Me.qdtToDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtToDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.qdtspcClassic
        Me.qdtToDate.TabIndex = 4
        Me.qdtToDate.TabStop = False
        Me.qdtToDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'txtToNo
        '
        Me.txtToNo.AllowNegativeNumbers = False
        Me.txtToNo.AssociateLabel = Nothing
        Me.txtToNo.AssociateLabelAutoSize = False
        Me.txtToNo.AssociateLabelHighlightOnFocus = False
        Me.txtToNo.AssociateLabelPadding = 0
        Me.txtToNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.clpLeft
        Me.txtToNo.AssociateLabelText = Nothing
        Me.txtToNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtToNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtToNo.ChangeBackColorOnFocus = True
        Me.txtToNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.txtIntegerPositive
        Me.txtToNo.Editable = True
        Me.txtToNo.EnforceLowerCase = False
        Me.txtToNo.EnforceNormalCase = False
        Me.txtToNo.EnforceUpperCase = False
        Me.txtToNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToNo.HasAssociateLabel = False
        Me.txtToNo.Location = New System.Drawing.Point(228, 3)
        Me.txtToNo.MaxLength = 6
        Me.txtToNo.MoneyPrecision = 2
        Me.txtToNo.Name = "txtToNo"
        Me.txtToNo.Size = New System.Drawing.Size(51, 21)
        Me.txtToNo.TabIndex = 1
        '
        'qdtFromDate
        '
        Me.qdtFromDate.AssociateLabel = Nothing
        Me.qdtFromDate.AssociateLabelAutoSize = False
        Me.qdtFromDate.AssociateLabelHighlightOnFocus = False
        Me.qdtFromDate.AssociateLabelPadding = 0
        Me.qdtFromDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.clpLeft
        Me.qdtFromDate.AssociateLabelText = Nothing
        Me.qdtFromDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtFromDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtFromDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.dteTodayIfErrorOrCleared
        Me.qdtFromDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.dtpCustom
        Me.qdtFromDate.Editable = True
        Me.qdtFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtFromDate.HasAssociateLabel = False
        Me.qdtFromDate.Location = New System.Drawing.Point(308, 3)
        Me.qdtFromDate.Name = "qdtFromDate"
        Me.qdtFromDate.Size = New System.Drawing.Size(83, 20)
        Me.qdtFromDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.qdtspcClassic
        Me.qdtFromDate.TabIndex = 2
        Me.qdtFromDate.TabStop = False
        Me.qdtFromDate.Value = New Date(2008, 6, 30, 0, 0, 0, 0)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbTransaction})
        Me.ToolStrip1.Location = New System.Drawing.Point(510, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(41, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbTransaction
        '
        Me.tsbTransaction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTransaction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMoveToTop, Me.tsmMoveUp, Me.tsmTransactionType, Me.tsmMoveDown, Me.tsmMoveToBottom})
        Me.tsbTransaction.Image = CType(resources.GetObject("tsbTransaction.Image"), System.Drawing.Image)
        Me.tsbTransaction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTransaction.Name = "tsbTransaction"
        Me.tsbTransaction.Size = New System.Drawing.Size(29, 22)
        Me.tsbTransaction.Text = "Options"
        '
        'tsmMoveToTop
        '
        Me.tsmMoveToTop.Name = "tsmMoveToTop"
        Me.tsmMoveToTop.ShortcutKeyDisplayString = "Shift+Ctrl+Up"
        Me.tsmMoveToTop.Size = New System.Drawing.Size(250, 22)
        Me.tsmMoveToTop.Tag = "--"
        Me.tsmMoveToTop.Text = "Move to top"
        '
        'tsmMoveUp
        '
        Me.tsmMoveUp.Name = "tsmMoveUp"
        Me.tsmMoveUp.ShortcutKeyDisplayString = "Alt+Up"
        Me.tsmMoveUp.Size = New System.Drawing.Size(250, 22)
        Me.tsmMoveUp.Tag = "-"
        Me.tsmMoveUp.Text = "Move up"
        '
        'tsmTransactionType
        '
        Me.tsmTransactionType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNone, Me.tsmIssues, Me.tsmCredits, Me.tsmBackIssues, Me.tsmCancelledIssues, Me.tsmStoresOrders, Me.tsmBackorders, Me.tsmStoresReceipts, Me.tsmAdjustments})
        Me.tsmTransactionType.Name = "tsmTransactionType"
        Me.tsmTransactionType.Size = New System.Drawing.Size(250, 22)
        Me.tsmTransactionType.Text = "Transaction type"
        '
        'tsmNone
        '
        Me.tsmNone.Name = "tsmNone"
        Me.tsmNone.ShortcutKeyDisplayString = "Ctrl+Del"
        Me.tsmNone.Size = New System.Drawing.Size(175, 22)
        Me.tsmNone.Text = "[None]"
        '
        'tsmIssues
        '
        Me.tsmIssues.Name = "tsmIssues"
        Me.tsmIssues.ShortcutKeyDisplayString = "I"
        Me.tsmIssues.Size = New System.Drawing.Size(175, 22)
        Me.tsmIssues.Tag = "IS"
        Me.tsmIssues.Text = "Issues"
        '
        'tsmCredits
        '
        Me.tsmCredits.Name = "tsmCredits"
        Me.tsmCredits.ShortcutKeyDisplayString = "C"
        Me.tsmCredits.Size = New System.Drawing.Size(175, 22)
        Me.tsmCredits.Tag = "CR"
        Me.tsmCredits.Text = "Credits"
        '
        'tsmBackIssues
        '
        Me.tsmBackIssues.Name = "tsmBackIssues"
        Me.tsmBackIssues.ShortcutKeyDisplayString = "B"
        Me.tsmBackIssues.Size = New System.Drawing.Size(175, 22)
        Me.tsmBackIssues.Tag = "BI"
        Me.tsmBackIssues.Text = "Back issues"
        '
        'tsmCancelledIssues
        '
        Me.tsmCancelledIssues.Name = "tsmCancelledIssues"
        Me.tsmCancelledIssues.ShortcutKeyDisplayString = "L"
        Me.tsmCancelledIssues.Size = New System.Drawing.Size(175, 22)
        Me.tsmCancelledIssues.Tag = "CA"
        Me.tsmCancelledIssues.Text = "Cancelled issues"
        '
        'tsmStoresOrders
        '
        Me.tsmStoresOrders.Name = "tsmStoresOrders"
        Me.tsmStoresOrders.ShortcutKeyDisplayString = "O"
        Me.tsmStoresOrders.Size = New System.Drawing.Size(175, 22)
        Me.tsmStoresOrders.Tag = "OR"
        Me.tsmStoresOrders.Text = "Stores orders"
        '
        'tsmBackorders
        '
        Me.tsmBackorders.Name = "tsmBackorders"
        Me.tsmBackorders.ShortcutKeyDisplayString = "K"
        Me.tsmBackorders.Size = New System.Drawing.Size(175, 22)
        Me.tsmBackorders.Tag = "BO"
        Me.tsmBackorders.Text = "Backorders"
        '
        'tsmStoresReceipts
        '
        Me.tsmStoresReceipts.Name = "tsmStoresReceipts"
        Me.tsmStoresReceipts.ShortcutKeyDisplayString = "R"
        Me.tsmStoresReceipts.Size = New System.Drawing.Size(175, 22)
        Me.tsmStoresReceipts.Tag = "RE"
        Me.tsmStoresReceipts.Text = "Stores receipts"
        '
        'tsmAdjustments
        '
        Me.tsmAdjustments.Name = "tsmAdjustments"
        Me.tsmAdjustments.ShortcutKeyDisplayString = "A"
        Me.tsmAdjustments.Size = New System.Drawing.Size(175, 22)
        Me.tsmAdjustments.Tag = "AD"
        Me.tsmAdjustments.Text = "Adjustments"
        '
        'tsmMoveDown
        '
        Me.tsmMoveDown.Name = "tsmMoveDown"
        Me.tsmMoveDown.ShortcutKeyDisplayString = "Alt+Down"
        Me.tsmMoveDown.Size = New System.Drawing.Size(250, 22)
        Me.tsmMoveDown.Tag = "+"
        Me.tsmMoveDown.Text = "Move down"
        '
        'tsmMoveToBottom
        '
        Me.tsmMoveToBottom.Name = "tsmMoveToBottom"
        Me.tsmMoveToBottom.ShortcutKeyDisplayString = "Shift+Ctrl+Down"
        Me.tsmMoveToBottom.Size = New System.Drawing.Size(250, 22)
        Me.tsmMoveToBottom.Tag = "++"
        Me.tsmMoveToBottom.Text = "Move to bottom"
        '
        'ucTrackingTrans
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlContainer)
        Me.MaximumSize = New System.Drawing.Size(553, 27)
        Me.MinimumSize = New System.Drawing.Size(553, 27)
        Me.Name = "ucTrackingTrans"
        Me.Size = New System.Drawing.Size(553, 27)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlContainer As TELTANORSystem.GUI.Controls.TELTANORPanel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbTransaction As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmMoveToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTransactionType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCredits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBackIssues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCancelledIssues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmStoresOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBackorders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmStoresReceipts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAdjustments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveToBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFromNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtFromDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdtToDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents txtToNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblTrans As Label
    Friend WithEvents tsmIssues As System.Windows.Forms.ToolStripMenuItem
End Class
