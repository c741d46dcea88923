Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtJournal = New System.Windows.Forms.RichTextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.btnBeginDeposit = New System.Windows.Forms.Button
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.txtDeposit = New System.Windows.Forms.TextBox
        Me.txtChange = New System.Windows.Forms.TextBox
        Me.txtGuidance = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnReturnDeposit = New System.Windows.Forms.Button
        Me.txtNoteStatus = New System.Windows.Forms.TextBox
        Me.txtCoinStatus = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.AdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReplenishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IFReplenishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IFRUnlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IFREndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IFRCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CollectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CollectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllRCWEXITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllRCWCOFBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CollectSurplusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SurRCWEXITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SurRCWCOFBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CollectVerificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TurnOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RebootToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RBWLockUnitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RCWLockUnitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnlockRCWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LockRCWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNoteWarnLabel4 = New System.Windows.Forms.TextBox
        Me.txtNoteWarnLabel3 = New System.Windows.Forms.TextBox
        Me.txtNoteWarnLabel2 = New System.Windows.Forms.TextBox
        Me.txtNoteWarnLabel1 = New System.Windows.Forms.TextBox
        Me.txtNoteValue4 = New System.Windows.Forms.TextBox
        Me.txtNoteLabel4 = New System.Windows.Forms.TextBox
        Me.txtNoteValue3 = New System.Windows.Forms.TextBox
        Me.txtNoteLabel3 = New System.Windows.Forms.TextBox
        Me.txtNoteValue2 = New System.Windows.Forms.TextBox
        Me.txtNoteLabel2 = New System.Windows.Forms.TextBox
        Me.txtNoteValue1 = New System.Windows.Forms.TextBox
        Me.txtNoteLabel1 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtCoinWarnLabel9 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel8 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel7 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel6 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel5 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel4 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel3 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel2 = New System.Windows.Forms.TextBox
        Me.txtCoinWarnLabel1 = New System.Windows.Forms.TextBox
        Me.txtCoinValue9 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel9 = New System.Windows.Forms.TextBox
        Me.txtCoinValue8 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel8 = New System.Windows.Forms.TextBox
        Me.txtCoinValue7 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel7 = New System.Windows.Forms.TextBox
        Me.txtCoinValue6 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel6 = New System.Windows.Forms.TextBox
        Me.txtCoinValue5 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel5 = New System.Windows.Forms.TextBox
        Me.txtCoinValue4 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel4 = New System.Windows.Forms.TextBox
        Me.txtCoinValue3 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel3 = New System.Windows.Forms.TextBox
        Me.txtCoinValue2 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel2 = New System.Windows.Forms.TextBox
        Me.txtCoinValue1 = New System.Windows.Forms.TextBox
        Me.txtCoinLabel1 = New System.Windows.Forms.TextBox
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker
        Me.btnFixSales = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.txtMOtherValue = New System.Windows.Forms.TextBox
        Me.btnManualSet = New System.Windows.Forms.Button
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.txtMCouponValue = New System.Windows.Forms.TextBox
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.txtMCheckValue = New System.Windows.Forms.TextBox
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.txtMCreditValue = New System.Windows.Forms.TextBox
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.txtMCoinValue8 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel8 = New System.Windows.Forms.TextBox
        Me.txtMCoinValue7 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel7 = New System.Windows.Forms.TextBox
        Me.txtMCoinValue6 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel6 = New System.Windows.Forms.TextBox
        Me.txtMCoinValue5 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel5 = New System.Windows.Forms.TextBox
        Me.txtMCoinValue4 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel4 = New System.Windows.Forms.TextBox
        Me.txtMCoinValue3 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel3 = New System.Windows.Forms.TextBox
        Me.txtMCoinValue2 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel2 = New System.Windows.Forms.TextBox
        Me.txtMCoinValue1 = New System.Windows.Forms.TextBox
        Me.txtMCoinLabel1 = New System.Windows.Forms.TextBox
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.txtMNoteValue7 = New System.Windows.Forms.TextBox
        Me.txtMNoteLabel7 = New System.Windows.Forms.TextBox
        Me.txtMNoteValue6 = New System.Windows.Forms.TextBox
        Me.txtMNoteLabel6 = New System.Windows.Forms.TextBox
        Me.txtMNoteValue5 = New System.Windows.Forms.TextBox
        Me.txtMNoteLabel5 = New System.Windows.Forms.TextBox
        Me.txtMNoteValue4 = New System.Windows.Forms.TextBox
        Me.txtMNoteLabel4 = New System.Windows.Forms.TextBox
        Me.txtMNoteValue3 = New System.Windows.Forms.TextBox
        Me.txtMNoteLabel3 = New System.Windows.Forms.TextBox
        Me.txtMNoteValue2 = New System.Windows.Forms.TextBox
        Me.txtMNoteLabel2 = New System.Windows.Forms.TextBox
        Me.txtMNoteValue1 = New System.Windows.Forms.TextBox
        Me.txtMNoteLabel1 = New System.Windows.Forms.TextBox
        Me.txtStatusDisp = New System.Windows.Forms.TextBox
        Me.txtStatusEmp = New System.Windows.Forms.TextBox
        Me.txtStatusNemp = New System.Windows.Forms.TextBox
        Me.txtStatusExist = New System.Windows.Forms.TextBox
        Me.txtStatusNful = New System.Windows.Forms.TextBox
        Me.txtStatusFul = New System.Windows.Forms.TextBox
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtJournal
        '
        Me.txtJournal.BackColor = System.Drawing.SystemColors.Window
        Me.txtJournal.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJournal.Location = New System.Drawing.Point(12, 27)
        Me.txtJournal.Name = "txtJournal"
        Me.txtJournal.ReadOnly = True
        Me.txtJournal.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtJournal.Size = New System.Drawing.Size(285, 305)
        Me.txtJournal.TabIndex = 1
        Me.txtJournal.TabStop = False
        Me.txtJournal.Text = ""
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.Location = New System.Drawing.Point(359, 54)
        Me.lblName.MaximumSize = New System.Drawing.Size(200, 23)
        Me.lblName.MinimumSize = New System.Drawing.Size(200, 23)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblName.Size = New System.Drawing.Size(200, 23)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'btnBeginDeposit
        '
        Me.btnBeginDeposit.Enabled = False
        Me.btnBeginDeposit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBeginDeposit.Location = New System.Drawing.Point(462, 109)
        Me.btnBeginDeposit.Name = "btnBeginDeposit"
        Me.btnBeginDeposit.Size = New System.Drawing.Size(97, 38)
        Me.btnBeginDeposit.TabIndex = 5
        Me.btnBeginDeposit.Text = "Start"
        Me.btnBeginDeposit.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.Green
        Me.txtTotal.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTotal.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.txtTotal.Location = New System.Drawing.Point(300, 164)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(259, 55)
        Me.txtTotal.TabIndex = 0
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "19,999"
        '
        'txtNumber
        '
        Me.txtNumber.Enabled = False
        Me.txtNumber.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNumber.Location = New System.Drawing.Point(359, 28)
        Me.txtNumber.MaximumSize = New System.Drawing.Size(200, 23)
        Me.txtNumber.MinimumSize = New System.Drawing.Size(200, 23)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNumber.Size = New System.Drawing.Size(200, 23)
        Me.txtNumber.TabIndex = 2
        Me.txtNumber.Text = "Number"
        '
        'txtAmount
        '
        Me.txtAmount.Enabled = False
        Me.txtAmount.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(359, 80)
        Me.txtAmount.MaximumSize = New System.Drawing.Size(200, 23)
        Me.txtAmount.MinimumSize = New System.Drawing.Size(200, 23)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(200, 23)
        Me.txtAmount.TabIndex = 3
        Me.txtAmount.Text = "Amount"
        '
        'txtDeposit
        '
        Me.txtDeposit.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeposit.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDeposit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDeposit.Location = New System.Drawing.Point(412, 225)
        Me.txtDeposit.Name = "txtDeposit"
        Me.txtDeposit.ReadOnly = True
        Me.txtDeposit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDeposit.Size = New System.Drawing.Size(147, 31)
        Me.txtDeposit.TabIndex = 0
        Me.txtDeposit.TabStop = False
        Me.txtDeposit.Text = "19,999"
        '
        'txtChange
        '
        Me.txtChange.BackColor = System.Drawing.SystemColors.Window
        Me.txtChange.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtChange.Location = New System.Drawing.Point(412, 262)
        Me.txtChange.Name = "txtChange"
        Me.txtChange.ReadOnly = True
        Me.txtChange.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtChange.Size = New System.Drawing.Size(147, 31)
        Me.txtChange.TabIndex = 0
        Me.txtChange.TabStop = False
        Me.txtChange.Text = "19,999"
        '
        'txtGuidance
        '
        Me.txtGuidance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGuidance.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGuidance.Location = New System.Drawing.Point(12, 343)
        Me.txtGuidance.MaximumSize = New System.Drawing.Size(600, 23)
        Me.txtGuidance.MinimumSize = New System.Drawing.Size(200, 23)
        Me.txtGuidance.Name = "txtGuidance"
        Me.txtGuidance.ReadOnly = True
        Me.txtGuidance.Size = New System.Drawing.Size(200, 23)
        Me.txtGuidance.TabIndex = 0
        Me.txtGuidance.TabStop = False
        Me.txtGuidance.Text = "Message"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(300, 235)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cash"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(300, 272)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Change"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(300, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(42, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Total"
        '
        'txtCount
        '
        Me.txtCount.Enabled = False
        Me.txtCount.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCount.Location = New System.Drawing.Point(359, 117)
        Me.txtCount.MaximumSize = New System.Drawing.Size(200, 23)
        Me.txtCount.MinimumSize = New System.Drawing.Size(88, 23)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCount.Size = New System.Drawing.Size(88, 23)
        Me.txtCount.TabIndex = 4
        Me.txtCount.Text = "Count"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(300, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Count"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(300, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(45, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Value"
        '
        'btnReturnDeposit
        '
        Me.btnReturnDeposit.Enabled = False
        Me.btnReturnDeposit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReturnDeposit.Location = New System.Drawing.Point(300, 299)
        Me.btnReturnDeposit.Name = "btnReturnDeposit"
        Me.btnReturnDeposit.Size = New System.Drawing.Size(76, 38)
        Me.btnReturnDeposit.TabIndex = 6
        Me.btnReturnDeposit.Text = "Return"
        Me.btnReturnDeposit.UseVisualStyleBackColor = True
        '
        'txtNoteStatus
        '
        Me.txtNoteStatus.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtNoteStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoteStatus.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteStatus.Location = New System.Drawing.Point(229, 343)
        Me.txtNoteStatus.Name = "txtNoteStatus"
        Me.txtNoteStatus.ReadOnly = True
        Me.txtNoteStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteStatus.Size = New System.Drawing.Size(330, 23)
        Me.txtNoteStatus.TabIndex = 0
        Me.txtNoteStatus.TabStop = False
        Me.txtNoteStatus.Text = "NearEmpty"
        Me.txtNoteStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCoinStatus
        '
        Me.txtCoinStatus.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtCoinStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoinStatus.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinStatus.Location = New System.Drawing.Point(229, 372)
        Me.txtCoinStatus.Name = "txtCoinStatus"
        Me.txtCoinStatus.ReadOnly = True
        Me.txtCoinStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinStatus.Size = New System.Drawing.Size(330, 23)
        Me.txtCoinStatus.TabIndex = 0
        Me.txtCoinStatus.TabStop = False
        Me.txtCoinStatus.Text = "NearFull"
        Me.txtCoinStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdminToolStripMenuItem, Me.MaintenanceToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(569, 26)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AdminToolStripMenuItem
        '
        Me.AdminToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReplenishToolStripMenuItem, Me.IFReplenishToolStripMenuItem, Me.CollectToolStripMenuItem})
        Me.AdminToolStripMenuItem.Name = "AdminToolStripMenuItem"
        Me.AdminToolStripMenuItem.Size = New System.Drawing.Size(57, 22)
        Me.AdminToolStripMenuItem.Text = "Admin"
        '
        'ReplenishToolStripMenuItem
        '
        Me.ReplenishToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.EndToolStripMenuItem, Me.CancelToolStripMenuItem})
        Me.ReplenishToolStripMenuItem.Name = "ReplenishToolStripMenuItem"
        Me.ReplenishToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ReplenishToolStripMenuItem.Text = "Replenish from Entrance"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StartToolStripMenuItem.Text = "Start"
        '
        'EndToolStripMenuItem
        '
        Me.EndToolStripMenuItem.Name = "EndToolStripMenuItem"
        Me.EndToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EndToolStripMenuItem.Text = "End"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'IFReplenishToolStripMenuItem
        '
        Me.IFReplenishToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IFRUnlockToolStripMenuItem, Me.IFREndToolStripMenuItem, Me.IFRCancelToolStripMenuItem})
        Me.IFReplenishToolStripMenuItem.Name = "IFReplenishToolStripMenuItem"
        Me.IFReplenishToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.IFReplenishToolStripMenuItem.Text = "Replenish from Cassette"
        '
        'IFRUnlockToolStripMenuItem
        '
        Me.IFRUnlockToolStripMenuItem.Name = "IFRUnlockToolStripMenuItem"
        Me.IFRUnlockToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.IFRUnlockToolStripMenuItem.Text = "Unlock and Start"
        '
        'IFREndToolStripMenuItem
        '
        Me.IFREndToolStripMenuItem.Name = "IFREndToolStripMenuItem"
        Me.IFREndToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.IFREndToolStripMenuItem.Text = "End"
        '
        'IFRCancelToolStripMenuItem
        '
        Me.IFRCancelToolStripMenuItem.Name = "IFRCancelToolStripMenuItem"
        Me.IFRCancelToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.IFRCancelToolStripMenuItem.Text = "Cancel"
        '
        'CollectToolStripMenuItem
        '
        Me.CollectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CollectAllToolStripMenuItem, Me.CollectSurplusToolStripMenuItem, Me.CollectVerificationToolStripMenuItem})
        Me.CollectToolStripMenuItem.Name = "CollectToolStripMenuItem"
        Me.CollectToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.CollectToolStripMenuItem.Text = "Collect"
        '
        'CollectAllToolStripMenuItem
        '
        Me.CollectAllToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllRCWEXITToolStripMenuItem, Me.AllRCWCOFBToolStripMenuItem})
        Me.CollectAllToolStripMenuItem.Name = "CollectAllToolStripMenuItem"
        Me.CollectAllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CollectAllToolStripMenuItem.Text = "All"
        '
        'AllRCWEXITToolStripMenuItem
        '
        Me.AllRCWEXITToolStripMenuItem.Name = "AllRCWEXITToolStripMenuItem"
        Me.AllRCWEXITToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AllRCWEXITToolStripMenuItem.Text = "RCW EXIT"
        '
        'AllRCWCOFBToolStripMenuItem
        '
        Me.AllRCWCOFBToolStripMenuItem.Name = "AllRCWCOFBToolStripMenuItem"
        Me.AllRCWCOFBToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AllRCWCOFBToolStripMenuItem.Text = "RCW COFB"
        '
        'CollectSurplusToolStripMenuItem
        '
        Me.CollectSurplusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SurRCWEXITToolStripMenuItem, Me.SurRCWCOFBToolStripMenuItem})
        Me.CollectSurplusToolStripMenuItem.Name = "CollectSurplusToolStripMenuItem"
        Me.CollectSurplusToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CollectSurplusToolStripMenuItem.Text = "Surplus"
        '
        'SurRCWEXITToolStripMenuItem
        '
        Me.SurRCWEXITToolStripMenuItem.Name = "SurRCWEXITToolStripMenuItem"
        Me.SurRCWEXITToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SurRCWEXITToolStripMenuItem.Text = "RCW EXIT"
        '
        'SurRCWCOFBToolStripMenuItem
        '
        Me.SurRCWCOFBToolStripMenuItem.Name = "SurRCWCOFBToolStripMenuItem"
        Me.SurRCWCOFBToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SurRCWCOFBToolStripMenuItem.Text = "RCW COFB"
        '
        'CollectVerificationToolStripMenuItem
        '
        Me.CollectVerificationToolStripMenuItem.Name = "CollectVerificationToolStripMenuItem"
        Me.CollectVerificationToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CollectVerificationToolStripMenuItem.Text = "Verification"
        '
        'MaintenanceToolStripMenuItem
        '
        Me.MaintenanceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetToolStripMenuItem, Me.TurnOffToolStripMenuItem, Me.RebootToolStripMenuItem, Me.RBWLockUnitToolStripMenuItem, Me.RCWLockUnitToolStripMenuItem})
        Me.MaintenanceToolStripMenuItem.Name = "MaintenanceToolStripMenuItem"
        Me.MaintenanceToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.MaintenanceToolStripMenuItem.Text = "Maintenance"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ResetToolStripMenuItem.Text = "Reset"
        '
        'TurnOffToolStripMenuItem
        '
        Me.TurnOffToolStripMenuItem.Name = "TurnOffToolStripMenuItem"
        Me.TurnOffToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.TurnOffToolStripMenuItem.Text = "Turn Off"
        '
        'RebootToolStripMenuItem
        '
        Me.RebootToolStripMenuItem.Name = "RebootToolStripMenuItem"
        Me.RebootToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.RebootToolStripMenuItem.Text = "Reboot"
        '
        'RBWLockUnitToolStripMenuItem
        '
        Me.RBWLockUnitToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnlockToolStripMenuItem, Me.LockToolStripMenuItem})
        Me.RBWLockUnitToolStripMenuItem.Name = "RBWLockUnitToolStripMenuItem"
        Me.RBWLockUnitToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.RBWLockUnitToolStripMenuItem.Text = "RBW Lock Unit"
        '
        'UnlockToolStripMenuItem
        '
        Me.UnlockToolStripMenuItem.Name = "UnlockToolStripMenuItem"
        Me.UnlockToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.UnlockToolStripMenuItem.Text = "Unlock"
        '
        'LockToolStripMenuItem
        '
        Me.LockToolStripMenuItem.Name = "LockToolStripMenuItem"
        Me.LockToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.LockToolStripMenuItem.Text = "Lock"
        '
        'RCWLockUnitToolStripMenuItem
        '
        Me.RCWLockUnitToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnlockRCWToolStripMenuItem, Me.LockRCWToolStripMenuItem})
        Me.RCWLockUnitToolStripMenuItem.Name = "RCWLockUnitToolStripMenuItem"
        Me.RCWLockUnitToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.RCWLockUnitToolStripMenuItem.Text = "RCW Lock Unit"
        '
        'UnlockRCWToolStripMenuItem
        '
        Me.UnlockRCWToolStripMenuItem.Name = "UnlockRCWToolStripMenuItem"
        Me.UnlockRCWToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.UnlockRCWToolStripMenuItem.Text = "Unlock"
        '
        'LockRCWToolStripMenuItem
        '
        Me.LockRCWToolStripMenuItem.Name = "LockRCWToolStripMenuItem"
        Me.LockRCWToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.LockRCWToolStripMenuItem.Text = "Lock"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel4)
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel3)
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel2)
        Me.GroupBox1.Controls.Add(Me.txtNoteWarnLabel1)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue4)
        Me.GroupBox1.Controls.Add(Me.txtNoteLabel4)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue3)
        Me.GroupBox1.Controls.Add(Me.txtNoteLabel3)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue2)
        Me.GroupBox1.Controls.Add(Me.txtNoteLabel2)
        Me.GroupBox1.Controls.Add(Me.txtNoteValue1)
        Me.GroupBox1.Controls.Add(Me.txtNoteLabel1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 414)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(180, 76)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Note"
        '
        'txtNoteWarnLabel4
        '
        Me.txtNoteWarnLabel4.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel4.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel4.Location = New System.Drawing.Point(133, 55)
        Me.txtNoteWarnLabel4.Name = "txtNoteWarnLabel4"
        Me.txtNoteWarnLabel4.ReadOnly = True
        Me.txtNoteWarnLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel4.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteWarnLabel4.TabIndex = 0
        Me.txtNoteWarnLabel4.TabStop = False
        Me.txtNoteWarnLabel4.Text = "！"
        Me.txtNoteWarnLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteWarnLabel4.Visible = False
        '
        'txtNoteWarnLabel3
        '
        Me.txtNoteWarnLabel3.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel3.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel3.Location = New System.Drawing.Point(92, 55)
        Me.txtNoteWarnLabel3.Name = "txtNoteWarnLabel3"
        Me.txtNoteWarnLabel3.ReadOnly = True
        Me.txtNoteWarnLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel3.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteWarnLabel3.TabIndex = 0
        Me.txtNoteWarnLabel3.TabStop = False
        Me.txtNoteWarnLabel3.Text = "！"
        Me.txtNoteWarnLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteWarnLabel3.Visible = False
        '
        'txtNoteWarnLabel2
        '
        Me.txtNoteWarnLabel2.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel2.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel2.Location = New System.Drawing.Point(51, 55)
        Me.txtNoteWarnLabel2.Name = "txtNoteWarnLabel2"
        Me.txtNoteWarnLabel2.ReadOnly = True
        Me.txtNoteWarnLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel2.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteWarnLabel2.TabIndex = 0
        Me.txtNoteWarnLabel2.TabStop = False
        Me.txtNoteWarnLabel2.Text = "！"
        Me.txtNoteWarnLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteWarnLabel2.Visible = False
        '
        'txtNoteWarnLabel1
        '
        Me.txtNoteWarnLabel1.BackColor = System.Drawing.Color.Red
        Me.txtNoteWarnLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteWarnLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteWarnLabel1.ForeColor = System.Drawing.Color.White
        Me.txtNoteWarnLabel1.Location = New System.Drawing.Point(10, 55)
        Me.txtNoteWarnLabel1.Name = "txtNoteWarnLabel1"
        Me.txtNoteWarnLabel1.ReadOnly = True
        Me.txtNoteWarnLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteWarnLabel1.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteWarnLabel1.TabIndex = 0
        Me.txtNoteWarnLabel1.TabStop = False
        Me.txtNoteWarnLabel1.Text = "！"
        Me.txtNoteWarnLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteWarnLabel1.Visible = False
        '
        'txtNoteValue4
        '
        Me.txtNoteValue4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue4.Location = New System.Drawing.Point(133, 32)
        Me.txtNoteValue4.Name = "txtNoteValue4"
        Me.txtNoteValue4.ReadOnly = True
        Me.txtNoteValue4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue4.Size = New System.Drawing.Size(35, 19)
        Me.txtNoteValue4.TabIndex = 0
        Me.txtNoteValue4.TabStop = False
        Me.txtNoteValue4.Text = "1"
        Me.txtNoteValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteValue4.Visible = False
        '
        'txtNoteLabel4
        '
        Me.txtNoteLabel4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteLabel4.Location = New System.Drawing.Point(133, 18)
        Me.txtNoteLabel4.Name = "txtNoteLabel4"
        Me.txtNoteLabel4.ReadOnly = True
        Me.txtNoteLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteLabel4.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteLabel4.TabIndex = 0
        Me.txtNoteLabel4.TabStop = False
        Me.txtNoteLabel4.Text = "1"
        Me.txtNoteLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteLabel4.Visible = False
        '
        'txtNoteValue3
        '
        Me.txtNoteValue3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue3.Location = New System.Drawing.Point(92, 32)
        Me.txtNoteValue3.Name = "txtNoteValue3"
        Me.txtNoteValue3.ReadOnly = True
        Me.txtNoteValue3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue3.Size = New System.Drawing.Size(35, 19)
        Me.txtNoteValue3.TabIndex = 0
        Me.txtNoteValue3.TabStop = False
        Me.txtNoteValue3.Text = "1"
        Me.txtNoteValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteValue3.Visible = False
        '
        'txtNoteLabel3
        '
        Me.txtNoteLabel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteLabel3.Location = New System.Drawing.Point(92, 18)
        Me.txtNoteLabel3.Name = "txtNoteLabel3"
        Me.txtNoteLabel3.ReadOnly = True
        Me.txtNoteLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteLabel3.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteLabel3.TabIndex = 0
        Me.txtNoteLabel3.TabStop = False
        Me.txtNoteLabel3.Text = "1"
        Me.txtNoteLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteLabel3.Visible = False
        '
        'txtNoteValue2
        '
        Me.txtNoteValue2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue2.Location = New System.Drawing.Point(51, 32)
        Me.txtNoteValue2.Name = "txtNoteValue2"
        Me.txtNoteValue2.ReadOnly = True
        Me.txtNoteValue2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue2.Size = New System.Drawing.Size(35, 19)
        Me.txtNoteValue2.TabIndex = 0
        Me.txtNoteValue2.TabStop = False
        Me.txtNoteValue2.Text = "1"
        Me.txtNoteValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteValue2.Visible = False
        '
        'txtNoteLabel2
        '
        Me.txtNoteLabel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteLabel2.Location = New System.Drawing.Point(51, 18)
        Me.txtNoteLabel2.Name = "txtNoteLabel2"
        Me.txtNoteLabel2.ReadOnly = True
        Me.txtNoteLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteLabel2.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteLabel2.TabIndex = 0
        Me.txtNoteLabel2.TabStop = False
        Me.txtNoteLabel2.Text = "1"
        Me.txtNoteLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteLabel2.Visible = False
        '
        'txtNoteValue1
        '
        Me.txtNoteValue1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteValue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteValue1.Location = New System.Drawing.Point(10, 32)
        Me.txtNoteValue1.Name = "txtNoteValue1"
        Me.txtNoteValue1.ReadOnly = True
        Me.txtNoteValue1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteValue1.Size = New System.Drawing.Size(35, 19)
        Me.txtNoteValue1.TabIndex = 0
        Me.txtNoteValue1.TabStop = False
        Me.txtNoteValue1.Text = "1"
        Me.txtNoteValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteValue1.Visible = False
        '
        'txtNoteLabel1
        '
        Me.txtNoteLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNoteLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNoteLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNoteLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNoteLabel1.Location = New System.Drawing.Point(10, 18)
        Me.txtNoteLabel1.Name = "txtNoteLabel1"
        Me.txtNoteLabel1.ReadOnly = True
        Me.txtNoteLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNoteLabel1.Size = New System.Drawing.Size(35, 12)
        Me.txtNoteLabel1.TabIndex = 0
        Me.txtNoteLabel1.TabStop = False
        Me.txtNoteLabel1.Text = "1"
        Me.txtNoteLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoteLabel1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel9)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel8)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel7)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel6)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel5)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel4)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel3)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel2)
        Me.GroupBox2.Controls.Add(Me.txtCoinWarnLabel1)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue9)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel9)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue8)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel8)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue7)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel7)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue6)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel6)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue5)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel5)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue4)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel4)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue3)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel3)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue2)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel2)
        Me.GroupBox2.Controls.Add(Me.txtCoinValue1)
        Me.GroupBox2.Controls.Add(Me.txtCoinLabel1)
        Me.GroupBox2.Location = New System.Drawing.Point(186, 414)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(383, 76)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Coin"
        '
        'txtCoinWarnLabel9
        '
        Me.txtCoinWarnLabel9.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel9.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel9.Location = New System.Drawing.Point(338, 55)
        Me.txtCoinWarnLabel9.Name = "txtCoinWarnLabel9"
        Me.txtCoinWarnLabel9.ReadOnly = True
        Me.txtCoinWarnLabel9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel9.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel9.TabIndex = 0
        Me.txtCoinWarnLabel9.TabStop = False
        Me.txtCoinWarnLabel9.Text = "！"
        Me.txtCoinWarnLabel9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel9.Visible = False
        '
        'txtCoinWarnLabel8
        '
        Me.txtCoinWarnLabel8.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel8.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel8.Location = New System.Drawing.Point(297, 55)
        Me.txtCoinWarnLabel8.Name = "txtCoinWarnLabel8"
        Me.txtCoinWarnLabel8.ReadOnly = True
        Me.txtCoinWarnLabel8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel8.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel8.TabIndex = 0
        Me.txtCoinWarnLabel8.TabStop = False
        Me.txtCoinWarnLabel8.Text = "！"
        Me.txtCoinWarnLabel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel8.Visible = False
        '
        'txtCoinWarnLabel7
        '
        Me.txtCoinWarnLabel7.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel7.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel7.Location = New System.Drawing.Point(256, 55)
        Me.txtCoinWarnLabel7.Name = "txtCoinWarnLabel7"
        Me.txtCoinWarnLabel7.ReadOnly = True
        Me.txtCoinWarnLabel7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel7.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel7.TabIndex = 0
        Me.txtCoinWarnLabel7.TabStop = False
        Me.txtCoinWarnLabel7.Text = "！"
        Me.txtCoinWarnLabel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel7.Visible = False
        '
        'txtCoinWarnLabel6
        '
        Me.txtCoinWarnLabel6.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel6.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel6.Location = New System.Drawing.Point(215, 55)
        Me.txtCoinWarnLabel6.Name = "txtCoinWarnLabel6"
        Me.txtCoinWarnLabel6.ReadOnly = True
        Me.txtCoinWarnLabel6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel6.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel6.TabIndex = 0
        Me.txtCoinWarnLabel6.TabStop = False
        Me.txtCoinWarnLabel6.Text = "！"
        Me.txtCoinWarnLabel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel6.Visible = False
        '
        'txtCoinWarnLabel5
        '
        Me.txtCoinWarnLabel5.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel5.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel5.Location = New System.Drawing.Point(174, 55)
        Me.txtCoinWarnLabel5.Name = "txtCoinWarnLabel5"
        Me.txtCoinWarnLabel5.ReadOnly = True
        Me.txtCoinWarnLabel5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel5.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel5.TabIndex = 0
        Me.txtCoinWarnLabel5.TabStop = False
        Me.txtCoinWarnLabel5.Text = "！"
        Me.txtCoinWarnLabel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel5.Visible = False
        '
        'txtCoinWarnLabel4
        '
        Me.txtCoinWarnLabel4.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel4.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel4.Location = New System.Drawing.Point(133, 55)
        Me.txtCoinWarnLabel4.Name = "txtCoinWarnLabel4"
        Me.txtCoinWarnLabel4.ReadOnly = True
        Me.txtCoinWarnLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel4.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel4.TabIndex = 0
        Me.txtCoinWarnLabel4.TabStop = False
        Me.txtCoinWarnLabel4.Text = "！"
        Me.txtCoinWarnLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel4.Visible = False
        '
        'txtCoinWarnLabel3
        '
        Me.txtCoinWarnLabel3.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel3.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel3.Location = New System.Drawing.Point(92, 55)
        Me.txtCoinWarnLabel3.Name = "txtCoinWarnLabel3"
        Me.txtCoinWarnLabel3.ReadOnly = True
        Me.txtCoinWarnLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel3.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel3.TabIndex = 0
        Me.txtCoinWarnLabel3.TabStop = False
        Me.txtCoinWarnLabel3.Text = "！"
        Me.txtCoinWarnLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel3.Visible = False
        '
        'txtCoinWarnLabel2
        '
        Me.txtCoinWarnLabel2.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel2.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel2.Location = New System.Drawing.Point(51, 55)
        Me.txtCoinWarnLabel2.Name = "txtCoinWarnLabel2"
        Me.txtCoinWarnLabel2.ReadOnly = True
        Me.txtCoinWarnLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel2.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel2.TabIndex = 0
        Me.txtCoinWarnLabel2.TabStop = False
        Me.txtCoinWarnLabel2.Text = "！"
        Me.txtCoinWarnLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel2.Visible = False
        '
        'txtCoinWarnLabel1
        '
        Me.txtCoinWarnLabel1.BackColor = System.Drawing.Color.Red
        Me.txtCoinWarnLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinWarnLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinWarnLabel1.ForeColor = System.Drawing.Color.White
        Me.txtCoinWarnLabel1.Location = New System.Drawing.Point(10, 55)
        Me.txtCoinWarnLabel1.Name = "txtCoinWarnLabel1"
        Me.txtCoinWarnLabel1.ReadOnly = True
        Me.txtCoinWarnLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinWarnLabel1.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinWarnLabel1.TabIndex = 0
        Me.txtCoinWarnLabel1.TabStop = False
        Me.txtCoinWarnLabel1.Text = "！"
        Me.txtCoinWarnLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinWarnLabel1.Visible = False
        '
        'txtCoinValue9
        '
        Me.txtCoinValue9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue9.Location = New System.Drawing.Point(338, 32)
        Me.txtCoinValue9.Name = "txtCoinValue9"
        Me.txtCoinValue9.ReadOnly = True
        Me.txtCoinValue9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue9.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue9.TabIndex = 0
        Me.txtCoinValue9.TabStop = False
        Me.txtCoinValue9.Text = "1"
        Me.txtCoinValue9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue9.Visible = False
        '
        'txtCoinLabel9
        '
        Me.txtCoinLabel9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel9.Location = New System.Drawing.Point(338, 18)
        Me.txtCoinLabel9.Name = "txtCoinLabel9"
        Me.txtCoinLabel9.ReadOnly = True
        Me.txtCoinLabel9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel9.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel9.TabIndex = 0
        Me.txtCoinLabel9.TabStop = False
        Me.txtCoinLabel9.Text = "1"
        Me.txtCoinLabel9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel9.Visible = False
        '
        'txtCoinValue8
        '
        Me.txtCoinValue8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue8.Location = New System.Drawing.Point(297, 32)
        Me.txtCoinValue8.Name = "txtCoinValue8"
        Me.txtCoinValue8.ReadOnly = True
        Me.txtCoinValue8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue8.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue8.TabIndex = 0
        Me.txtCoinValue8.TabStop = False
        Me.txtCoinValue8.Text = "1"
        Me.txtCoinValue8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue8.Visible = False
        '
        'txtCoinLabel8
        '
        Me.txtCoinLabel8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel8.Location = New System.Drawing.Point(297, 18)
        Me.txtCoinLabel8.Name = "txtCoinLabel8"
        Me.txtCoinLabel8.ReadOnly = True
        Me.txtCoinLabel8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel8.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel8.TabIndex = 0
        Me.txtCoinLabel8.TabStop = False
        Me.txtCoinLabel8.Text = "1"
        Me.txtCoinLabel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel8.Visible = False
        '
        'txtCoinValue7
        '
        Me.txtCoinValue7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue7.Location = New System.Drawing.Point(256, 32)
        Me.txtCoinValue7.Name = "txtCoinValue7"
        Me.txtCoinValue7.ReadOnly = True
        Me.txtCoinValue7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue7.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue7.TabIndex = 0
        Me.txtCoinValue7.TabStop = False
        Me.txtCoinValue7.Text = "1"
        Me.txtCoinValue7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue7.Visible = False
        '
        'txtCoinLabel7
        '
        Me.txtCoinLabel7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel7.Location = New System.Drawing.Point(256, 18)
        Me.txtCoinLabel7.Name = "txtCoinLabel7"
        Me.txtCoinLabel7.ReadOnly = True
        Me.txtCoinLabel7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel7.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel7.TabIndex = 0
        Me.txtCoinLabel7.TabStop = False
        Me.txtCoinLabel7.Text = "1"
        Me.txtCoinLabel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel7.Visible = False
        '
        'txtCoinValue6
        '
        Me.txtCoinValue6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue6.Location = New System.Drawing.Point(215, 32)
        Me.txtCoinValue6.Name = "txtCoinValue6"
        Me.txtCoinValue6.ReadOnly = True
        Me.txtCoinValue6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue6.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue6.TabIndex = 0
        Me.txtCoinValue6.TabStop = False
        Me.txtCoinValue6.Text = "1"
        Me.txtCoinValue6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue6.Visible = False
        '
        'txtCoinLabel6
        '
        Me.txtCoinLabel6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel6.Location = New System.Drawing.Point(215, 18)
        Me.txtCoinLabel6.Name = "txtCoinLabel6"
        Me.txtCoinLabel6.ReadOnly = True
        Me.txtCoinLabel6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel6.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel6.TabIndex = 0
        Me.txtCoinLabel6.TabStop = False
        Me.txtCoinLabel6.Text = "1"
        Me.txtCoinLabel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel6.Visible = False
        '
        'txtCoinValue5
        '
        Me.txtCoinValue5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue5.Location = New System.Drawing.Point(174, 32)
        Me.txtCoinValue5.Name = "txtCoinValue5"
        Me.txtCoinValue5.ReadOnly = True
        Me.txtCoinValue5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue5.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue5.TabIndex = 0
        Me.txtCoinValue5.TabStop = False
        Me.txtCoinValue5.Text = "1"
        Me.txtCoinValue5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue5.Visible = False
        '
        'txtCoinLabel5
        '
        Me.txtCoinLabel5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel5.Location = New System.Drawing.Point(174, 18)
        Me.txtCoinLabel5.Name = "txtCoinLabel5"
        Me.txtCoinLabel5.ReadOnly = True
        Me.txtCoinLabel5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel5.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel5.TabIndex = 0
        Me.txtCoinLabel5.TabStop = False
        Me.txtCoinLabel5.Text = "1"
        Me.txtCoinLabel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel5.Visible = False
        '
        'txtCoinValue4
        '
        Me.txtCoinValue4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue4.Location = New System.Drawing.Point(133, 32)
        Me.txtCoinValue4.Name = "txtCoinValue4"
        Me.txtCoinValue4.ReadOnly = True
        Me.txtCoinValue4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue4.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue4.TabIndex = 0
        Me.txtCoinValue4.TabStop = False
        Me.txtCoinValue4.Text = "1"
        Me.txtCoinValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue4.Visible = False
        '
        'txtCoinLabel4
        '
        Me.txtCoinLabel4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel4.Location = New System.Drawing.Point(133, 18)
        Me.txtCoinLabel4.Name = "txtCoinLabel4"
        Me.txtCoinLabel4.ReadOnly = True
        Me.txtCoinLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel4.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel4.TabIndex = 0
        Me.txtCoinLabel4.TabStop = False
        Me.txtCoinLabel4.Text = "1"
        Me.txtCoinLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel4.Visible = False
        '
        'txtCoinValue3
        '
        Me.txtCoinValue3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue3.Location = New System.Drawing.Point(92, 32)
        Me.txtCoinValue3.Name = "txtCoinValue3"
        Me.txtCoinValue3.ReadOnly = True
        Me.txtCoinValue3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue3.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue3.TabIndex = 0
        Me.txtCoinValue3.TabStop = False
        Me.txtCoinValue3.Text = "1"
        Me.txtCoinValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue3.Visible = False
        '
        'txtCoinLabel3
        '
        Me.txtCoinLabel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel3.Location = New System.Drawing.Point(92, 18)
        Me.txtCoinLabel3.Name = "txtCoinLabel3"
        Me.txtCoinLabel3.ReadOnly = True
        Me.txtCoinLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel3.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel3.TabIndex = 0
        Me.txtCoinLabel3.TabStop = False
        Me.txtCoinLabel3.Text = "1"
        Me.txtCoinLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel3.Visible = False
        '
        'txtCoinValue2
        '
        Me.txtCoinValue2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue2.Location = New System.Drawing.Point(51, 32)
        Me.txtCoinValue2.Name = "txtCoinValue2"
        Me.txtCoinValue2.ReadOnly = True
        Me.txtCoinValue2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue2.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue2.TabIndex = 0
        Me.txtCoinValue2.TabStop = False
        Me.txtCoinValue2.Text = "1"
        Me.txtCoinValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue2.Visible = False
        '
        'txtCoinLabel2
        '
        Me.txtCoinLabel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel2.Location = New System.Drawing.Point(51, 18)
        Me.txtCoinLabel2.Name = "txtCoinLabel2"
        Me.txtCoinLabel2.ReadOnly = True
        Me.txtCoinLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel2.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel2.TabIndex = 0
        Me.txtCoinLabel2.TabStop = False
        Me.txtCoinLabel2.Text = "1"
        Me.txtCoinLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel2.Visible = False
        '
        'txtCoinValue1
        '
        Me.txtCoinValue1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinValue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinValue1.Location = New System.Drawing.Point(10, 32)
        Me.txtCoinValue1.Name = "txtCoinValue1"
        Me.txtCoinValue1.ReadOnly = True
        Me.txtCoinValue1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinValue1.Size = New System.Drawing.Size(35, 19)
        Me.txtCoinValue1.TabIndex = 0
        Me.txtCoinValue1.TabStop = False
        Me.txtCoinValue1.Text = "1"
        Me.txtCoinValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinValue1.Visible = False
        '
        'txtCoinLabel1
        '
        Me.txtCoinLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCoinLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoinLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCoinLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCoinLabel1.Location = New System.Drawing.Point(10, 18)
        Me.txtCoinLabel1.Name = "txtCoinLabel1"
        Me.txtCoinLabel1.ReadOnly = True
        Me.txtCoinLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCoinLabel1.Size = New System.Drawing.Size(35, 12)
        Me.txtCoinLabel1.TabIndex = 0
        Me.txtCoinLabel1.TabStop = False
        Me.txtCoinLabel1.Text = "1"
        Me.txtCoinLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCoinLabel1.Visible = False
        '
        'btnFixSales
        '
        Me.btnFixSales.Enabled = False
        Me.btnFixSales.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFixSales.Location = New System.Drawing.Point(382, 299)
        Me.btnFixSales.Name = "btnFixSales"
        Me.btnFixSales.Size = New System.Drawing.Size(176, 38)
        Me.btnFixSales.TabIndex = 7
        Me.btnFixSales.Text = "Fix Sales"
        Me.btnFixSales.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox36)
        Me.GroupBox3.Controls.Add(Me.btnManualSet)
        Me.GroupBox3.Controls.Add(Me.GroupBox35)
        Me.GroupBox3.Controls.Add(Me.GroupBox34)
        Me.GroupBox3.Controls.Add(Me.GroupBox33)
        Me.GroupBox3.Controls.Add(Me.GroupBox32)
        Me.GroupBox3.Controls.Add(Me.GroupBox31)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 492)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(569, 157)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Manual Input"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.txtMOtherValue)
        Me.GroupBox36.Location = New System.Drawing.Point(467, 64)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(93, 43)
        Me.GroupBox36.TabIndex = 6
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Other"
        '
        'txtMOtherValue
        '
        Me.txtMOtherValue.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMOtherValue.Location = New System.Drawing.Point(10, 16)
        Me.txtMOtherValue.Name = "txtMOtherValue"
        Me.txtMOtherValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMOtherValue.Size = New System.Drawing.Size(73, 19)
        Me.txtMOtherValue.TabIndex = 26
        Me.txtMOtherValue.Text = "1,999,999"
        Me.txtMOtherValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnManualSet
        '
        Me.btnManualSet.Enabled = False
        Me.btnManualSet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnManualSet.Location = New System.Drawing.Point(420, 114)
        Me.btnManualSet.Name = "btnManualSet"
        Me.btnManualSet.Size = New System.Drawing.Size(84, 36)
        Me.btnManualSet.TabIndex = 27
        Me.btnManualSet.Text = "Set"
        Me.btnManualSet.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.txtMCouponValue)
        Me.GroupBox35.Location = New System.Drawing.Point(366, 64)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(93, 43)
        Me.GroupBox35.TabIndex = 5
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Coupon"
        '
        'txtMCouponValue
        '
        Me.txtMCouponValue.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCouponValue.Location = New System.Drawing.Point(10, 16)
        Me.txtMCouponValue.Name = "txtMCouponValue"
        Me.txtMCouponValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCouponValue.Size = New System.Drawing.Size(73, 19)
        Me.txtMCouponValue.TabIndex = 25
        Me.txtMCouponValue.Text = "1,999,999"
        Me.txtMCouponValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.txtMCheckValue)
        Me.GroupBox34.Location = New System.Drawing.Point(467, 15)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(93, 43)
        Me.GroupBox34.TabIndex = 4
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Check"
        '
        'txtMCheckValue
        '
        Me.txtMCheckValue.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCheckValue.Location = New System.Drawing.Point(10, 16)
        Me.txtMCheckValue.Name = "txtMCheckValue"
        Me.txtMCheckValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCheckValue.Size = New System.Drawing.Size(73, 19)
        Me.txtMCheckValue.TabIndex = 24
        Me.txtMCheckValue.Text = "1,999,999"
        Me.txtMCheckValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.txtMCreditValue)
        Me.GroupBox33.Location = New System.Drawing.Point(366, 15)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(93, 43)
        Me.GroupBox33.TabIndex = 3
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Credit Card"
        '
        'txtMCreditValue
        '
        Me.txtMCreditValue.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCreditValue.Location = New System.Drawing.Point(10, 16)
        Me.txtMCreditValue.Name = "txtMCreditValue"
        Me.txtMCreditValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCreditValue.Size = New System.Drawing.Size(73, 19)
        Me.txtMCreditValue.TabIndex = 23
        Me.txtMCreditValue.Text = "1,999,999"
        Me.txtMCreditValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue8)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel8)
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue7)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel7)
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue6)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel6)
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue5)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel5)
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue4)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel4)
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue3)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel3)
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue2)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel2)
        Me.GroupBox32.Controls.Add(Me.txtMCoinValue1)
        Me.GroupBox32.Controls.Add(Me.txtMCoinLabel1)
        Me.GroupBox32.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(354, 67)
        Me.GroupBox32.TabIndex = 2
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Coin"
        '
        'txtMCoinValue8
        '
        Me.txtMCoinValue8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue8.Location = New System.Drawing.Point(303, 32)
        Me.txtMCoinValue8.Name = "txtMCoinValue8"
        Me.txtMCoinValue8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue8.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue8.TabIndex = 22
        Me.txtMCoinValue8.Text = "99"
        Me.txtMCoinValue8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel8
        '
        Me.txtMCoinLabel8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel8.Location = New System.Drawing.Point(303, 18)
        Me.txtMCoinLabel8.Name = "txtMCoinLabel8"
        Me.txtMCoinLabel8.ReadOnly = True
        Me.txtMCoinLabel8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel8.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel8.TabIndex = 0
        Me.txtMCoinLabel8.TabStop = False
        Me.txtMCoinLabel8.Text = "0.01"
        Me.txtMCoinLabel8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinValue7
        '
        Me.txtMCoinValue7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue7.Location = New System.Drawing.Point(262, 32)
        Me.txtMCoinValue7.Name = "txtMCoinValue7"
        Me.txtMCoinValue7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue7.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue7.TabIndex = 21
        Me.txtMCoinValue7.Text = "99"
        Me.txtMCoinValue7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel7
        '
        Me.txtMCoinLabel7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel7.Location = New System.Drawing.Point(262, 18)
        Me.txtMCoinLabel7.Name = "txtMCoinLabel7"
        Me.txtMCoinLabel7.ReadOnly = True
        Me.txtMCoinLabel7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel7.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel7.TabIndex = 0
        Me.txtMCoinLabel7.TabStop = False
        Me.txtMCoinLabel7.Text = "0.02"
        Me.txtMCoinLabel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinValue6
        '
        Me.txtMCoinValue6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue6.Location = New System.Drawing.Point(221, 32)
        Me.txtMCoinValue6.Name = "txtMCoinValue6"
        Me.txtMCoinValue6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue6.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue6.TabIndex = 20
        Me.txtMCoinValue6.Text = "99"
        Me.txtMCoinValue6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel6
        '
        Me.txtMCoinLabel6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel6.Location = New System.Drawing.Point(221, 18)
        Me.txtMCoinLabel6.Name = "txtMCoinLabel6"
        Me.txtMCoinLabel6.ReadOnly = True
        Me.txtMCoinLabel6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel6.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel6.TabIndex = 0
        Me.txtMCoinLabel6.TabStop = False
        Me.txtMCoinLabel6.Text = "0.05"
        Me.txtMCoinLabel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinValue5
        '
        Me.txtMCoinValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue5.Location = New System.Drawing.Point(180, 32)
        Me.txtMCoinValue5.Name = "txtMCoinValue5"
        Me.txtMCoinValue5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue5.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue5.TabIndex = 19
        Me.txtMCoinValue5.Text = "99"
        Me.txtMCoinValue5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel5
        '
        Me.txtMCoinLabel5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel5.Location = New System.Drawing.Point(180, 18)
        Me.txtMCoinLabel5.Name = "txtMCoinLabel5"
        Me.txtMCoinLabel5.ReadOnly = True
        Me.txtMCoinLabel5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel5.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel5.TabIndex = 0
        Me.txtMCoinLabel5.TabStop = False
        Me.txtMCoinLabel5.Text = "0.10"
        Me.txtMCoinLabel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinValue4
        '
        Me.txtMCoinValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue4.Location = New System.Drawing.Point(139, 32)
        Me.txtMCoinValue4.Name = "txtMCoinValue4"
        Me.txtMCoinValue4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue4.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue4.TabIndex = 18
        Me.txtMCoinValue4.Text = "99"
        Me.txtMCoinValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel4
        '
        Me.txtMCoinLabel4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel4.Location = New System.Drawing.Point(139, 18)
        Me.txtMCoinLabel4.Name = "txtMCoinLabel4"
        Me.txtMCoinLabel4.ReadOnly = True
        Me.txtMCoinLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel4.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel4.TabIndex = 0
        Me.txtMCoinLabel4.TabStop = False
        Me.txtMCoinLabel4.Text = "0.20"
        Me.txtMCoinLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinValue3
        '
        Me.txtMCoinValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue3.Location = New System.Drawing.Point(98, 32)
        Me.txtMCoinValue3.Name = "txtMCoinValue3"
        Me.txtMCoinValue3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue3.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue3.TabIndex = 17
        Me.txtMCoinValue3.Text = "99"
        Me.txtMCoinValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel3
        '
        Me.txtMCoinLabel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel3.Location = New System.Drawing.Point(98, 18)
        Me.txtMCoinLabel3.Name = "txtMCoinLabel3"
        Me.txtMCoinLabel3.ReadOnly = True
        Me.txtMCoinLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel3.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel3.TabIndex = 0
        Me.txtMCoinLabel3.TabStop = False
        Me.txtMCoinLabel3.Text = "0.50"
        Me.txtMCoinLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinValue2
        '
        Me.txtMCoinValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue2.Location = New System.Drawing.Point(57, 32)
        Me.txtMCoinValue2.Name = "txtMCoinValue2"
        Me.txtMCoinValue2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue2.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue2.TabIndex = 16
        Me.txtMCoinValue2.Text = "99"
        Me.txtMCoinValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel2
        '
        Me.txtMCoinLabel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel2.Location = New System.Drawing.Point(57, 18)
        Me.txtMCoinLabel2.Name = "txtMCoinLabel2"
        Me.txtMCoinLabel2.ReadOnly = True
        Me.txtMCoinLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel2.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel2.TabIndex = 0
        Me.txtMCoinLabel2.TabStop = False
        Me.txtMCoinLabel2.Text = "1.00"
        Me.txtMCoinLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinValue1
        '
        Me.txtMCoinValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinValue1.Location = New System.Drawing.Point(16, 32)
        Me.txtMCoinValue1.Name = "txtMCoinValue1"
        Me.txtMCoinValue1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinValue1.Size = New System.Drawing.Size(35, 19)
        Me.txtMCoinValue1.TabIndex = 15
        Me.txtMCoinValue1.Text = "99"
        Me.txtMCoinValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMCoinLabel1
        '
        Me.txtMCoinLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMCoinLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMCoinLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMCoinLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMCoinLabel1.Location = New System.Drawing.Point(16, 18)
        Me.txtMCoinLabel1.Name = "txtMCoinLabel1"
        Me.txtMCoinLabel1.ReadOnly = True
        Me.txtMCoinLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMCoinLabel1.Size = New System.Drawing.Size(35, 12)
        Me.txtMCoinLabel1.TabIndex = 0
        Me.txtMCoinLabel1.TabStop = False
        Me.txtMCoinLabel1.Text = "2.00"
        Me.txtMCoinLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.txtMNoteValue7)
        Me.GroupBox31.Controls.Add(Me.txtMNoteLabel7)
        Me.GroupBox31.Controls.Add(Me.txtMNoteValue6)
        Me.GroupBox31.Controls.Add(Me.txtMNoteLabel6)
        Me.GroupBox31.Controls.Add(Me.txtMNoteValue5)
        Me.GroupBox31.Controls.Add(Me.txtMNoteLabel5)
        Me.GroupBox31.Controls.Add(Me.txtMNoteValue4)
        Me.GroupBox31.Controls.Add(Me.txtMNoteLabel4)
        Me.GroupBox31.Controls.Add(Me.txtMNoteValue3)
        Me.GroupBox31.Controls.Add(Me.txtMNoteLabel3)
        Me.GroupBox31.Controls.Add(Me.txtMNoteValue2)
        Me.GroupBox31.Controls.Add(Me.txtMNoteLabel2)
        Me.GroupBox31.Controls.Add(Me.txtMNoteValue1)
        Me.GroupBox31.Controls.Add(Me.txtMNoteLabel1)
        Me.GroupBox31.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(354, 67)
        Me.GroupBox31.TabIndex = 1
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Note"
        '
        'txtMNoteValue7
        '
        Me.txtMNoteValue7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteValue7.Location = New System.Drawing.Point(261, 32)
        Me.txtMNoteValue7.Name = "txtMNoteValue7"
        Me.txtMNoteValue7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteValue7.Size = New System.Drawing.Size(35, 19)
        Me.txtMNoteValue7.TabIndex = 14
        Me.txtMNoteValue7.Text = "99"
        Me.txtMNoteValue7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteLabel7
        '
        Me.txtMNoteLabel7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMNoteLabel7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMNoteLabel7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteLabel7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMNoteLabel7.Location = New System.Drawing.Point(261, 18)
        Me.txtMNoteLabel7.Name = "txtMNoteLabel7"
        Me.txtMNoteLabel7.ReadOnly = True
        Me.txtMNoteLabel7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteLabel7.Size = New System.Drawing.Size(35, 12)
        Me.txtMNoteLabel7.TabIndex = 0
        Me.txtMNoteLabel7.TabStop = False
        Me.txtMNoteLabel7.Text = "5.00"
        Me.txtMNoteLabel7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteValue6
        '
        Me.txtMNoteValue6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteValue6.Location = New System.Drawing.Point(220, 32)
        Me.txtMNoteValue6.Name = "txtMNoteValue6"
        Me.txtMNoteValue6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteValue6.Size = New System.Drawing.Size(35, 19)
        Me.txtMNoteValue6.TabIndex = 13
        Me.txtMNoteValue6.Text = "99"
        Me.txtMNoteValue6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteLabel6
        '
        Me.txtMNoteLabel6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMNoteLabel6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMNoteLabel6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMNoteLabel6.Location = New System.Drawing.Point(220, 18)
        Me.txtMNoteLabel6.Name = "txtMNoteLabel6"
        Me.txtMNoteLabel6.ReadOnly = True
        Me.txtMNoteLabel6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteLabel6.Size = New System.Drawing.Size(35, 12)
        Me.txtMNoteLabel6.TabIndex = 0
        Me.txtMNoteLabel6.TabStop = False
        Me.txtMNoteLabel6.Text = "10.00"
        Me.txtMNoteLabel6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteValue5
        '
        Me.txtMNoteValue5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteValue5.Location = New System.Drawing.Point(179, 32)
        Me.txtMNoteValue5.Name = "txtMNoteValue5"
        Me.txtMNoteValue5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteValue5.Size = New System.Drawing.Size(35, 19)
        Me.txtMNoteValue5.TabIndex = 12
        Me.txtMNoteValue5.Text = "99"
        Me.txtMNoteValue5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteLabel5
        '
        Me.txtMNoteLabel5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMNoteLabel5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMNoteLabel5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMNoteLabel5.Location = New System.Drawing.Point(179, 18)
        Me.txtMNoteLabel5.Name = "txtMNoteLabel5"
        Me.txtMNoteLabel5.ReadOnly = True
        Me.txtMNoteLabel5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteLabel5.Size = New System.Drawing.Size(35, 12)
        Me.txtMNoteLabel5.TabIndex = 0
        Me.txtMNoteLabel5.TabStop = False
        Me.txtMNoteLabel5.Text = "20.00"
        Me.txtMNoteLabel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteValue4
        '
        Me.txtMNoteValue4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteValue4.Location = New System.Drawing.Point(138, 32)
        Me.txtMNoteValue4.Name = "txtMNoteValue4"
        Me.txtMNoteValue4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteValue4.Size = New System.Drawing.Size(35, 19)
        Me.txtMNoteValue4.TabIndex = 11
        Me.txtMNoteValue4.Text = "99"
        Me.txtMNoteValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteLabel4
        '
        Me.txtMNoteLabel4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMNoteLabel4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMNoteLabel4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMNoteLabel4.Location = New System.Drawing.Point(138, 18)
        Me.txtMNoteLabel4.Name = "txtMNoteLabel4"
        Me.txtMNoteLabel4.ReadOnly = True
        Me.txtMNoteLabel4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteLabel4.Size = New System.Drawing.Size(35, 12)
        Me.txtMNoteLabel4.TabIndex = 0
        Me.txtMNoteLabel4.TabStop = False
        Me.txtMNoteLabel4.Text = "50.00"
        Me.txtMNoteLabel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteValue3
        '
        Me.txtMNoteValue3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteValue3.Location = New System.Drawing.Point(97, 32)
        Me.txtMNoteValue3.Name = "txtMNoteValue3"
        Me.txtMNoteValue3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteValue3.Size = New System.Drawing.Size(35, 19)
        Me.txtMNoteValue3.TabIndex = 10
        Me.txtMNoteValue3.Text = "99"
        Me.txtMNoteValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteLabel3
        '
        Me.txtMNoteLabel3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMNoteLabel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMNoteLabel3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMNoteLabel3.Location = New System.Drawing.Point(97, 18)
        Me.txtMNoteLabel3.Name = "txtMNoteLabel3"
        Me.txtMNoteLabel3.ReadOnly = True
        Me.txtMNoteLabel3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteLabel3.Size = New System.Drawing.Size(35, 12)
        Me.txtMNoteLabel3.TabIndex = 0
        Me.txtMNoteLabel3.TabStop = False
        Me.txtMNoteLabel3.Text = "100.00"
        Me.txtMNoteLabel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteValue2
        '
        Me.txtMNoteValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteValue2.Location = New System.Drawing.Point(56, 32)
        Me.txtMNoteValue2.Name = "txtMNoteValue2"
        Me.txtMNoteValue2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteValue2.Size = New System.Drawing.Size(35, 19)
        Me.txtMNoteValue2.TabIndex = 9
        Me.txtMNoteValue2.Text = "99"
        Me.txtMNoteValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteLabel2
        '
        Me.txtMNoteLabel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMNoteLabel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMNoteLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMNoteLabel2.Location = New System.Drawing.Point(56, 18)
        Me.txtMNoteLabel2.Name = "txtMNoteLabel2"
        Me.txtMNoteLabel2.ReadOnly = True
        Me.txtMNoteLabel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteLabel2.Size = New System.Drawing.Size(35, 12)
        Me.txtMNoteLabel2.TabIndex = 0
        Me.txtMNoteLabel2.TabStop = False
        Me.txtMNoteLabel2.Text = "200.00"
        Me.txtMNoteLabel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteValue1
        '
        Me.txtMNoteValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteValue1.Location = New System.Drawing.Point(15, 32)
        Me.txtMNoteValue1.Name = "txtMNoteValue1"
        Me.txtMNoteValue1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteValue1.Size = New System.Drawing.Size(35, 19)
        Me.txtMNoteValue1.TabIndex = 8
        Me.txtMNoteValue1.Text = "99"
        Me.txtMNoteValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMNoteLabel1
        '
        Me.txtMNoteLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMNoteLabel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMNoteLabel1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMNoteLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMNoteLabel1.Location = New System.Drawing.Point(15, 18)
        Me.txtMNoteLabel1.Name = "txtMNoteLabel1"
        Me.txtMNoteLabel1.ReadOnly = True
        Me.txtMNoteLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMNoteLabel1.Size = New System.Drawing.Size(35, 12)
        Me.txtMNoteLabel1.TabIndex = 0
        Me.txtMNoteLabel1.TabStop = False
        Me.txtMNoteLabel1.Text = "500.00"
        Me.txtMNoteLabel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusDisp
        '
        Me.txtStatusDisp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtStatusDisp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusDisp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStatusDisp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStatusDisp.Location = New System.Drawing.Point(5, 372)
        Me.txtStatusDisp.Multiline = True
        Me.txtStatusDisp.Name = "txtStatusDisp"
        Me.txtStatusDisp.ReadOnly = True
        Me.txtStatusDisp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStatusDisp.Size = New System.Drawing.Size(207, 34)
        Me.txtStatusDisp.TabIndex = 0
        Me.txtStatusDisp.TabStop = False
        Me.txtStatusDisp.Text = "EMP     LOW    EXIST    HIGH     FUL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-|-------|-------|-------|-------|-"
        Me.txtStatusDisp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusEmp
        '
        Me.txtStatusEmp.BackColor = System.Drawing.Color.Red
        Me.txtStatusEmp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusEmp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStatusEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStatusEmp.Location = New System.Drawing.Point(10, 399)
        Me.txtStatusEmp.Name = "txtStatusEmp"
        Me.txtStatusEmp.ReadOnly = True
        Me.txtStatusEmp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStatusEmp.Size = New System.Drawing.Size(16, 12)
        Me.txtStatusEmp.TabIndex = 0
        Me.txtStatusEmp.TabStop = False
        Me.txtStatusEmp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusNemp
        '
        Me.txtStatusNemp.BackColor = System.Drawing.Color.Yellow
        Me.txtStatusNemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusNemp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStatusNemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStatusNemp.Location = New System.Drawing.Point(55, 399)
        Me.txtStatusNemp.Name = "txtStatusNemp"
        Me.txtStatusNemp.ReadOnly = True
        Me.txtStatusNemp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStatusNemp.Size = New System.Drawing.Size(16, 12)
        Me.txtStatusNemp.TabIndex = 0
        Me.txtStatusNemp.TabStop = False
        Me.txtStatusNemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusExist
        '
        Me.txtStatusExist.BackColor = System.Drawing.Color.Green
        Me.txtStatusExist.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusExist.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStatusExist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStatusExist.Location = New System.Drawing.Point(100, 399)
        Me.txtStatusExist.Name = "txtStatusExist"
        Me.txtStatusExist.ReadOnly = True
        Me.txtStatusExist.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStatusExist.Size = New System.Drawing.Size(16, 12)
        Me.txtStatusExist.TabIndex = 0
        Me.txtStatusExist.TabStop = False
        Me.txtStatusExist.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusNful
        '
        Me.txtStatusNful.BackColor = System.Drawing.Color.Aqua
        Me.txtStatusNful.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusNful.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStatusNful.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStatusNful.Location = New System.Drawing.Point(145, 399)
        Me.txtStatusNful.Name = "txtStatusNful"
        Me.txtStatusNful.ReadOnly = True
        Me.txtStatusNful.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStatusNful.Size = New System.Drawing.Size(16, 12)
        Me.txtStatusNful.TabIndex = 0
        Me.txtStatusNful.TabStop = False
        Me.txtStatusNful.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusFul
        '
        Me.txtStatusFul.BackColor = System.Drawing.Color.Blue
        Me.txtStatusFul.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusFul.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStatusFul.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStatusFul.Location = New System.Drawing.Point(190, 399)
        Me.txtStatusFul.Name = "txtStatusFul"
        Me.txtStatusFul.ReadOnly = True
        Me.txtStatusFul.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStatusFul.Size = New System.Drawing.Size(16, 12)
        Me.txtStatusFul.TabIndex = 0
        Me.txtStatusFul.TabStop = False
        Me.txtStatusFul.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 653)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnFixSales)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtCoinStatus)
        Me.Controls.Add(Me.txtNoteStatus)
        Me.Controls.Add(Me.btnReturnDeposit)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtStatusFul)
        Me.Controls.Add(Me.txtStatusNful)
        Me.Controls.Add(Me.txtStatusExist)
        Me.Controls.Add(Me.txtStatusNemp)
        Me.Controls.Add(Me.txtStatusEmp)
        Me.Controls.Add(Me.txtStatusDisp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtGuidance)
        Me.Controls.Add(Me.txtChange)
        Me.Controls.Add(Me.txtDeposit)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.txtNumber)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.btnBeginDeposit)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtJournal)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "Contoso Simple Cashier"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
