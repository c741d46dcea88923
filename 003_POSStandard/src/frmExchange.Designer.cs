namespace POSStandard
{
    partial class frmExchange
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
            this.lblDeposit = new System.Windows.Forms.Label();
            this.tbDeposit = new System.Windows.Forms.TextBox();
            this.dgvDenomi = new System.Windows.Forms.DataGridView();
            this.clmDenomi = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.clmStock = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.clmQuantity = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.lblDispense = new System.Windows.Forms.Label();
            this.tbDispense = new System.Windows.Forms.TextBox();
            this.lblDifference = new System.Windows.Forms.Label();
            this.tbDifference = new System.Windows.Forms.TextBox();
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
            this.lblTitle.Text = "Exchange";
            this.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblDeposit
            // 
            this.lblDeposit.Font = new System.Drawing.Font("Arial", 13.5F);
            this.lblDeposit.Location = new System.Drawing.Point(40, 52);
            this.lblDeposit.Name = "lblDeposit";
            this.lblDeposit.Size = new System.Drawing.Size(180, 28);
            this.lblDeposit.TabIndex = 1;
            this.lblDeposit.Text = "Deposit";
            this.lblDeposit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tbDeposit
            // 
            this.tbDeposit.Font = new System.Drawing.Font("Arial", 13.5F);
            this.tbDeposit.Location = new System.Drawing.Point(230, 52);
            this.tbDeposit.Name = "tbDeposit";
            this.tbDeposit.ReadOnly = true;
            this.tbDeposit.Size = new System.Drawing.Size(200, 28);
            this.tbDeposit.TabIndex = 2;
            this.tbDeposit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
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
            this.dgvDenomi.Location = new System.Drawing.Point(40, 92);
            this.dgvDenomi.MultiSelect = false;
            this.dgvDenomi.Name = "dgvDenomi";
            this.dgvDenomi.RowHeadersVisible = false;
            this.dgvDenomi.Size = new System.Drawing.Size(520, 250);
            this.dgvDenomi.TabIndex = 3;
            this.dgvDenomi.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvDenomi_CellValueChanged);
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
            // lblDispense
            // 
            this.lblDispense.Font = new System.Drawing.Font("Arial", 13.5F);
            this.lblDispense.Location = new System.Drawing.Point(40, 352);
            this.lblDispense.Name = "lblDispense";
            this.lblDispense.Size = new System.Drawing.Size(180, 28);
            this.lblDispense.TabIndex = 4;
            this.lblDispense.Text = "Dispense";
            this.lblDispense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tbDispense
            // 
            this.tbDispense.Font = new System.Drawing.Font("Arial", 13.5F);
            this.tbDispense.Location = new System.Drawing.Point(230, 352);
            this.tbDispense.Name = "tbDispense";
            this.tbDispense.ReadOnly = true;
            this.tbDispense.Size = new System.Drawing.Size(200, 28);
            this.tbDispense.TabIndex = 5;
            this.tbDispense.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblDifference
            // 
            this.lblDifference.Font = new System.Drawing.Font("Arial", 13.5F);
            this.lblDifference.Location = new System.Drawing.Point(40, 392);
            this.lblDifference.Name = "lblDifference";
            this.lblDifference.Size = new System.Drawing.Size(180, 28);
            this.lblDifference.TabIndex = 6;
            this.lblDifference.Text = "Difference";
            this.lblDifference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tbDifference
            // 
            this.tbDifference.Font = new System.Drawing.Font("Arial", 13.5F);
            this.tbDifference.Location = new System.Drawing.Point(230, 392);
            this.tbDifference.Name = "tbDifference";
            this.tbDifference.ReadOnly = true;
            this.tbDifference.Size = new System.Drawing.Size(200, 28);
            this.tbDifference.TabIndex = 7;
            this.tbDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // btnOK
            // 
            this.btnOK.Font = new System.Drawing.Font("Arial", 12F);
            this.btnOK.Location = new System.Drawing.Point(120, 440);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(160, 60);
            this.btnOK.TabIndex = 8;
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
            this.btnCancel.TabIndex = 9;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = false;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // frmExchange
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.LightSteelBlue;
            this.ClientSize = new System.Drawing.Size(600, 520);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.tbDifference);
            this.Controls.Add(this.lblDifference);
            this.Controls.Add(this.tbDispense);
            this.Controls.Add(this.lblDispense);
            this.Controls.Add(this.dgvDenomi);
            this.Controls.Add(this.tbDeposit);
            this.Controls.Add(this.lblDeposit);
            this.Controls.Add(this.lblTitle);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmExchange";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "frmExchange";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmExchange_FormClosed);
            this.Load += new System.EventHandler(this.frmExchange_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dgvDenomi)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label lblTitle;
        private System.Windows.Forms.Label lblDeposit;
        private System.Windows.Forms.TextBox tbDeposit;
        private System.Windows.Forms.DataGridView dgvDenomi;
        private System.Windows.Forms.DataGridViewTextBoxColumn clmDenomi;
        private System.Windows.Forms.DataGridViewTextBoxColumn clmStock;
        private System.Windows.Forms.DataGridViewTextBoxColumn clmQuantity;
        private System.Windows.Forms.Label lblDispense;
        private System.Windows.Forms.TextBox tbDispense;
        private System.Windows.Forms.Label lblDifference;
        private System.Windows.Forms.TextBox tbDifference;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnCancel;
    }
}
