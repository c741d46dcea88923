namespace POSStandard
{
    partial class frmConfirmCollect
    {
        /// <summary>
        /// 필수 디자이너 변수입니다.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 사용 중인 모든 리소스를 정리합니다.
        /// </summary>
        /// <param name="disposing">관리되는 리소스를 삭제해야 하면 true이고, 그렇지 않으면 false입니다.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form 디자이너에서 생성한 코드

        /// <summary>
        /// 디자이너 지원에 필요한 메서드입니다. 
        /// 이 메서드의 내용을 코드 편집기로 수정하지 마세요.
        /// </summary>
        private void InitializeComponent()
        {
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.lblMessage = new System.Windows.Forms.Label();
            this.lblCollectionCassette = new System.Windows.Forms.Label();
            this.pnlBill = new System.Windows.Forms.Panel();
            this.lblExitWarning = new System.Windows.Forms.Label();
            this.rbnCollectToExit = new System.Windows.Forms.RadioButton();
            this.rbnCollectionCassette = new System.Windows.Forms.RadioButton();
            this.lblBill = new System.Windows.Forms.Label();
            this.pnlCoin = new System.Windows.Forms.Panel();
            this.rbnExit = new System.Windows.Forms.RadioButton();
            this.rbnCOFB = new System.Windows.Forms.RadioButton();
            this.lblCoin = new System.Windows.Forms.Label();
            this.pnlBill.SuspendLayout();
            this.pnlCoin.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnCancel
            // 
            this.btnCancel.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnCancel.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(98)))), ((int)(((byte)(147)))), ((int)(((byte)(232)))));
            this.btnCancel.Location = new System.Drawing.Point(33, 283);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(186, 70);
            this.btnCancel.TabIndex = 2;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnOK.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(98)))), ((int)(((byte)(147)))), ((int)(((byte)(232)))));
            this.btnOK.Location = new System.Drawing.Point(273, 283);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(186, 70);
            this.btnOK.TabIndex = 3;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // lblMessage
            // 
            this.lblMessage.Font = new System.Drawing.Font("Arial", 13.5F);
            this.lblMessage.Location = new System.Drawing.Point(8, 23);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Size = new System.Drawing.Size(482, 30);
            this.lblMessage.TabIndex = 4;
            this.lblMessage.Text = "Message";
            this.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblCollectionCassette
            // 
            this.lblCollectionCassette.AutoSize = true;
            this.lblCollectionCassette.Font = new System.Drawing.Font("Arial", 15F);
            this.lblCollectionCassette.Location = new System.Drawing.Point(52, 70);
            this.lblCollectionCassette.Name = "lblCollectionCassette";
            this.lblCollectionCassette.Size = new System.Drawing.Size(173, 23);
            this.lblCollectionCassette.TabIndex = 5;
            this.lblCollectionCassette.Text = "Collect Destination";
            // 
            // pnlBill
            // 
            this.pnlBill.Controls.Add(this.lblExitWarning);
            this.pnlBill.Controls.Add(this.rbnCollectToExit);
            this.pnlBill.Controls.Add(this.rbnCollectionCassette);
            this.pnlBill.Controls.Add(this.lblBill);
            this.pnlBill.Location = new System.Drawing.Point(30, 100);
            this.pnlBill.Name = "pnlBill";
            this.pnlBill.Size = new System.Drawing.Size(440, 95);
            this.pnlBill.TabIndex = 6;
            // 
            // lblExitWarning
            // 
            this.lblExitWarning.AutoSize = true;
            this.lblExitWarning.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblExitWarning.Location = new System.Drawing.Point(138, 73);
            this.lblExitWarning.Name = "lblExitWarning";
            this.lblExitWarning.Size = new System.Drawing.Size(275, 18);
            this.lblExitWarning.TabIndex = 3;
            this.lblExitWarning.Text = "*** Exit is available only for IF Cassette";
            // 
            // rbnCollectToExit
            // 
            this.rbnCollectToExit.AutoSize = true;
            this.rbnCollectToExit.Font = new System.Drawing.Font("Arial", 15F);
            this.rbnCollectToExit.Location = new System.Drawing.Point(140, 40);
            this.rbnCollectToExit.Name = "rbnCollectToExit";
            this.rbnCollectToExit.Size = new System.Drawing.Size(60, 27);
            this.rbnCollectToExit.TabIndex = 2;
            this.rbnCollectToExit.Text = "Exit";
            this.rbnCollectToExit.UseVisualStyleBackColor = true;
            // 
            // rbnCollectionCassette
            // 
            this.rbnCollectionCassette.AutoSize = true;
            this.rbnCollectionCassette.Checked = true;
            this.rbnCollectionCassette.Font = new System.Drawing.Font("Arial", 15F);
            this.rbnCollectionCassette.Location = new System.Drawing.Point(140, 7);
            this.rbnCollectionCassette.Name = "rbnCollectionCassette";
            this.rbnCollectionCassette.Size = new System.Drawing.Size(198, 27);
            this.rbnCollectionCassette.TabIndex = 1;
            this.rbnCollectionCassette.TabStop = true;
            this.rbnCollectionCassette.Text = "Collection Cassette";
            this.rbnCollectionCassette.UseVisualStyleBackColor = true;
            // 
            // lblBill
            // 
            this.lblBill.AutoSize = true;
            this.lblBill.Font = new System.Drawing.Font("Arial", 15F);
            this.lblBill.Location = new System.Drawing.Point(35, 10);
            this.lblBill.Name = "lblBill";
            this.lblBill.Size = new System.Drawing.Size(72, 23);
            this.lblBill.TabIndex = 0;
            this.lblBill.Text = "CI-10B";
            // 
            // pnlCoin
            // 
            this.pnlCoin.Controls.Add(this.rbnExit);
            this.pnlCoin.Controls.Add(this.rbnCOFB);
            this.pnlCoin.Controls.Add(this.lblCoin);
            this.pnlCoin.Location = new System.Drawing.Point(30, 200);
            this.pnlCoin.Name = "pnlCoin";
            this.pnlCoin.Size = new System.Drawing.Size(440, 80);
            this.pnlCoin.TabIndex = 7;
            // 
            // rbnExit
            // 
            this.rbnExit.AutoSize = true;
            this.rbnExit.Font = new System.Drawing.Font("Arial", 15F);
            this.rbnExit.Location = new System.Drawing.Point(140, 40);
            this.rbnExit.Name = "rbnExit";
            this.rbnExit.Size = new System.Drawing.Size(60, 27);
            this.rbnExit.TabIndex = 3;
            this.rbnExit.Text = "Exit";
            this.rbnExit.UseVisualStyleBackColor = true;
            // 
            // rbnCOFB
            // 
            this.rbnCOFB.AutoSize = true;
            this.rbnCOFB.Checked = true;
            this.rbnCOFB.Font = new System.Drawing.Font("Arial", 15F);
            this.rbnCOFB.Location = new System.Drawing.Point(140, 7);
            this.rbnCOFB.Name = "rbnCOFB";
            this.rbnCOFB.Size = new System.Drawing.Size(83, 27);
            this.rbnCOFB.TabIndex = 2;
            this.rbnCOFB.TabStop = true;
            this.rbnCOFB.Text = "COFB";
            this.rbnCOFB.UseVisualStyleBackColor = true;
            // 
            // lblCoin
            // 
            this.lblCoin.AutoSize = true;
            this.lblCoin.Font = new System.Drawing.Font("Arial", 15F);
            this.lblCoin.Location = new System.Drawing.Point(35, 10);
            this.lblCoin.Name = "lblCoin";
            this.lblCoin.Size = new System.Drawing.Size(73, 23);
            this.lblCoin.TabIndex = 1;
            this.lblCoin.Text = "CI-10C";
            // 
            // frmConfirmCollect
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(500, 380);
            this.Controls.Add(this.pnlCoin);
            this.Controls.Add(this.pnlBill);
            this.Controls.Add(this.lblCollectionCassette);
            this.Controls.Add(this.lblMessage);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmConfirmCollect";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "frmConfirmCollect";
            this.Load += new System.EventHandler(this.frmConfirmCollect_Load);
            this.pnlBill.ResumeLayout(false);
            this.pnlBill.PerformLayout();
            this.pnlCoin.ResumeLayout(false);
            this.pnlCoin.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Label lblMessage;
        private System.Windows.Forms.Label lblCollectionCassette;
        private System.Windows.Forms.Panel pnlBill;
        private System.Windows.Forms.Panel pnlCoin;
        private System.Windows.Forms.RadioButton rbnCollectionCassette;
        private System.Windows.Forms.Label lblBill;
        private System.Windows.Forms.Label lblExitWarning;
        private System.Windows.Forms.RadioButton rbnCollectToExit;
        private System.Windows.Forms.RadioButton rbnExit;
        private System.Windows.Forms.RadioButton rbnCOFB;
        private System.Windows.Forms.Label lblCoin;
    }
}
