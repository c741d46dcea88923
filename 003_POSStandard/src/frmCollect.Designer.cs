namespace POSStandard
{
    partial class frmCollect
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.lblTitle = new System.Windows.Forms.Label();
            this.dgvDenomi = new System.Windows.Forms.DataGridView();
            this.clmDenomi = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.clmStock = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.clmQuantity = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.lblCoinCollectTo = new System.Windows.Forms.Label();
            this.rbnCOFB = new System.Windows.Forms.RadioButton();
            this.rbnExit = new System.Windows.Forms.RadioButton();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.dgvDenomi)).BeginInit();
            this.SuspendLayout();
            // 
            // lblTitle
            // 
            this.lblTitle.Font = new System.Drawing.Font("Arial", 15.75F, System.Drawing.FontStyle.Bold);
            this.lblTitle.Location = new System.Drawing.Point(12, 9);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(576, 35);
            this.lblTitle.TabIndex = 0;
            this.lblTitle.Text = "Collect";
            this.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // dgvDenomi
            // 
            this.dgvDenomi.AllowUserToAddRows = false;
            this.dgvDenomi.AllowUserToDeleteRows = false;
            this.dgvDenomi.AllowUserToResizeRows = false;
            this.dgvDenomi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvDenomi.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.clmDenomi,
            this.clmStock,
            this.clmQuantity});
            this.dgvDenomi.Font = new System.Drawing.Font("Arial", 12F);
            this.dgvDenomi.Location = new System.Drawing.Point(40, 50);
            this.dgvDenomi.MultiSelect = false;
            this.dgvDenomi.Name = "dgvDenomi";
            this.dgvDenomi.RowHeadersVisible = false;
            this.dgvDenomi.Size = new System.Drawing.Size(520, 290);
            this.dgvDenomi.TabIndex = 1;
            // 
            // clmDenomi
            // 
            this.clmDenomi.HeaderText = "Currency";
            this.clmDenomi.Name = "clmDenomi";
            this.clmDenomi.ReadOnly = true;
            this.clmDenomi.Width = 200;
            // 
            // clmStock
            // 
            this.clmStock.HeaderText = "Stock";
            this.clmStock.Name = "clmStock";
            this.clmStock.ReadOnly = true;
            this.clmStock.Width = 150;
            // 
            // clmQuantity
            // 
            this.clmQuantity.HeaderText = "Quantity";
            this.clmQuantity.Name = "clmQuantity";
            this.clmQuantity.Width = 150;
            // 
            // lblCoinCollectTo
            // 
            this.lblCoinCollectTo.Font = new System.Drawing.Font("Arial", 13.5F);
            this.lblCoinCollectTo.Location = new System.Drawing.Point(40, 392);
            this.lblCoinCollectTo.Name = "lblCoinCollectTo";
            this.lblCoinCollectTo.Size = new System.Drawing.Size(180, 28);
            this.lblCoinCollectTo.TabIndex = 4;
            this.lblCoinCollectTo.Text = "Coins to";
            this.lblCoinCollectTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // rbnCOFB
            // 
            this.rbnCOFB.Checked = true;
            this.rbnCOFB.Font = new System.Drawing.Font("Arial", 13.5F);
            this.rbnCOFB.Location = new System.Drawing.Point(230, 392);
            this.rbnCOFB.Name = "rbnCOFB";
            this.rbnCOFB.Size = new System.Drawing.Size(120, 28);
            this.rbnCOFB.TabIndex = 5;
            this.rbnCOFB.TabStop = true;
            this.rbnCOFB.Text = "COFB";
            this.rbnCOFB.UseVisualStyleBackColor = true;
            // 
            // rbnExit
            // 
            this.rbnExit.Font = new System.Drawing.Font("Arial", 13.5F);
            this.rbnExit.Location = new System.Drawing.Point(360, 392);
            this.rbnExit.Name = "rbnExit";
            this.rbnExit.Size = new System.Drawing.Size(120, 28);
            this.rbnExit.TabIndex = 6;
            this.rbnExit.Text = "Exit";
            this.rbnExit.UseVisualStyleBackColor = true;
            // 
            // btnOK
            // 
            this.btnOK.Font = new System.Drawing.Font("Arial", 12F);
            this.btnOK.Location = new System.Drawing.Point(120, 440);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(160, 60);
            this.btnOK.TabIndex = 7;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = false;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Font = new System.Drawing.Font("Arial", 12F);
            this.btnCancel.Location = new System.Drawing.Point(320, 440);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(160, 60);
            this.btnCancel.TabIndex = 8;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = false;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // frmCollect
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.LightSteelBlue;
            this.ClientSize = new System.Drawing.Size(600, 520);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.rbnExit);
            this.Controls.Add(this.rbnCOFB);
            this.Controls.Add(this.lblCoinCollectTo);
            this.Controls.Add(this.dgvDenomi);
            this.Controls.Add(this.lblTitle);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmCollect";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "frmCollect";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmCollect_FormClosed);
            this.Load += new System.EventHandler(this.frmCollect_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dgvDenomi)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.DataGridView dgvDenomi;
        private System.Windows.Forms.DataGridViewTextBoxColumn clmDenomi;
        private System.Windows.Forms.DataGridViewTextBoxColumn clmStock;
        private System.Windows.Forms.DataGridViewTextBoxColumn clmQuantity;
        private System.Windows.Forms.Label lblCoinCollectTo;
        private System.Windows.Forms.RadioButton rbnCOFB;
        private System.Windows.Forms.RadioButton rbnExit;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnCancel;
    }
}
