namespace POSStandard
{
    partial class frmProcess
    {
        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            this.pbLogo = new System.Windows.Forms.PictureBox();
            this.tbJournalTitle = new System.Windows.Forms.TextBox();
            this.tbJournal = new System.Windows.Forms.TextBox();
            this.pnlInventory = new System.Windows.Forms.Panel();
            this.gbNotes = new System.Windows.Forms.GroupBox();
            this.gbCoins = new System.Windows.Forms.GroupBox();
            this.lblNote1 = new System.Windows.Forms.Label();
            this.tbNote1 = new System.Windows.Forms.TextBox();
            this.lblNote2 = new System.Windows.Forms.Label();
            this.tbNote2 = new System.Windows.Forms.TextBox();
            this.lblNote3 = new System.Windows.Forms.Label();
            this.tbNote3 = new System.Windows.Forms.TextBox();
            this.lblNoteMainCst = new System.Windows.Forms.Label();
            this.tbNoteMainCst = new System.Windows.Forms.TextBox();
            this.lblNoteMain = new System.Windows.Forms.Label();
            this.lblNoteSubCst = new System.Windows.Forms.Label();
            this.tbNoteSubCst = new System.Windows.Forms.TextBox();
            this.lblNoteSub = new System.Windows.Forms.Label();
            this.lblCoin1 = new System.Windows.Forms.Label();
            this.tbCoin1 = new System.Windows.Forms.TextBox();
            this.lblCoin2 = new System.Windows.Forms.Label();
            this.tbCoin2 = new System.Windows.Forms.TextBox();
            this.lblCoin3 = new System.Windows.Forms.Label();
            this.tbCoin3 = new System.Windows.Forms.TextBox();
            this.lblCoin4 = new System.Windows.Forms.Label();
            this.tbCoin4 = new System.Windows.Forms.TextBox();
            this.lblCoin5 = new System.Windows.Forms.Label();
            this.tbCoin5 = new System.Windows.Forms.TextBox();
            this.lblCoin6 = new System.Windows.Forms.Label();
            this.tbCoin6 = new System.Windows.Forms.TextBox();
            this.lblCoin7 = new System.Windows.Forms.Label();
            this.tbCoin7 = new System.Windows.Forms.TextBox();
            this.lblCoin8 = new System.Windows.Forms.Label();
            this.tbCoin8 = new System.Windows.Forms.TextBox();
            this.lblCoinMix = new System.Windows.Forms.Label();
            this.tbCoinMix = new System.Windows.Forms.TextBox();
            this.lblCoinCOFB = new System.Windows.Forms.Label();
            this.tbCoinCOFB = new System.Windows.Forms.TextBox();
            this.lblSalesTotal = new System.Windows.Forms.Label();
            this.tbTotal = new System.Windows.Forms.TextBox();
            this.lblDepositAmount = new System.Windows.Forms.Label();
            this.tbDeposit = new System.Windows.Forms.TextBox();
            this.lblModeDisplay = new System.Windows.Forms.Label();
            this.tbChange = new System.Windows.Forms.TextBox();
            this.lblChangeAmount = new System.Windows.Forms.Label();
            this.tbNumber = new System.Windows.Forms.TextBox();
            this.btnKey7 = new System.Windows.Forms.Button();
            this.btnKey8 = new System.Windows.Forms.Button();
            this.btnKey9 = new System.Windows.Forms.Button();
            this.btnKey4 = new System.Windows.Forms.Button();
            this.btnKey5 = new System.Windows.Forms.Button();
            this.btnKey6 = new System.Windows.Forms.Button();
            this.btnKey1 = new System.Windows.Forms.Button();
            this.btnKey2 = new System.Windows.Forms.Button();
            this.btnKey3 = new System.Windows.Forms.Button();
            this.btnKey0 = new System.Windows.Forms.Button();
            this.btnKeyDecimalPoint = new System.Windows.Forms.Button();
            this.btnKeyClear = new System.Windows.Forms.Button();
            this.tcExchange = new System.Windows.Forms.TabControl();
            this.tabPageExchange1 = new System.Windows.Forms.TabPage();
            this.btnExchange1_1 = new System.Windows.Forms.Button();
            this.btnExchange1_2 = new System.Windows.Forms.Button();
            this.btnExchange1_3 = new System.Windows.Forms.Button();
            this.btnExchange1_4 = new System.Windows.Forms.Button();
            this.btnExchange1_5 = new System.Windows.Forms.Button();
            this.tabPageExchange2 = new System.Windows.Forms.TabPage();
            this.btnExchange2_1 = new System.Windows.Forms.Button();
            this.btnExchange2_2 = new System.Windows.Forms.Button();
            this.btnExchange2_3 = new System.Windows.Forms.Button();
            this.btnExchange2_4 = new System.Windows.Forms.Button();
            this.btnExchange2_5 = new System.Windows.Forms.Button();
            this.tabPageExchange3 = new System.Windows.Forms.TabPage();
            this.btnExchange3_1 = new System.Windows.Forms.Button();
            this.btnExchange3_2 = new System.Windows.Forms.Button();
            this.btnExchange3_3 = new System.Windows.Forms.Button();
            this.btnExchange3_4 = new System.Windows.Forms.Button();
            this.btnExchange3_5 = new System.Windows.Forms.Button();
            this.pbStatus = new System.Windows.Forms.PictureBox();
            this.lblStatusFCC = new System.Windows.Forms.Label();
            this.lblStatusNote = new System.Windows.Forms.Label();
            this.lblStatusCoin = new System.Windows.Forms.Label();
            this.lblAnimeBar = new System.Windows.Forms.Label();
            this.lblVersion = new System.Windows.Forms.Label();
            this.pbItemImage = new System.Windows.Forms.PictureBox();
            this.dgvItemList = new System.Windows.Forms.DataGridView();
            this.clmName = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.clmPrice = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.btnStart = new System.Windows.Forms.Button();
            this.btnMode = new System.Windows.Forms.Button();
            this.btnSubTotal = new System.Windows.Forms.Button();
            this.btnFinal = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnMenu1 = new System.Windows.Forms.Button();
            this.pbMenu1 = new System.Windows.Forms.PictureBox();
            this.lblMenu1 = new System.Windows.Forms.Label();
            this.btnMenu2 = new System.Windows.Forms.Button();
            this.pbMenu2 = new System.Windows.Forms.PictureBox();
            this.lblMenu2 = new System.Windows.Forms.Label();
            this.btnMenu3 = new System.Windows.Forms.Button();
            this.pbMenu3 = new System.Windows.Forms.PictureBox();
            this.lblMenu3 = new System.Windows.Forms.Label();
            this.btnMenu4 = new System.Windows.Forms.Button();
            this.pbMenu4 = new System.Windows.Forms.PictureBox();
            this.lblMenu4 = new System.Windows.Forms.Label();
            this.btnMenu5 = new System.Windows.Forms.Button();
            this.pbMenu5 = new System.Windows.Forms.PictureBox();
            this.lblMenu5 = new System.Windows.Forms.Label();
            this.btnMenu6 = new System.Windows.Forms.Button();
            this.pbMenu6 = new System.Windows.Forms.PictureBox();
            this.lblMenu6 = new System.Windows.Forms.Label();
            this.btnMenu7 = new System.Windows.Forms.Button();
            this.pbMenu7 = new System.Windows.Forms.PictureBox();
            this.lblMenu7 = new System.Windows.Forms.Label();
            this.btnMenu8 = new System.Windows.Forms.Button();
            this.pbMenu8 = new System.Windows.Forms.PictureBox();
            this.lblMenu8 = new System.Windows.Forms.Label();
            this.pnlInventory.SuspendLayout();
            this.gbNotes.SuspendLayout();
            this.gbCoins.SuspendLayout();
            this.tcExchange.SuspendLayout();
            this.tabPageExchange1.SuspendLayout();
            this.tabPageExchange2.SuspendLayout();
            this.tabPageExchange3.SuspendLayout();
            this.btnMenu1.SuspendLayout();
            this.btnMenu2.SuspendLayout();
            this.btnMenu3.SuspendLayout();
            this.btnMenu4.SuspendLayout();
            this.btnMenu5.SuspendLayout();
            this.btnMenu6.SuspendLayout();
            this.btnMenu7.SuspendLayout();
            this.btnMenu8.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbLogo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbStatus)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbItemImage)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvItemList)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu8)).BeginInit();
            this.SuspendLayout();
            // 
            // pbLogo
            // 
            this.pbLogo.Location = new System.Drawing.Point(3, 3);
            this.pbLogo.Name = "pbLogo";
            this.pbLogo.Size = new System.Drawing.Size(267, 62);
            this.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbLogo.TabIndex = 0;
            this.pbLogo.TabStop = false;
            // 
            // tbJournalTitle
            // 
            this.tbJournalTitle.BackColor = System.Drawing.Color.White;
            this.tbJournalTitle.Font = new System.Drawing.Font("Courier New", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbJournalTitle.Location = new System.Drawing.Point(3, 68);
            this.tbJournalTitle.Multiline = true;
            this.tbJournalTitle.Name = "tbJournalTitle";
            this.tbJournalTitle.ReadOnly = true;
            this.tbJournalTitle.Size = new System.Drawing.Size(267, 64);
            this.tbJournalTitle.TabIndex = 1;
            this.tbJournalTitle.TabStop = false;
            // 
            // tbJournal
            // 
            this.tbJournal.BackColor = System.Drawing.Color.White;
            this.tbJournal.Font = new System.Drawing.Font("Courier New", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbJournal.Location = new System.Drawing.Point(3, 135);
            this.tbJournal.Multiline = true;
            this.tbJournal.Name = "tbJournal";
            this.tbJournal.ReadOnly = true;
            this.tbJournal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.tbJournal.Size = new System.Drawing.Size(267, 428);
            this.tbJournal.TabIndex = 2;
            this.tbJournal.TabStop = false;
            this.tbJournal.WordWrap = false;
            // 
            // pnlInventory
            // 
            this.pnlInventory.Controls.Add(this.gbNotes);
            this.pnlInventory.Controls.Add(this.gbCoins);
            this.pnlInventory.BackColor = System.Drawing.Color.WhiteSmoke;
            this.pnlInventory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlInventory.Location = new System.Drawing.Point(3, 393);
            this.pnlInventory.Name = "pnlInventory";
            this.pnlInventory.Size = new System.Drawing.Size(267, 170);
            this.pnlInventory.TabIndex = 3;
            this.pnlInventory.Visible = false;
            // 
            // gbNotes
            // 
            this.gbNotes.Controls.Add(this.lblNote1);
            this.gbNotes.Controls.Add(this.tbNote1);
            this.gbNotes.Controls.Add(this.lblNote2);
            this.gbNotes.Controls.Add(this.tbNote2);
            this.gbNotes.Controls.Add(this.lblNote3);
            this.gbNotes.Controls.Add(this.tbNote3);
            this.gbNotes.Controls.Add(this.lblNoteMainCst);
            this.gbNotes.Controls.Add(this.tbNoteMainCst);
            this.gbNotes.Controls.Add(this.lblNoteMain);
            this.gbNotes.Controls.Add(this.lblNoteSubCst);
            this.gbNotes.Controls.Add(this.tbNoteSubCst);
            this.gbNotes.Controls.Add(this.lblNoteSub);
            this.gbNotes.Location = new System.Drawing.Point(2, 0);
            this.gbNotes.Name = "gbNotes";
            this.gbNotes.Size = new System.Drawing.Size(261, 70);
            this.gbNotes.TabIndex = 0;
            this.gbNotes.TabStop = false;
            this.gbNotes.Text = "Notes";
            // 
            // gbCoins
            // 
            this.gbCoins.Controls.Add(this.lblCoin1);
            this.gbCoins.Controls.Add(this.tbCoin1);
            this.gbCoins.Controls.Add(this.lblCoin2);
            this.gbCoins.Controls.Add(this.tbCoin2);
            this.gbCoins.Controls.Add(this.lblCoin3);
            this.gbCoins.Controls.Add(this.tbCoin3);
            this.gbCoins.Controls.Add(this.lblCoin4);
            this.gbCoins.Controls.Add(this.tbCoin4);
            this.gbCoins.Controls.Add(this.lblCoin5);
            this.gbCoins.Controls.Add(this.tbCoin5);
            this.gbCoins.Controls.Add(this.lblCoin6);
            this.gbCoins.Controls.Add(this.tbCoin6);
            this.gbCoins.Controls.Add(this.lblCoin7);
            this.gbCoins.Controls.Add(this.tbCoin7);
            this.gbCoins.Controls.Add(this.lblCoin8);
            this.gbCoins.Controls.Add(this.tbCoin8);
            this.gbCoins.Controls.Add(this.lblCoinMix);
            this.gbCoins.Controls.Add(this.tbCoinMix);
            this.gbCoins.Controls.Add(this.lblCoinCOFB);
            this.gbCoins.Controls.Add(this.tbCoinCOFB);
            this.gbCoins.Location = new System.Drawing.Point(2, 68);
            this.gbCoins.Name = "gbCoins";
            this.gbCoins.Size = new System.Drawing.Size(261, 98);
            this.gbCoins.TabIndex = 1;
            this.gbCoins.TabStop = false;
            this.gbCoins.Text = "Coins";
            // 
            // lblNote1
            // 
            this.lblNote1.Location = new System.Drawing.Point(4, 14);
            this.lblNote1.Name = "lblNote1";
            this.lblNote1.Size = new System.Drawing.Size(48, 14);
            this.lblNote1.TabIndex = 0;
            this.lblNote1.Text = "";
            this.lblNote1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbNote1
            // 
            this.tbNote1.Location = new System.Drawing.Point(4, 29);
            this.tbNote1.Name = "tbNote1";
            this.tbNote1.ReadOnly = true;
            this.tbNote1.Size = new System.Drawing.Size(48, 20);
            this.tbNote1.TabIndex = 1;
            this.tbNote1.TabStop = false;
            this.tbNote1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblNote2
            // 
            this.lblNote2.Location = new System.Drawing.Point(55, 14);
            this.lblNote2.Name = "lblNote2";
            this.lblNote2.Size = new System.Drawing.Size(48, 14);
            this.lblNote2.TabIndex = 2;
            this.lblNote2.Text = "";
            this.lblNote2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbNote2
            // 
            this.tbNote2.Location = new System.Drawing.Point(55, 29);
            this.tbNote2.Name = "tbNote2";
            this.tbNote2.ReadOnly = true;
            this.tbNote2.Size = new System.Drawing.Size(48, 20);
            this.tbNote2.TabIndex = 3;
            this.tbNote2.TabStop = false;
            this.tbNote2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblNote3
            // 
            this.lblNote3.Location = new System.Drawing.Point(106, 14);
            this.lblNote3.Name = "lblNote3";
            this.lblNote3.Size = new System.Drawing.Size(48, 14);
            this.lblNote3.TabIndex = 4;
            this.lblNote3.Text = "";
            this.lblNote3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbNote3
            // 
            this.tbNote3.Location = new System.Drawing.Point(106, 29);
            this.tbNote3.Name = "tbNote3";
            this.tbNote3.ReadOnly = true;
            this.tbNote3.Size = new System.Drawing.Size(48, 20);
            this.tbNote3.TabIndex = 5;
            this.tbNote3.TabStop = false;
            this.tbNote3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblNoteMainCst
            // 
            this.lblNoteMainCst.Location = new System.Drawing.Point(157, 14);
            this.lblNoteMainCst.Name = "lblNoteMainCst";
            this.lblNoteMainCst.Size = new System.Drawing.Size(48, 14);
            this.lblNoteMainCst.TabIndex = 6;
            this.lblNoteMainCst.Text = "Cst";
            this.lblNoteMainCst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbNoteMainCst
            // 
            this.tbNoteMainCst.Location = new System.Drawing.Point(157, 29);
            this.tbNoteMainCst.Name = "tbNoteMainCst";
            this.tbNoteMainCst.ReadOnly = true;
            this.tbNoteMainCst.Size = new System.Drawing.Size(48, 20);
            this.tbNoteMainCst.TabIndex = 7;
            this.tbNoteMainCst.TabStop = false;
            this.tbNoteMainCst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblNoteMain
            // 
            this.lblNoteMain.Location = new System.Drawing.Point(157, 51);
            this.lblNoteMain.Name = "lblNoteMain";
            this.lblNoteMain.Size = new System.Drawing.Size(48, 14);
            this.lblNoteMain.TabIndex = 8;
            this.lblNoteMain.Text = "Main";
            this.lblNoteMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblNoteSubCst
            // 
            this.lblNoteSubCst.Location = new System.Drawing.Point(208, 14);
            this.lblNoteSubCst.Name = "lblNoteSubCst";
            this.lblNoteSubCst.Size = new System.Drawing.Size(48, 14);
            this.lblNoteSubCst.TabIndex = 9;
            this.lblNoteSubCst.Text = "Cst";
            this.lblNoteSubCst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbNoteSubCst
            // 
            this.tbNoteSubCst.Location = new System.Drawing.Point(208, 29);
            this.tbNoteSubCst.Name = "tbNoteSubCst";
            this.tbNoteSubCst.ReadOnly = true;
            this.tbNoteSubCst.Size = new System.Drawing.Size(48, 20);
            this.tbNoteSubCst.TabIndex = 10;
            this.tbNoteSubCst.TabStop = false;
            this.tbNoteSubCst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblNoteSub
            // 
            this.lblNoteSub.Location = new System.Drawing.Point(208, 51);
            this.lblNoteSub.Name = "lblNoteSub";
            this.lblNoteSub.Size = new System.Drawing.Size(48, 14);
            this.lblNoteSub.TabIndex = 11;
            this.lblNoteSub.Text = "Sub";
            this.lblNoteSub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblCoin1
            // 
            this.lblCoin1.Location = new System.Drawing.Point(4, 14);
            this.lblCoin1.Name = "lblCoin1";
            this.lblCoin1.Size = new System.Drawing.Size(48, 14);
            this.lblCoin1.TabIndex = 0;
            this.lblCoin1.Text = "";
            this.lblCoin1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin1
            // 
            this.tbCoin1.Location = new System.Drawing.Point(4, 29);
            this.tbCoin1.Name = "tbCoin1";
            this.tbCoin1.ReadOnly = true;
            this.tbCoin1.Size = new System.Drawing.Size(48, 20);
            this.tbCoin1.TabIndex = 1;
            this.tbCoin1.TabStop = false;
            this.tbCoin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoin2
            // 
            this.lblCoin2.Location = new System.Drawing.Point(55, 14);
            this.lblCoin2.Name = "lblCoin2";
            this.lblCoin2.Size = new System.Drawing.Size(48, 14);
            this.lblCoin2.TabIndex = 2;
            this.lblCoin2.Text = "";
            this.lblCoin2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin2
            // 
            this.tbCoin2.Location = new System.Drawing.Point(55, 29);
            this.tbCoin2.Name = "tbCoin2";
            this.tbCoin2.ReadOnly = true;
            this.tbCoin2.Size = new System.Drawing.Size(48, 20);
            this.tbCoin2.TabIndex = 3;
            this.tbCoin2.TabStop = false;
            this.tbCoin2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoin3
            // 
            this.lblCoin3.Location = new System.Drawing.Point(106, 14);
            this.lblCoin3.Name = "lblCoin3";
            this.lblCoin3.Size = new System.Drawing.Size(48, 14);
            this.lblCoin3.TabIndex = 4;
            this.lblCoin3.Text = "";
            this.lblCoin3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin3
            // 
            this.tbCoin3.Location = new System.Drawing.Point(106, 29);
            this.tbCoin3.Name = "tbCoin3";
            this.tbCoin3.ReadOnly = true;
            this.tbCoin3.Size = new System.Drawing.Size(48, 20);
            this.tbCoin3.TabIndex = 5;
            this.tbCoin3.TabStop = false;
            this.tbCoin3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoin4
            // 
            this.lblCoin4.Location = new System.Drawing.Point(157, 14);
            this.lblCoin4.Name = "lblCoin4";
            this.lblCoin4.Size = new System.Drawing.Size(48, 14);
            this.lblCoin4.TabIndex = 6;
            this.lblCoin4.Text = "";
            this.lblCoin4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin4
            // 
            this.tbCoin4.Location = new System.Drawing.Point(157, 29);
            this.tbCoin4.Name = "tbCoin4";
            this.tbCoin4.ReadOnly = true;
            this.tbCoin4.Size = new System.Drawing.Size(48, 20);
            this.tbCoin4.TabIndex = 7;
            this.tbCoin4.TabStop = false;
            this.tbCoin4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoin5
            // 
            this.lblCoin5.Location = new System.Drawing.Point(208, 14);
            this.lblCoin5.Name = "lblCoin5";
            this.lblCoin5.Size = new System.Drawing.Size(48, 14);
            this.lblCoin5.TabIndex = 8;
            this.lblCoin5.Text = "";
            this.lblCoin5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin5
            // 
            this.tbCoin5.Location = new System.Drawing.Point(208, 29);
            this.tbCoin5.Name = "tbCoin5";
            this.tbCoin5.ReadOnly = true;
            this.tbCoin5.Size = new System.Drawing.Size(48, 20);
            this.tbCoin5.TabIndex = 9;
            this.tbCoin5.TabStop = false;
            this.tbCoin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoin6
            // 
            this.lblCoin6.Location = new System.Drawing.Point(4, 53);
            this.lblCoin6.Name = "lblCoin6";
            this.lblCoin6.Size = new System.Drawing.Size(48, 14);
            this.lblCoin6.TabIndex = 10;
            this.lblCoin6.Text = "";
            this.lblCoin6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin6
            // 
            this.tbCoin6.Location = new System.Drawing.Point(4, 68);
            this.tbCoin6.Name = "tbCoin6";
            this.tbCoin6.ReadOnly = true;
            this.tbCoin6.Size = new System.Drawing.Size(48, 20);
            this.tbCoin6.TabIndex = 11;
            this.tbCoin6.TabStop = false;
            this.tbCoin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoin7
            // 
            this.lblCoin7.Location = new System.Drawing.Point(55, 53);
            this.lblCoin7.Name = "lblCoin7";
            this.lblCoin7.Size = new System.Drawing.Size(48, 14);
            this.lblCoin7.TabIndex = 12;
            this.lblCoin7.Text = "";
            this.lblCoin7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin7
            // 
            this.tbCoin7.Location = new System.Drawing.Point(55, 68);
            this.tbCoin7.Name = "tbCoin7";
            this.tbCoin7.ReadOnly = true;
            this.tbCoin7.Size = new System.Drawing.Size(48, 20);
            this.tbCoin7.TabIndex = 13;
            this.tbCoin7.TabStop = false;
            this.tbCoin7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoin8
            // 
            this.lblCoin8.Location = new System.Drawing.Point(106, 53);
            this.lblCoin8.Name = "lblCoin8";
            this.lblCoin8.Size = new System.Drawing.Size(48, 14);
            this.lblCoin8.TabIndex = 14;
            this.lblCoin8.Text = "";
            this.lblCoin8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoin8
            // 
            this.tbCoin8.Location = new System.Drawing.Point(106, 68);
            this.tbCoin8.Name = "tbCoin8";
            this.tbCoin8.ReadOnly = true;
            this.tbCoin8.Size = new System.Drawing.Size(48, 20);
            this.tbCoin8.TabIndex = 15;
            this.tbCoin8.TabStop = false;
            this.tbCoin8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoinMix
            // 
            this.lblCoinMix.Location = new System.Drawing.Point(157, 53);
            this.lblCoinMix.Name = "lblCoinMix";
            this.lblCoinMix.Size = new System.Drawing.Size(48, 14);
            this.lblCoinMix.TabIndex = 16;
            this.lblCoinMix.Text = "Mix";
            this.lblCoinMix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoinMix
            // 
            this.tbCoinMix.Location = new System.Drawing.Point(157, 68);
            this.tbCoinMix.Name = "tbCoinMix";
            this.tbCoinMix.ReadOnly = true;
            this.tbCoinMix.Size = new System.Drawing.Size(48, 20);
            this.tbCoinMix.TabIndex = 17;
            this.tbCoinMix.TabStop = false;
            this.tbCoinMix.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCoinCOFB
            // 
            this.lblCoinCOFB.Location = new System.Drawing.Point(208, 53);
            this.lblCoinCOFB.Name = "lblCoinCOFB";
            this.lblCoinCOFB.Size = new System.Drawing.Size(48, 14);
            this.lblCoinCOFB.TabIndex = 18;
            this.lblCoinCOFB.Text = "COFB";
            this.lblCoinCOFB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbCoinCOFB
            // 
            this.tbCoinCOFB.Location = new System.Drawing.Point(208, 68);
            this.tbCoinCOFB.Name = "tbCoinCOFB";
            this.tbCoinCOFB.ReadOnly = true;
            this.tbCoinCOFB.Size = new System.Drawing.Size(48, 20);
            this.tbCoinCOFB.TabIndex = 19;
            this.tbCoinCOFB.TabStop = false;
            this.tbCoinCOFB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblSalesTotal
            // 
            this.lblSalesTotal.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSalesTotal.Location = new System.Drawing.Point(273, 4);
            this.lblSalesTotal.Name = "lblSalesTotal";
            this.lblSalesTotal.Size = new System.Drawing.Size(130, 32);
            this.lblSalesTotal.TabIndex = 4;
            this.lblSalesTotal.Text = "Sales total";
            this.lblSalesTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tbTotal
            // 
            this.tbTotal.BackColor = System.Drawing.Color.LemonChiffon;
            this.tbTotal.Font = new System.Drawing.Font("Arial", 15.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbTotal.Location = new System.Drawing.Point(405, 4);
            this.tbTotal.Name = "tbTotal";
            this.tbTotal.ReadOnly = true;
            this.tbTotal.Size = new System.Drawing.Size(205, 32);
            this.tbTotal.TabIndex = 5;
            this.tbTotal.TabStop = false;
            this.tbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblDepositAmount
            // 
            this.lblDepositAmount.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblDepositAmount.Location = new System.Drawing.Point(273, 39);
            this.lblDepositAmount.Name = "lblDepositAmount";
            this.lblDepositAmount.Size = new System.Drawing.Size(130, 32);
            this.lblDepositAmount.TabIndex = 6;
            this.lblDepositAmount.Text = "Deposit total";
            this.lblDepositAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tbDeposit
            // 
            this.tbDeposit.BackColor = System.Drawing.Color.LemonChiffon;
            this.tbDeposit.Font = new System.Drawing.Font("Arial", 15.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbDeposit.Location = new System.Drawing.Point(405, 39);
            this.tbDeposit.Name = "tbDeposit";
            this.tbDeposit.ReadOnly = true;
            this.tbDeposit.Size = new System.Drawing.Size(205, 32);
            this.tbDeposit.TabIndex = 7;
            this.tbDeposit.TabStop = false;
            this.tbDeposit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblModeDisplay
            // 
            this.lblModeDisplay.BackColor = System.Drawing.Color.LightSeaGreen;
            this.lblModeDisplay.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblModeDisplay.ForeColor = System.Drawing.Color.White;
            this.lblModeDisplay.Location = new System.Drawing.Point(273, 74);
            this.lblModeDisplay.Name = "lblModeDisplay";
            this.lblModeDisplay.Size = new System.Drawing.Size(130, 32);
            this.lblModeDisplay.TabIndex = 8;
            this.lblModeDisplay.Text = "Direct mode";
            this.lblModeDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // tbChange
            // 
            this.tbChange.Font = new System.Drawing.Font("Arial", 15.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbChange.Location = new System.Drawing.Point(405, 74);
            this.tbChange.Name = "tbChange";
            this.tbChange.Size = new System.Drawing.Size(205, 32);
            this.tbChange.TabIndex = 9;
            this.tbChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblChangeAmount
            // 
            this.lblChangeAmount.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblChangeAmount.Location = new System.Drawing.Point(273, 109);
            this.lblChangeAmount.Name = "lblChangeAmount";
            this.lblChangeAmount.Size = new System.Drawing.Size(130, 32);
            this.lblChangeAmount.TabIndex = 10;
            this.lblChangeAmount.Text = "Change";
            this.lblChangeAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tbNumber
            // 
            this.tbNumber.Font = new System.Drawing.Font("Arial", 15.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tbNumber.Location = new System.Drawing.Point(405, 109);
            this.tbNumber.Name = "tbNumber";
            this.tbNumber.ReadOnly = true;
            this.tbNumber.Size = new System.Drawing.Size(205, 32);
            this.tbNumber.TabIndex = 11;
            this.tbNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.tbNumber.Enter += new System.EventHandler(this.tbNumber_Enter);
            this.tbNumber.KeyDown += new System.Windows.Forms.KeyEventHandler(this.tbNumber_KeyDown);
            // 
            // btnKey7
            // 
            this.btnKey7.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey7.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey7.ForeColor = System.Drawing.Color.White;
            this.btnKey7.Location = new System.Drawing.Point(275, 147);
            this.btnKey7.Name = "btnKey7";
            this.btnKey7.Size = new System.Drawing.Size(108, 100);
            this.btnKey7.TabIndex = 12;
            this.btnKey7.Text = "7";
            this.btnKey7.UseVisualStyleBackColor = false;
            this.btnKey7.Click += new System.EventHandler(this.btnKey7_Click);
            // 
            // btnKey8
            // 
            this.btnKey8.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey8.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey8.ForeColor = System.Drawing.Color.White;
            this.btnKey8.Location = new System.Drawing.Point(387, 147);
            this.btnKey8.Name = "btnKey8";
            this.btnKey8.Size = new System.Drawing.Size(108, 100);
            this.btnKey8.TabIndex = 13;
            this.btnKey8.Text = "8";
            this.btnKey8.UseVisualStyleBackColor = false;
            this.btnKey8.Click += new System.EventHandler(this.btnKey8_Click);
            // 
            // btnKey9
            // 
            this.btnKey9.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey9.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey9.ForeColor = System.Drawing.Color.White;
            this.btnKey9.Location = new System.Drawing.Point(499, 147);
            this.btnKey9.Name = "btnKey9";
            this.btnKey9.Size = new System.Drawing.Size(108, 100);
            this.btnKey9.TabIndex = 14;
            this.btnKey9.Text = "9";
            this.btnKey9.UseVisualStyleBackColor = false;
            this.btnKey9.Click += new System.EventHandler(this.btnKey9_Click);
            // 
            // btnKey4
            // 
            this.btnKey4.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey4.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey4.ForeColor = System.Drawing.Color.White;
            this.btnKey4.Location = new System.Drawing.Point(275, 251);
            this.btnKey4.Name = "btnKey4";
            this.btnKey4.Size = new System.Drawing.Size(108, 100);
            this.btnKey4.TabIndex = 15;
            this.btnKey4.Text = "4";
            this.btnKey4.UseVisualStyleBackColor = false;
            this.btnKey4.Click += new System.EventHandler(this.btnKey4_Click);
            // 
            // btnKey5
            // 
            this.btnKey5.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey5.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey5.ForeColor = System.Drawing.Color.White;
            this.btnKey5.Location = new System.Drawing.Point(387, 251);
            this.btnKey5.Name = "btnKey5";
            this.btnKey5.Size = new System.Drawing.Size(108, 100);
            this.btnKey5.TabIndex = 16;
            this.btnKey5.Text = "5";
            this.btnKey5.UseVisualStyleBackColor = false;
            this.btnKey5.Click += new System.EventHandler(this.btnKey5_Click);
            // 
            // btnKey6
            // 
            this.btnKey6.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey6.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey6.ForeColor = System.Drawing.Color.White;
            this.btnKey6.Location = new System.Drawing.Point(499, 251);
            this.btnKey6.Name = "btnKey6";
            this.btnKey6.Size = new System.Drawing.Size(108, 100);
            this.btnKey6.TabIndex = 17;
            this.btnKey6.Text = "6";
            this.btnKey6.UseVisualStyleBackColor = false;
            this.btnKey6.Click += new System.EventHandler(this.btnKey6_Click);
            // 
            // btnKey1
            // 
            this.btnKey1.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey1.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey1.ForeColor = System.Drawing.Color.White;
            this.btnKey1.Location = new System.Drawing.Point(275, 355);
            this.btnKey1.Name = "btnKey1";
            this.btnKey1.Size = new System.Drawing.Size(108, 100);
            this.btnKey1.TabIndex = 18;
            this.btnKey1.Text = "1";
            this.btnKey1.UseVisualStyleBackColor = false;
            this.btnKey1.Click += new System.EventHandler(this.btnKey1_Click);
            // 
            // btnKey2
            // 
            this.btnKey2.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey2.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey2.ForeColor = System.Drawing.Color.White;
            this.btnKey2.Location = new System.Drawing.Point(387, 355);
            this.btnKey2.Name = "btnKey2";
            this.btnKey2.Size = new System.Drawing.Size(108, 100);
            this.btnKey2.TabIndex = 19;
            this.btnKey2.Text = "2";
            this.btnKey2.UseVisualStyleBackColor = false;
            this.btnKey2.Click += new System.EventHandler(this.btnKey2_Click);
            // 
            // btnKey3
            // 
            this.btnKey3.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey3.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey3.ForeColor = System.Drawing.Color.White;
            this.btnKey3.Location = new System.Drawing.Point(499, 355);
            this.btnKey3.Name = "btnKey3";
            this.btnKey3.Size = new System.Drawing.Size(108, 100);
            this.btnKey3.TabIndex = 20;
            this.btnKey3.Text = "3";
            this.btnKey3.UseVisualStyleBackColor = false;
            this.btnKey3.Click += new System.EventHandler(this.btnKey3_Click);
            // 
            // btnKey0
            // 
            this.btnKey0.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKey0.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKey0.ForeColor = System.Drawing.Color.White;
            this.btnKey0.Location = new System.Drawing.Point(275, 459);
            this.btnKey0.Name = "btnKey0";
            this.btnKey0.Size = new System.Drawing.Size(108, 100);
            this.btnKey0.TabIndex = 21;
            this.btnKey0.Text = "0";
            this.btnKey0.UseVisualStyleBackColor = false;
            this.btnKey0.Click += new System.EventHandler(this.btnKey0_Click);
            // 
            // btnKeyDecimalPoint
            // 
            this.btnKeyDecimalPoint.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKeyDecimalPoint.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKeyDecimalPoint.ForeColor = System.Drawing.Color.White;
            this.btnKeyDecimalPoint.Location = new System.Drawing.Point(387, 459);
            this.btnKeyDecimalPoint.Name = "btnKeyDecimalPoint";
            this.btnKeyDecimalPoint.Size = new System.Drawing.Size(108, 100);
            this.btnKeyDecimalPoint.TabIndex = 22;
            this.btnKeyDecimalPoint.Text = ".";
            this.btnKeyDecimalPoint.UseVisualStyleBackColor = false;
            this.btnKeyDecimalPoint.Click += new System.EventHandler(this.btnKeyDecimalPoint_Click);
            // 
            // btnKeyClear
            // 
            this.btnKeyClear.BackColor = System.Drawing.Color.LightSlateGray;
            this.btnKeyClear.Font = new System.Drawing.Font("Arial", 24F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnKeyClear.ForeColor = System.Drawing.Color.White;
            this.btnKeyClear.Location = new System.Drawing.Point(499, 459);
            this.btnKeyClear.Name = "btnKeyClear";
            this.btnKeyClear.Size = new System.Drawing.Size(108, 100);
            this.btnKeyClear.TabIndex = 23;
            this.btnKeyClear.Text = "C";
            this.btnKeyClear.UseVisualStyleBackColor = false;
            this.btnKeyClear.Click += new System.EventHandler(this.btnKeyClear_Click);
            // 
            // tcExchange
            // 
            this.tcExchange.Controls.Add(this.tabPageExchange1);
            this.tcExchange.Controls.Add(this.tabPageExchange2);
            this.tcExchange.Controls.Add(this.tabPageExchange3);
            this.tcExchange.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tcExchange.Location = new System.Drawing.Point(273, 145);
            this.tcExchange.Name = "tcExchange";
            this.tcExchange.SelectedIndex = 0;
            this.tcExchange.Size = new System.Drawing.Size(339, 417);
            this.tcExchange.TabIndex = 24;
            this.tcExchange.Visible = false;
            // 
            // tabPageExchange1
            // 
            this.tabPageExchange1.Controls.Add(this.btnExchange1_1);
            this.tabPageExchange1.Controls.Add(this.btnExchange1_2);
            this.tabPageExchange1.Controls.Add(this.btnExchange1_3);
            this.tabPageExchange1.Controls.Add(this.btnExchange1_4);
            this.tabPageExchange1.Controls.Add(this.btnExchange1_5);
            this.tabPageExchange1.Location = new System.Drawing.Point(4, 28);
            this.tabPageExchange1.Name = "tabPageExchange1";
            this.tabPageExchange1.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageExchange1.Size = new System.Drawing.Size(331, 385);
            this.tabPageExchange1.TabIndex = 0;
            this.tabPageExchange1.Text = "Exchange 1";
            this.tabPageExchange1.UseVisualStyleBackColor = true;
            // 
            // btnExchange1_1
            // 
            this.btnExchange1_1.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange1_1.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange1_1.Location = new System.Drawing.Point(8, 8);
            this.btnExchange1_1.Name = "btnExchange1_1";
            this.btnExchange1_1.Size = new System.Drawing.Size(313, 68);
            this.btnExchange1_1.TabIndex = 0;
            this.btnExchange1_1.Text = "Pattern 1";
            this.btnExchange1_1.UseVisualStyleBackColor = false;
            this.btnExchange1_1.Click += new System.EventHandler(this.btnExchange1_1_Click);
            // 
            // btnExchange1_2
            // 
            this.btnExchange1_2.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange1_2.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange1_2.Location = new System.Drawing.Point(8, 82);
            this.btnExchange1_2.Name = "btnExchange1_2";
            this.btnExchange1_2.Size = new System.Drawing.Size(313, 68);
            this.btnExchange1_2.TabIndex = 1;
            this.btnExchange1_2.Text = "Pattern 2";
            this.btnExchange1_2.UseVisualStyleBackColor = false;
            this.btnExchange1_2.Click += new System.EventHandler(this.btnExchange1_2_Click);
            // 
            // btnExchange1_3
            // 
            this.btnExchange1_3.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange1_3.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange1_3.Location = new System.Drawing.Point(8, 156);
            this.btnExchange1_3.Name = "btnExchange1_3";
            this.btnExchange1_3.Size = new System.Drawing.Size(313, 68);
            this.btnExchange1_3.TabIndex = 2;
            this.btnExchange1_3.Text = "Pattern 3";
            this.btnExchange1_3.UseVisualStyleBackColor = false;
            this.btnExchange1_3.Click += new System.EventHandler(this.btnExchange1_3_Click);
            // 
            // btnExchange1_4
            // 
            this.btnExchange1_4.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange1_4.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange1_4.Location = new System.Drawing.Point(8, 230);
            this.btnExchange1_4.Name = "btnExchange1_4";
            this.btnExchange1_4.Size = new System.Drawing.Size(313, 68);
            this.btnExchange1_4.TabIndex = 3;
            this.btnExchange1_4.Text = "Pattern 4";
            this.btnExchange1_4.UseVisualStyleBackColor = false;
            this.btnExchange1_4.Click += new System.EventHandler(this.btnExchange1_4_Click);
            // 
            // btnExchange1_5
            // 
            this.btnExchange1_5.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange1_5.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange1_5.Location = new System.Drawing.Point(8, 304);
            this.btnExchange1_5.Name = "btnExchange1_5";
            this.btnExchange1_5.Size = new System.Drawing.Size(313, 68);
            this.btnExchange1_5.TabIndex = 4;
            this.btnExchange1_5.Text = "Pattern 5";
            this.btnExchange1_5.UseVisualStyleBackColor = false;
            this.btnExchange1_5.Click += new System.EventHandler(this.btnExchange1_5_Click);
            // 
            // tabPageExchange2
            // 
            this.tabPageExchange2.Controls.Add(this.btnExchange2_1);
            this.tabPageExchange2.Controls.Add(this.btnExchange2_2);
            this.tabPageExchange2.Controls.Add(this.btnExchange2_3);
            this.tabPageExchange2.Controls.Add(this.btnExchange2_4);
            this.tabPageExchange2.Controls.Add(this.btnExchange2_5);
            this.tabPageExchange2.Location = new System.Drawing.Point(4, 28);
            this.tabPageExchange2.Name = "tabPageExchange2";
            this.tabPageExchange2.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageExchange2.Size = new System.Drawing.Size(331, 385);
            this.tabPageExchange2.TabIndex = 1;
            this.tabPageExchange2.Text = "Exchange 2";
            this.tabPageExchange2.UseVisualStyleBackColor = true;
            // 
            // btnExchange2_1
            // 
            this.btnExchange2_1.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange2_1.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange2_1.Location = new System.Drawing.Point(8, 8);
            this.btnExchange2_1.Name = "btnExchange2_1";
            this.btnExchange2_1.Size = new System.Drawing.Size(313, 68);
            this.btnExchange2_1.TabIndex = 0;
            this.btnExchange2_1.Text = "Pattern 1";
            this.btnExchange2_1.UseVisualStyleBackColor = false;
            this.btnExchange2_1.Click += new System.EventHandler(this.btnExchange2_1_Click);
            // 
            // btnExchange2_2
            // 
            this.btnExchange2_2.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange2_2.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange2_2.Location = new System.Drawing.Point(8, 82);
            this.btnExchange2_2.Name = "btnExchange2_2";
            this.btnExchange2_2.Size = new System.Drawing.Size(313, 68);
            this.btnExchange2_2.TabIndex = 1;
            this.btnExchange2_2.Text = "Pattern 2";
            this.btnExchange2_2.UseVisualStyleBackColor = false;
            this.btnExchange2_2.Click += new System.EventHandler(this.btnExchange2_2_Click);
            // 
            // btnExchange2_3
            // 
            this.btnExchange2_3.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange2_3.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange2_3.Location = new System.Drawing.Point(8, 156);
            this.btnExchange2_3.Name = "btnExchange2_3";
            this.btnExchange2_3.Size = new System.Drawing.Size(313, 68);
            this.btnExchange2_3.TabIndex = 2;
            this.btnExchange2_3.Text = "Pattern 3";
            this.btnExchange2_3.UseVisualStyleBackColor = false;
            this.btnExchange2_3.Click += new System.EventHandler(this.btnExchange2_3_Click);
            // 
            // btnExchange2_4
            // 
            this.btnExchange2_4.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange2_4.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange2_4.Location = new System.Drawing.Point(8, 230);
            this.btnExchange2_4.Name = "btnExchange2_4";
            this.btnExchange2_4.Size = new System.Drawing.Size(313, 68);
            this.btnExchange2_4.TabIndex = 3;
            this.btnExchange2_4.Text = "Pattern 4";
            this.btnExchange2_4.UseVisualStyleBackColor = false;
            this.btnExchange2_4.Click += new System.EventHandler(this.btnExchange2_4_Click);
            // 
            // btnExchange2_5
            // 
            this.btnExchange2_5.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange2_5.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange2_5.Location = new System.Drawing.Point(8, 304);
            this.btnExchange2_5.Name = "btnExchange2_5";
            this.btnExchange2_5.Size = new System.Drawing.Size(313, 68);
            this.btnExchange2_5.TabIndex = 4;
            this.btnExchange2_5.Text = "Pattern 5";
            this.btnExchange2_5.UseVisualStyleBackColor = false;
            this.btnExchange2_5.Click += new System.EventHandler(this.btnExchange2_5_Click);
            // 
            // tabPageExchange3
            // 
            this.tabPageExchange3.Controls.Add(this.btnExchange3_1);
            this.tabPageExchange3.Controls.Add(this.btnExchange3_2);
            this.tabPageExchange3.Controls.Add(this.btnExchange3_3);
            this.tabPageExchange3.Controls.Add(this.btnExchange3_4);
            this.tabPageExchange3.Controls.Add(this.btnExchange3_5);
            this.tabPageExchange3.Location = new System.Drawing.Point(4, 28);
            this.tabPageExchange3.Name = "tabPageExchange3";
            this.tabPageExchange3.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageExchange3.Size = new System.Drawing.Size(331, 385);
            this.tabPageExchange3.TabIndex = 2;
            this.tabPageExchange3.Text = "Exchange 3";
            this.tabPageExchange3.UseVisualStyleBackColor = true;
            // 
            // btnExchange3_1
            // 
            this.btnExchange3_1.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange3_1.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange3_1.Location = new System.Drawing.Point(8, 8);
            this.btnExchange3_1.Name = "btnExchange3_1";
            this.btnExchange3_1.Size = new System.Drawing.Size(313, 68);
            this.btnExchange3_1.TabIndex = 0;
            this.btnExchange3_1.Text = "Pattern 1";
            this.btnExchange3_1.UseVisualStyleBackColor = false;
            this.btnExchange3_1.Click += new System.EventHandler(this.btnExchange3_1_Click);
            // 
            // btnExchange3_2
            // 
            this.btnExchange3_2.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange3_2.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange3_2.Location = new System.Drawing.Point(8, 82);
            this.btnExchange3_2.Name = "btnExchange3_2";
            this.btnExchange3_2.Size = new System.Drawing.Size(313, 68);
            this.btnExchange3_2.TabIndex = 1;
            this.btnExchange3_2.Text = "Pattern 2";
            this.btnExchange3_2.UseVisualStyleBackColor = false;
            this.btnExchange3_2.Click += new System.EventHandler(this.btnExchange3_2_Click);
            // 
            // btnExchange3_3
            // 
            this.btnExchange3_3.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange3_3.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange3_3.Location = new System.Drawing.Point(8, 156);
            this.btnExchange3_3.Name = "btnExchange3_3";
            this.btnExchange3_3.Size = new System.Drawing.Size(313, 68);
            this.btnExchange3_3.TabIndex = 2;
            this.btnExchange3_3.Text = "Pattern 3";
            this.btnExchange3_3.UseVisualStyleBackColor = false;
            this.btnExchange3_3.Click += new System.EventHandler(this.btnExchange3_3_Click);
            // 
            // btnExchange3_4
            // 
            this.btnExchange3_4.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange3_4.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange3_4.Location = new System.Drawing.Point(8, 230);
            this.btnExchange3_4.Name = "btnExchange3_4";
            this.btnExchange3_4.Size = new System.Drawing.Size(313, 68);
            this.btnExchange3_4.TabIndex = 3;
            this.btnExchange3_4.Text = "Pattern 4";
            this.btnExchange3_4.UseVisualStyleBackColor = false;
            this.btnExchange3_4.Click += new System.EventHandler(this.btnExchange3_4_Click);
            // 
            // btnExchange3_5
            // 
            this.btnExchange3_5.BackColor = System.Drawing.Color.Aquamarine;
            this.btnExchange3_5.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExchange3_5.Location = new System.Drawing.Point(8, 304);
            this.btnExchange3_5.Name = "btnExchange3_5";
            this.btnExchange3_5.Size = new System.Drawing.Size(313, 68);
            this.btnExchange3_5.TabIndex = 4;
            this.btnExchange3_5.Text = "Pattern 5";
            this.btnExchange3_5.UseVisualStyleBackColor = false;
            this.btnExchange3_5.Click += new System.EventHandler(this.btnExchange3_5_Click);
            // 
            // pbStatus
            // 
            this.pbStatus.Location = new System.Drawing.Point(617, 3);
            this.pbStatus.Name = "pbStatus";
            this.pbStatus.Size = new System.Drawing.Size(394, 132);
            this.pbStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.pbStatus.TabIndex = 25;
            this.pbStatus.TabStop = false;
            this.pbStatus.Visible = false;
            // 
            // lblStatusFCC
            // 
            this.lblStatusFCC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lblStatusFCC.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblStatusFCC.Location = new System.Drawing.Point(617, 145);
            this.lblStatusFCC.Name = "lblStatusFCC";
            this.lblStatusFCC.Size = new System.Drawing.Size(394, 28);
            this.lblStatusFCC.TabIndex = 26;
            this.lblStatusFCC.Text = "";
            this.lblStatusFCC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblStatusNote
            // 
            this.lblStatusNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lblStatusNote.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblStatusNote.Location = new System.Drawing.Point(617, 177);
            this.lblStatusNote.Name = "lblStatusNote";
            this.lblStatusNote.Size = new System.Drawing.Size(394, 28);
            this.lblStatusNote.TabIndex = 27;
            this.lblStatusNote.Text = "";
            this.lblStatusNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblStatusCoin
            // 
            this.lblStatusCoin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lblStatusCoin.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblStatusCoin.Location = new System.Drawing.Point(617, 209);
            this.lblStatusCoin.Name = "lblStatusCoin";
            this.lblStatusCoin.Size = new System.Drawing.Size(394, 28);
            this.lblStatusCoin.TabIndex = 28;
            this.lblStatusCoin.Text = "";
            this.lblStatusCoin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblAnimeBar
            // 
            this.lblAnimeBar.BackColor = System.Drawing.Color.LightSteelBlue;
            this.lblAnimeBar.Location = new System.Drawing.Point(617, 241);
            this.lblAnimeBar.Name = "lblAnimeBar";
            this.lblAnimeBar.Size = new System.Drawing.Size(394, 4);
            this.lblAnimeBar.TabIndex = 29;
            this.lblAnimeBar.Text = "";
            this.lblAnimeBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblVersion
            // 
            this.lblVersion.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblVersion.Location = new System.Drawing.Point(617, 318);
            this.lblVersion.Name = "lblVersion";
            this.lblVersion.Size = new System.Drawing.Size(394, 20);
            this.lblVersion.TabIndex = 30;
            this.lblVersion.Text = "";
            this.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // pbItemImage
            // 
            this.pbItemImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbItemImage.Location = new System.Drawing.Point(617, 0);
            this.pbItemImage.Name = "pbItemImage";
            this.pbItemImage.Size = new System.Drawing.Size(394, 135);
            this.pbItemImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbItemImage.TabIndex = 31;
            this.pbItemImage.TabStop = false;
            this.pbItemImage.Visible = false;
            // 
            // dgvItemList
            // 
            this.dgvItemList.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.clmName,
            this.clmPrice});
            this.dgvItemList.AllowUserToAddRows = false;
            this.dgvItemList.AllowUserToDeleteRows = false;
            this.dgvItemList.AllowUserToResizeRows = false;
            this.dgvItemList.BackgroundColor = System.Drawing.Color.White;
            this.dgvItemList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvItemList.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.dgvItemList.Location = new System.Drawing.Point(617, 140);
            this.dgvItemList.MultiSelect = false;
            this.dgvItemList.Name = "dgvItemList";
            this.dgvItemList.ReadOnly = true;
            this.dgvItemList.RowHeadersVisible = false;
            this.dgvItemList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvItemList.Size = new System.Drawing.Size(394, 200);
            this.dgvItemList.TabIndex = 32;
            this.dgvItemList.Visible = false;
            this.dgvItemList.RowTemplate.Height = 28;
            this.dgvItemList.DoubleClick += new System.EventHandler(this.dgvItemList_DoubleClick);
            this.dgvItemList.Enter += new System.EventHandler(this.dgvItemList_Enter);
            this.dgvItemList.SelectionChanged += new System.EventHandler(this.dgvItemList_SelectionChanged);
            // 
            // clmName
            // 
            this.clmName.HeaderText = "Name";
            this.clmName.Name = "clmName";
            this.clmName.ReadOnly = true;
            this.clmName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.clmName.Width = 254;
            // 
            // clmPrice
            // 
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight;
            this.clmPrice.DefaultCellStyle = dataGridViewCellStyle1;
            this.clmPrice.HeaderText = "Price";
            this.clmPrice.Name = "clmPrice";
            this.clmPrice.ReadOnly = true;
            this.clmPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.clmPrice.Width = 120;
            // 
            // btnStart
            // 
            this.btnStart.Font = new System.Drawing.Font("Arial", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnStart.ForeColor = System.Drawing.Color.White;
            this.btnStart.Location = new System.Drawing.Point(617, 345);
            this.btnStart.Name = "btnStart";
            this.btnStart.Size = new System.Drawing.Size(195, 68);
            this.btnStart.TabIndex = 33;
            this.btnStart.Text = "Start";
            this.btnStart.UseVisualStyleBackColor = false;
            this.btnStart.Click += new System.EventHandler(this.btnStart_Click);
            // 
            // btnMode
            // 
            this.btnMode.Font = new System.Drawing.Font("Arial", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMode.ForeColor = System.Drawing.Color.White;
            this.btnMode.Location = new System.Drawing.Point(816, 345);
            this.btnMode.Name = "btnMode";
            this.btnMode.Size = new System.Drawing.Size(195, 68);
            this.btnMode.TabIndex = 34;
            this.btnMode.Text = "Mode";
            this.btnMode.UseVisualStyleBackColor = false;
            this.btnMode.Click += new System.EventHandler(this.btnMode_Click);
            // 
            // btnSubTotal
            // 
            this.btnSubTotal.Font = new System.Drawing.Font("Arial", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnSubTotal.ForeColor = System.Drawing.Color.White;
            this.btnSubTotal.Location = new System.Drawing.Point(617, 418);
            this.btnSubTotal.Name = "btnSubTotal";
            this.btnSubTotal.Size = new System.Drawing.Size(195, 68);
            this.btnSubTotal.TabIndex = 35;
            this.btnSubTotal.Text = "Subtotal";
            this.btnSubTotal.UseVisualStyleBackColor = false;
            this.btnSubTotal.Click += new System.EventHandler(this.btnSubTotal_Click);
            // 
            // btnFinal
            // 
            this.btnFinal.Font = new System.Drawing.Font("Arial", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnFinal.ForeColor = System.Drawing.Color.White;
            this.btnFinal.Location = new System.Drawing.Point(816, 418);
            this.btnFinal.Name = "btnFinal";
            this.btnFinal.Size = new System.Drawing.Size(195, 68);
            this.btnFinal.TabIndex = 36;
            this.btnFinal.Text = "Final";
            this.btnFinal.UseVisualStyleBackColor = false;
            this.btnFinal.Click += new System.EventHandler(this.btnFinal_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Font = new System.Drawing.Font("Arial", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnCancel.ForeColor = System.Drawing.Color.White;
            this.btnCancel.Location = new System.Drawing.Point(617, 491);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(394, 68);
            this.btnCancel.TabIndex = 37;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = false;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnMenu1
            // 
            this.btnMenu1.Controls.Add(this.pbMenu1);
            this.btnMenu1.Controls.Add(this.lblMenu1);
            this.btnMenu1.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu1.Location = new System.Drawing.Point(4, 569);
            this.btnMenu1.Name = "btnMenu1";
            this.btnMenu1.Size = new System.Drawing.Size(122, 150);
            this.btnMenu1.TabIndex = 38;
            this.btnMenu1.Text = "";
            this.btnMenu1.UseVisualStyleBackColor = false;
            this.btnMenu1.Click += new System.EventHandler(this.btnMenu1_Click);
            // 
            // pbMenu1
            // 
            this.pbMenu1.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu1.Location = new System.Drawing.Point(29, 8);
            this.pbMenu1.Name = "pbMenu1";
            this.pbMenu1.Size = new System.Drawing.Size(64, 64);
            this.pbMenu1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu1.TabIndex = 0;
            this.pbMenu1.TabStop = false;
            this.pbMenu1.Click += new System.EventHandler(this.btnMenu1_Click);
            // 
            // lblMenu1
            // 
            this.lblMenu1.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu1.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu1.Location = new System.Drawing.Point(2, 76);
            this.lblMenu1.Name = "lblMenu1";
            this.lblMenu1.Size = new System.Drawing.Size(118, 70);
            this.lblMenu1.TabIndex = 1;
            this.lblMenu1.Text = "";
            this.lblMenu1.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu1.Click += new System.EventHandler(this.btnMenu1_Click);
            // 
            // btnMenu2
            // 
            this.btnMenu2.Controls.Add(this.pbMenu2);
            this.btnMenu2.Controls.Add(this.lblMenu2);
            this.btnMenu2.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu2.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu2.Location = new System.Drawing.Point(130, 569);
            this.btnMenu2.Name = "btnMenu2";
            this.btnMenu2.Size = new System.Drawing.Size(122, 150);
            this.btnMenu2.TabIndex = 39;
            this.btnMenu2.Text = "";
            this.btnMenu2.UseVisualStyleBackColor = false;
            this.btnMenu2.Click += new System.EventHandler(this.btnMenu2_Click);
            // 
            // pbMenu2
            // 
            this.pbMenu2.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu2.Location = new System.Drawing.Point(29, 8);
            this.pbMenu2.Name = "pbMenu2";
            this.pbMenu2.Size = new System.Drawing.Size(64, 64);
            this.pbMenu2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu2.TabIndex = 0;
            this.pbMenu2.TabStop = false;
            this.pbMenu2.Click += new System.EventHandler(this.btnMenu2_Click);
            // 
            // lblMenu2
            // 
            this.lblMenu2.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu2.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu2.Location = new System.Drawing.Point(2, 76);
            this.lblMenu2.Name = "lblMenu2";
            this.lblMenu2.Size = new System.Drawing.Size(118, 70);
            this.lblMenu2.TabIndex = 1;
            this.lblMenu2.Text = "";
            this.lblMenu2.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu2.Click += new System.EventHandler(this.btnMenu2_Click);
            // 
            // btnMenu3
            // 
            this.btnMenu3.Controls.Add(this.pbMenu3);
            this.btnMenu3.Controls.Add(this.lblMenu3);
            this.btnMenu3.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu3.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu3.Location = new System.Drawing.Point(256, 569);
            this.btnMenu3.Name = "btnMenu3";
            this.btnMenu3.Size = new System.Drawing.Size(122, 150);
            this.btnMenu3.TabIndex = 40;
            this.btnMenu3.Text = "";
            this.btnMenu3.UseVisualStyleBackColor = false;
            this.btnMenu3.Click += new System.EventHandler(this.btnMenu3_Click);
            // 
            // pbMenu3
            // 
            this.pbMenu3.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu3.Location = new System.Drawing.Point(29, 8);
            this.pbMenu3.Name = "pbMenu3";
            this.pbMenu3.Size = new System.Drawing.Size(64, 64);
            this.pbMenu3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu3.TabIndex = 0;
            this.pbMenu3.TabStop = false;
            this.pbMenu3.Click += new System.EventHandler(this.btnMenu3_Click);
            // 
            // lblMenu3
            // 
            this.lblMenu3.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu3.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu3.Location = new System.Drawing.Point(2, 76);
            this.lblMenu3.Name = "lblMenu3";
            this.lblMenu3.Size = new System.Drawing.Size(118, 70);
            this.lblMenu3.TabIndex = 1;
            this.lblMenu3.Text = "";
            this.lblMenu3.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu3.Click += new System.EventHandler(this.btnMenu3_Click);
            // 
            // btnMenu4
            // 
            this.btnMenu4.Controls.Add(this.pbMenu4);
            this.btnMenu4.Controls.Add(this.lblMenu4);
            this.btnMenu4.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu4.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu4.Location = new System.Drawing.Point(382, 569);
            this.btnMenu4.Name = "btnMenu4";
            this.btnMenu4.Size = new System.Drawing.Size(122, 150);
            this.btnMenu4.TabIndex = 41;
            this.btnMenu4.Text = "";
            this.btnMenu4.UseVisualStyleBackColor = false;
            this.btnMenu4.Click += new System.EventHandler(this.btnMenu4_Click);
            // 
            // pbMenu4
            // 
            this.pbMenu4.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu4.Location = new System.Drawing.Point(29, 8);
            this.pbMenu4.Name = "pbMenu4";
            this.pbMenu4.Size = new System.Drawing.Size(64, 64);
            this.pbMenu4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu4.TabIndex = 0;
            this.pbMenu4.TabStop = false;
            this.pbMenu4.Click += new System.EventHandler(this.btnMenu4_Click);
            // 
            // lblMenu4
            // 
            this.lblMenu4.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu4.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu4.Location = new System.Drawing.Point(2, 76);
            this.lblMenu4.Name = "lblMenu4";
            this.lblMenu4.Size = new System.Drawing.Size(118, 70);
            this.lblMenu4.TabIndex = 1;
            this.lblMenu4.Text = "";
            this.lblMenu4.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu4.Click += new System.EventHandler(this.btnMenu4_Click);
            // 
            // btnMenu5
            // 
            this.btnMenu5.Controls.Add(this.pbMenu5);
            this.btnMenu5.Controls.Add(this.lblMenu5);
            this.btnMenu5.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu5.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu5.Location = new System.Drawing.Point(508, 569);
            this.btnMenu5.Name = "btnMenu5";
            this.btnMenu5.Size = new System.Drawing.Size(122, 150);
            this.btnMenu5.TabIndex = 42;
            this.btnMenu5.Text = "";
            this.btnMenu5.UseVisualStyleBackColor = false;
            this.btnMenu5.Click += new System.EventHandler(this.btnMenu5_Click);
            // 
            // pbMenu5
            // 
            this.pbMenu5.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu5.Location = new System.Drawing.Point(29, 8);
            this.pbMenu5.Name = "pbMenu5";
            this.pbMenu5.Size = new System.Drawing.Size(64, 64);
            this.pbMenu5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu5.TabIndex = 0;
            this.pbMenu5.TabStop = false;
            this.pbMenu5.Click += new System.EventHandler(this.btnMenu5_Click);
            // 
            // lblMenu5
            // 
            this.lblMenu5.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu5.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu5.Location = new System.Drawing.Point(2, 76);
            this.lblMenu5.Name = "lblMenu5";
            this.lblMenu5.Size = new System.Drawing.Size(118, 70);
            this.lblMenu5.TabIndex = 1;
            this.lblMenu5.Text = "";
            this.lblMenu5.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu5.Click += new System.EventHandler(this.btnMenu5_Click);
            // 
            // btnMenu6
            // 
            this.btnMenu6.Controls.Add(this.pbMenu6);
            this.btnMenu6.Controls.Add(this.lblMenu6);
            this.btnMenu6.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu6.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu6.Location = new System.Drawing.Point(634, 569);
            this.btnMenu6.Name = "btnMenu6";
            this.btnMenu6.Size = new System.Drawing.Size(122, 150);
            this.btnMenu6.TabIndex = 43;
            this.btnMenu6.Text = "";
            this.btnMenu6.UseVisualStyleBackColor = false;
            this.btnMenu6.Click += new System.EventHandler(this.btnMenu6_Click);
            // 
            // pbMenu6
            // 
            this.pbMenu6.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu6.Location = new System.Drawing.Point(29, 8);
            this.pbMenu6.Name = "pbMenu6";
            this.pbMenu6.Size = new System.Drawing.Size(64, 64);
            this.pbMenu6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu6.TabIndex = 0;
            this.pbMenu6.TabStop = false;
            this.pbMenu6.Click += new System.EventHandler(this.btnMenu6_Click);
            // 
            // lblMenu6
            // 
            this.lblMenu6.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu6.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu6.Location = new System.Drawing.Point(2, 76);
            this.lblMenu6.Name = "lblMenu6";
            this.lblMenu6.Size = new System.Drawing.Size(118, 70);
            this.lblMenu6.TabIndex = 1;
            this.lblMenu6.Text = "";
            this.lblMenu6.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu6.Click += new System.EventHandler(this.btnMenu6_Click);
            // 
            // btnMenu7
            // 
            this.btnMenu7.Controls.Add(this.pbMenu7);
            this.btnMenu7.Controls.Add(this.lblMenu7);
            this.btnMenu7.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu7.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu7.Location = new System.Drawing.Point(760, 569);
            this.btnMenu7.Name = "btnMenu7";
            this.btnMenu7.Size = new System.Drawing.Size(122, 150);
            this.btnMenu7.TabIndex = 44;
            this.btnMenu7.Text = "";
            this.btnMenu7.UseVisualStyleBackColor = false;
            this.btnMenu7.Click += new System.EventHandler(this.btnMenu7_Click);
            // 
            // pbMenu7
            // 
            this.pbMenu7.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu7.Location = new System.Drawing.Point(29, 8);
            this.pbMenu7.Name = "pbMenu7";
            this.pbMenu7.Size = new System.Drawing.Size(64, 64);
            this.pbMenu7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu7.TabIndex = 0;
            this.pbMenu7.TabStop = false;
            this.pbMenu7.Click += new System.EventHandler(this.btnMenu7_Click);
            // 
            // lblMenu7
            // 
            this.lblMenu7.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu7.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu7.Location = new System.Drawing.Point(2, 76);
            this.lblMenu7.Name = "lblMenu7";
            this.lblMenu7.Size = new System.Drawing.Size(118, 70);
            this.lblMenu7.TabIndex = 1;
            this.lblMenu7.Text = "";
            this.lblMenu7.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu7.Click += new System.EventHandler(this.btnMenu7_Click);
            // 
            // btnMenu8
            // 
            this.btnMenu8.Controls.Add(this.pbMenu8);
            this.btnMenu8.Controls.Add(this.lblMenu8);
            this.btnMenu8.BackColor = System.Drawing.Color.LightSteelBlue;
            this.btnMenu8.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMenu8.Location = new System.Drawing.Point(886, 569);
            this.btnMenu8.Name = "btnMenu8";
            this.btnMenu8.Size = new System.Drawing.Size(122, 150);
            this.btnMenu8.TabIndex = 45;
            this.btnMenu8.Text = "";
            this.btnMenu8.UseVisualStyleBackColor = false;
            this.btnMenu8.Click += new System.EventHandler(this.btnMenu8_Click);
            // 
            // pbMenu8
            // 
            this.pbMenu8.BackColor = System.Drawing.Color.Transparent;
            this.pbMenu8.Location = new System.Drawing.Point(29, 8);
            this.pbMenu8.Name = "pbMenu8";
            this.pbMenu8.Size = new System.Drawing.Size(64, 64);
            this.pbMenu8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbMenu8.TabIndex = 0;
            this.pbMenu8.TabStop = false;
            this.pbMenu8.Click += new System.EventHandler(this.btnMenu8_Click);
            // 
            // lblMenu8
            // 
            this.lblMenu8.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu8.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMenu8.Location = new System.Drawing.Point(2, 76);
            this.lblMenu8.Name = "lblMenu8";
            this.lblMenu8.Size = new System.Drawing.Size(118, 70);
            this.lblMenu8.TabIndex = 1;
            this.lblMenu8.Text = "";
            this.lblMenu8.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblMenu8.Click += new System.EventHandler(this.btnMenu8_Click);
            // 
            // frmProcess
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(1014, 724);
            this.Controls.Add(this.btnMenu8);
            this.Controls.Add(this.btnMenu7);
            this.Controls.Add(this.btnMenu6);
            this.Controls.Add(this.btnMenu5);
            this.Controls.Add(this.btnMenu4);
            this.Controls.Add(this.btnMenu3);
            this.Controls.Add(this.btnMenu2);
            this.Controls.Add(this.btnMenu1);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnFinal);
            this.Controls.Add(this.btnSubTotal);
            this.Controls.Add(this.btnMode);
            this.Controls.Add(this.btnStart);
            this.Controls.Add(this.dgvItemList);
            this.Controls.Add(this.pbItemImage);
            this.Controls.Add(this.lblVersion);
            this.Controls.Add(this.lblAnimeBar);
            this.Controls.Add(this.lblStatusCoin);
            this.Controls.Add(this.lblStatusNote);
            this.Controls.Add(this.lblStatusFCC);
            this.Controls.Add(this.pbStatus);
            this.Controls.Add(this.tcExchange);
            this.Controls.Add(this.btnKeyClear);
            this.Controls.Add(this.btnKeyDecimalPoint);
            this.Controls.Add(this.btnKey0);
            this.Controls.Add(this.btnKey3);
            this.Controls.Add(this.btnKey2);
            this.Controls.Add(this.btnKey1);
            this.Controls.Add(this.btnKey6);
            this.Controls.Add(this.btnKey5);
            this.Controls.Add(this.btnKey4);
            this.Controls.Add(this.btnKey9);
            this.Controls.Add(this.btnKey8);
            this.Controls.Add(this.btnKey7);
            this.Controls.Add(this.tbNumber);
            this.Controls.Add(this.lblChangeAmount);
            this.Controls.Add(this.tbChange);
            this.Controls.Add(this.lblModeDisplay);
            this.Controls.Add(this.tbDeposit);
            this.Controls.Add(this.lblDepositAmount);
            this.Controls.Add(this.tbTotal);
            this.Controls.Add(this.lblSalesTotal);
            this.Controls.Add(this.pnlInventory);
            this.Controls.Add(this.tbJournal);
            this.Controls.Add(this.tbJournalTitle);
            this.Controls.Add(this.pbLogo);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "frmProcess";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "POSStandard";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Window_Closing);
            this.Load += new System.EventHandler(this.frmProcess_Load);
            this.pnlInventory.ResumeLayout(false);
            this.gbNotes.ResumeLayout(false);
            this.gbNotes.PerformLayout();
            this.gbCoins.ResumeLayout(false);
            this.gbCoins.PerformLayout();
            this.tcExchange.ResumeLayout(false);
            this.tabPageExchange1.ResumeLayout(false);
            this.tabPageExchange2.ResumeLayout(false);
            this.tabPageExchange3.ResumeLayout(false);
            this.btnMenu1.ResumeLayout(false);
            this.btnMenu2.ResumeLayout(false);
            this.btnMenu3.ResumeLayout(false);
            this.btnMenu4.ResumeLayout(false);
            this.btnMenu5.ResumeLayout(false);
            this.btnMenu6.ResumeLayout(false);
            this.btnMenu7.ResumeLayout(false);
            this.btnMenu8.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pbLogo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbStatus)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbItemImage)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvItemList)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbMenu8)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
