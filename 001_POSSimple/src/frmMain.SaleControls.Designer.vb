Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents txtJournal As System.Windows.Forms.RichTextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnBeginDeposit As System.Windows.Forms.Button
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtDeposit As System.Windows.Forms.TextBox
    Friend WithEvents txtChange As System.Windows.Forms.TextBox
    Friend WithEvents txtGuidance As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnReturnDeposit As System.Windows.Forms.Button
    Friend WithEvents txtNoteStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinStatus As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AdminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplenishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintenanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNoteValue1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteLabel1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteLabel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteValue4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteLabel4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteValue3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNoteLabel3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCoinValue8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinValue1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCoinLabel1 As System.Windows.Forms.TextBox
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnFixSales As System.Windows.Forms.Button
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IFReplenishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IFRUnlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IFRCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectSurplusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectVerificationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TurnOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
