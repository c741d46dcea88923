namespace POSStandard
{
    partial class frmRecovery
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

        #region Windows フォーム デザイナで生成されたコード

        private void InitializeComponent()
        {
            this.pbRecovery = new System.Windows.Forms.PictureBox();
            this.lblErrorCodeTitle = new System.Windows.Forms.Label();
            this.lblErrorCode = new System.Windows.Forms.Label();
            this.btnClose = new System.Windows.Forms.Button();
            this.btnReset = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.pbRecovery)).BeginInit();
            this.SuspendLayout();
            // 
            // pbRecovery
            // 
            this.pbRecovery.Location = new System.Drawing.Point(10, 10);
            this.pbRecovery.Name = "pbRecovery";
            this.pbRecovery.Size = new System.Drawing.Size(593, 424);
            this.pbRecovery.TabIndex = 0;
            this.pbRecovery.TabStop = false;
            // 
            // lblErrorCodeTitle
            // 
            this.lblErrorCodeTitle.AutoSize = true;
            this.lblErrorCodeTitle.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.lblErrorCodeTitle.Location = new System.Drawing.Point(625, 35);
            this.lblErrorCodeTitle.Name = "lblErrorCodeTitle";
            this.lblErrorCodeTitle.Size = new System.Drawing.Size(86, 18);
            this.lblErrorCodeTitle.TabIndex = 1;
            this.lblErrorCodeTitle.Text = "Error Code";
            // 
            // lblErrorCode
            // 
            this.lblErrorCode.AutoSize = true;
            this.lblErrorCode.Font = new System.Drawing.Font("Arial", 14.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.lblErrorCode.Location = new System.Drawing.Point(640, 60);
            this.lblErrorCode.Name = "lblErrorCode";
            this.lblErrorCode.Size = new System.Drawing.Size(82, 22);
            this.lblErrorCode.TabIndex = 2;
            this.lblErrorCode.Text = "0xXXXX";
            // 
            // btnClose
            // 
            this.btnClose.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.btnClose.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnClose.Location = new System.Drawing.Point(400, 480);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(180, 70);
            this.btnClose.TabIndex = 3;
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
            // 
            // btnReset
            // 
            this.btnReset.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.btnReset.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnReset.Location = new System.Drawing.Point(600, 480);
            this.btnReset.Name = "btnReset";
            this.btnReset.Size = new System.Drawing.Size(180, 70);
            this.btnReset.TabIndex = 4;
            this.btnReset.Text = "Reset";
            this.btnReset.UseVisualStyleBackColor = true;
            this.btnReset.Click += new System.EventHandler(this.btnReset_Click);
            // 
            // frmRecovery
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(800, 571);
            this.Controls.Add(this.btnReset);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.lblErrorCode);
            this.Controls.Add(this.lblErrorCodeTitle);
            this.Controls.Add(this.pbRecovery);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmRecovery";
            this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
            this.Text = "frmRecovery";
            this.Load += new System.EventHandler(this.frmRecovery_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pbRecovery)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.PictureBox pbRecovery;
        private System.Windows.Forms.Label lblErrorCodeTitle;
        private System.Windows.Forms.Label lblErrorCode;
        private System.Windows.Forms.Button btnClose;
        private System.Windows.Forms.Button btnReset;
    }
}
