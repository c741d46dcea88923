namespace POSStandard
{
    partial class frmInitialSetting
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
            this.lbl_FCC_IP_Address = new System.Windows.Forms.Label();
            this.tb_FCC_IP_Address = new System.Windows.Forms.TextBox();
            this.gbSubCurrency = new System.Windows.Forms.GroupBox();
            this.tbSubCurrency = new System.Windows.Forms.TextBox();
            this.tbExchangeRate = new System.Windows.Forms.TextBox();
            this.lblExchangeRate = new System.Windows.Forms.Label();
            this.chbIsSubCurrencyEnable = new System.Windows.Forms.CheckBox();
            this.btnCancel = new System.Windows.Forms.Button();
            this.cmb_POS_IP_Address = new System.Windows.Forms.ComboBox();
            this.lbl_POS_IP_address = new System.Windows.Forms.Label();
            this.lblMainCurrency = new System.Windows.Forms.Label();
            this.tbMainCurrency = new System.Windows.Forms.TextBox();
            this.btnOK = new System.Windows.Forms.Button();
            this.gbSubCurrency.SuspendLayout();
            this.SuspendLayout();
            // 
            // lbl_FCC_IP_Address
            // 
            this.lbl_FCC_IP_Address.AutoSize = true;
            this.lbl_FCC_IP_Address.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.lbl_FCC_IP_Address.Location = new System.Drawing.Point(18, 93);
            this.lbl_FCC_IP_Address.Name = "lbl_FCC_IP_Address";
            this.lbl_FCC_IP_Address.Size = new System.Drawing.Size(145, 27);
            this.lbl_FCC_IP_Address.TabIndex = 0;
            this.lbl_FCC_IP_Address.Text = "FCC IP Address";
            // 
            // tb_FCC_IP_Address
            // 
            this.tb_FCC_IP_Address.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.tb_FCC_IP_Address.Location = new System.Drawing.Point(200, 90);
            this.tb_FCC_IP_Address.MaxLength = 15;
            this.tb_FCC_IP_Address.Name = "tb_FCC_IP_Address";
            this.tb_FCC_IP_Address.Size = new System.Drawing.Size(210, 34);
            this.tb_FCC_IP_Address.TabIndex = 1;
            this.tb_FCC_IP_Address.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.tb_FCC_IP_Address_KeyPress);
            // 
            // gbSubCurrency
            // 
            this.gbSubCurrency.Controls.Add(this.tbSubCurrency);
            this.gbSubCurrency.Controls.Add(this.tbExchangeRate);
            this.gbSubCurrency.Controls.Add(this.lblExchangeRate);
            this.gbSubCurrency.Controls.Add(this.chbIsSubCurrencyEnable);
            this.gbSubCurrency.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.gbSubCurrency.Location = new System.Drawing.Point(15, 200);
            this.gbSubCurrency.Name = "gbSubCurrency";
            this.gbSubCurrency.Size = new System.Drawing.Size(450, 140);
            this.gbSubCurrency.TabIndex = 2;
            this.gbSubCurrency.TabStop = false;
            this.gbSubCurrency.Text = "SubCurrency";
            // 
            // tbSubCurrency
            // 
            this.tbSubCurrency.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.tbSubCurrency.Location = new System.Drawing.Point(185, 37);
            this.tbSubCurrency.MaxLength = 3;
            this.tbSubCurrency.Name = "tbSubCurrency";
            this.tbSubCurrency.Size = new System.Drawing.Size(70, 34);
            this.tbSubCurrency.TabIndex = 8;
            // 
            // tbExchangeRate
            // 
            this.tbExchangeRate.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.tbExchangeRate.Location = new System.Drawing.Point(185, 90);
            this.tbExchangeRate.MaxLength = 11;
            this.tbExchangeRate.Name = "tbExchangeRate";
            this.tbExchangeRate.Size = new System.Drawing.Size(210, 34);
            this.tbExchangeRate.TabIndex = 9;
            this.tbExchangeRate.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.tbExchangeRate_KeyPress);
            // 
            // lblExchangeRate
            // 
            this.lblExchangeRate.AutoSize = true;
            this.lblExchangeRate.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.lblExchangeRate.Location = new System.Drawing.Point(20, 93);
            this.lblExchangeRate.Name = "lblExchangeRate";
            this.lblExchangeRate.Size = new System.Drawing.Size(140, 27);
            this.lblExchangeRate.TabIndex = 7;
            this.lblExchangeRate.Text = "Exchange Rate";
            // 
            // chbIsSubCurrencyEnable
            // 
            this.chbIsSubCurrencyEnable.AutoSize = true;
            this.chbIsSubCurrencyEnable.Location = new System.Drawing.Point(20, 40);
            this.chbIsSubCurrencyEnable.Name = "chbIsSubCurrencyEnable";
            this.chbIsSubCurrencyEnable.Size = new System.Drawing.Size(89, 31);
            this.chbIsSubCurrencyEnable.TabIndex = 0;
            this.chbIsSubCurrencyEnable.Text = "Enable";
            this.chbIsSubCurrencyEnable.UseVisualStyleBackColor = true;
            this.chbIsSubCurrencyEnable.CheckedChanged += new System.EventHandler(this.chbIsSubCurrencyEnable_CheckedChanged);
            // 
            // btnCancel
            // 
            this.btnCancel.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnCancel.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnCancel.Location = new System.Drawing.Point(50, 360);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(160, 60);
            this.btnCancel.TabIndex = 3;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // cmb_POS_IP_Address
            // 
            this.cmb_POS_IP_Address.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.cmb_POS_IP_Address.FormattingEnabled = true;
            this.cmb_POS_IP_Address.Location = new System.Drawing.Point(200, 30);
            this.cmb_POS_IP_Address.MaxLength = 15;
            this.cmb_POS_IP_Address.Name = "cmb_POS_IP_Address";
            this.cmb_POS_IP_Address.Size = new System.Drawing.Size(210, 35);
            this.cmb_POS_IP_Address.TabIndex = 4;
            this.cmb_POS_IP_Address.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.cmb_POS_IP_Address_KeyPress);
            // 
            // lbl_POS_IP_address
            // 
            this.lbl_POS_IP_address.AutoSize = true;
            this.lbl_POS_IP_address.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.lbl_POS_IP_address.Location = new System.Drawing.Point(18, 33);
            this.lbl_POS_IP_address.Name = "lbl_POS_IP_address";
            this.lbl_POS_IP_address.Size = new System.Drawing.Size(147, 27);
            this.lbl_POS_IP_address.TabIndex = 5;
            this.lbl_POS_IP_address.Text = "POS IP Address";
            // 
            // lblMainCurrency
            // 
            this.lblMainCurrency.AutoSize = true;
            this.lblMainCurrency.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.lblMainCurrency.Location = new System.Drawing.Point(18, 153);
            this.lblMainCurrency.Name = "lblMainCurrency";
            this.lblMainCurrency.Size = new System.Drawing.Size(136, 27);
            this.lblMainCurrency.TabIndex = 6;
            this.lblMainCurrency.Text = "Main Currency";
            // 
            // tbMainCurrency
            // 
            this.tbMainCurrency.Font = new System.Drawing.Font("メイリオ", 13.5F);
            this.tbMainCurrency.Location = new System.Drawing.Point(200, 150);
            this.tbMainCurrency.MaxLength = 3;
            this.tbMainCurrency.Name = "tbMainCurrency";
            this.tbMainCurrency.Size = new System.Drawing.Size(70, 34);
            this.tbMainCurrency.TabIndex = 7;
            // 
            // btnOK
            // 
            this.btnOK.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnOK.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnOK.Location = new System.Drawing.Point(380, 360);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(160, 60);
            this.btnOK.TabIndex = 8;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // frmInitialSetting
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(600, 450);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.tbMainCurrency);
            this.Controls.Add(this.lblMainCurrency);
            this.Controls.Add(this.lbl_POS_IP_address);
            this.Controls.Add(this.cmb_POS_IP_Address);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.gbSubCurrency);
            this.Controls.Add(this.tb_FCC_IP_Address);
            this.Controls.Add(this.lbl_FCC_IP_Address);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmInitialSetting";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "frmInitialSetting";
            this.Load += new System.EventHandler(this.frmInitialSetting_Load);
            this.gbSubCurrency.ResumeLayout(false);
            this.gbSubCurrency.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label lbl_FCC_IP_Address;
        private System.Windows.Forms.TextBox tb_FCC_IP_Address;
        private System.Windows.Forms.GroupBox gbSubCurrency;
        private System.Windows.Forms.CheckBox chbIsSubCurrencyEnable;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.ComboBox cmb_POS_IP_Address;
        private System.Windows.Forms.TextBox tbSubCurrency;
        private System.Windows.Forms.TextBox tbExchangeRate;
        private System.Windows.Forms.Label lblExchangeRate;
        private System.Windows.Forms.Label lbl_POS_IP_address;
        private System.Windows.Forms.Label lblMainCurrency;
        private System.Windows.Forms.TextBox tbMainCurrency;
        private System.Windows.Forms.Button btnOK;
    }
}
