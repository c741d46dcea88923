namespace POSStandard
{
    partial class frmLockUnlock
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
            this.lblMessage = new System.Windows.Forms.Label();
            this.lblBill = new System.Windows.Forms.Label();
            this.lblCoin = new System.Windows.Forms.Label();
            this.btnBill = new System.Windows.Forms.Button();
            this.btnCoin = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblMessage
            // 
            this.lblMessage.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMessage.Location = new System.Drawing.Point(8, 8);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Size = new System.Drawing.Size(467, 83);
            this.lblMessage.TabIndex = 0;
            this.lblMessage.Text = "Message";
            this.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblBill
            // 
            this.lblBill.Font = new System.Drawing.Font("メイリオ", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblBill.Location = new System.Drawing.Point(74, 96);
            this.lblBill.Name = "lblBill";
            this.lblBill.Size = new System.Drawing.Size(100, 20);
            this.lblBill.TabIndex = 1;
            this.lblBill.Text = "BillUnit";
            this.lblBill.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblCoin
            // 
            this.lblCoin.Font = new System.Drawing.Font("メイリオ", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.lblCoin.Location = new System.Drawing.Point(311, 96);
            this.lblCoin.Name = "lblCoin";
            this.lblCoin.Size = new System.Drawing.Size(100, 20);
            this.lblCoin.TabIndex = 2;
            this.lblCoin.Text = "CoinUnit";
            this.lblCoin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // btnBill
            // 
            this.btnBill.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnBill.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnBill.Location = new System.Drawing.Point(30, 133);
            this.btnBill.Name = "btnBill";
            this.btnBill.Size = new System.Drawing.Size(188, 35);
            this.btnBill.TabIndex = 3;
            this.btnBill.Text = "Lock";
            this.btnBill.UseVisualStyleBackColor = true;
            this.btnBill.Click += new System.EventHandler(this.btnBill_Click);
            // 
            // btnCoin
            // 
            this.btnCoin.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnCoin.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnCoin.Location = new System.Drawing.Point(267, 133);
            this.btnCoin.Name = "btnCoin";
            this.btnCoin.Size = new System.Drawing.Size(188, 35);
            this.btnCoin.TabIndex = 4;
            this.btnCoin.Text = "Unlock";
            this.btnCoin.UseVisualStyleBackColor = true;
            this.btnCoin.Click += new System.EventHandler(this.btnCoin_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnCancel.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnCancel.Location = new System.Drawing.Point(30, 206);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(186, 70);
            this.btnCancel.TabIndex = 5;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // frmLockUnlock
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(485, 300);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnCoin);
            this.Controls.Add(this.btnBill);
            this.Controls.Add(this.lblCoin);
            this.Controls.Add(this.lblBill);
            this.Controls.Add(this.lblMessage);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmLockUnlock";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "frmLockUnlock";
            this.Load += new System.EventHandler(this.frmLockUnlock_Load);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Label lblMessage;
        private System.Windows.Forms.Label lblBill;
        private System.Windows.Forms.Label lblCoin;
        private System.Windows.Forms.Button btnBill;
        private System.Windows.Forms.Button btnCoin;
        private System.Windows.Forms.Button btnCancel;
    }
}
