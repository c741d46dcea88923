namespace POSStandard
{
    partial class frmReport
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
            this.lblDate = new System.Windows.Forms.Label();
            this.lblFilePathTitle = new System.Windows.Forms.Label();
            this.lblPrintMode = new System.Windows.Forms.Label();
            this.cmbDate = new System.Windows.Forms.ComboBox();
            this.lblFilePathContent = new System.Windows.Forms.Label();
            this.rbnExcel = new System.Windows.Forms.RadioButton();
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.rbnPrinter = new System.Windows.Forms.RadioButton();
            this.SuspendLayout();
            // 
            // lblDate
            // 
            this.lblDate.AutoSize = true;
            this.lblDate.Font = new System.Drawing.Font("Arial", 14F);
            this.lblDate.Location = new System.Drawing.Point(87, 40);
            this.lblDate.Name = "lblDate";
            this.lblDate.Size = new System.Drawing.Size(50, 22);
            this.lblDate.TabIndex = 0;
            this.lblDate.Text = "Date";
            // 
            // lblFilePathTitle
            // 
            this.lblFilePathTitle.AutoSize = true;
            this.lblFilePathTitle.Font = new System.Drawing.Font("Arial", 14F);
            this.lblFilePathTitle.Location = new System.Drawing.Point(60, 120);
            this.lblFilePathTitle.Name = "lblFilePathTitle";
            this.lblFilePathTitle.Size = new System.Drawing.Size(79, 22);
            this.lblFilePathTitle.TabIndex = 1;
            this.lblFilePathTitle.Text = "FilePath";
            // 
            // lblPrintMode
            // 
            this.lblPrintMode.AutoSize = true;
            this.lblPrintMode.Font = new System.Drawing.Font("Arial", 14F);
            this.lblPrintMode.Location = new System.Drawing.Point(40, 200);
            this.lblPrintMode.Name = "lblPrintMode";
            this.lblPrintMode.Size = new System.Drawing.Size(101, 22);
            this.lblPrintMode.TabIndex = 2;
            this.lblPrintMode.Text = "Print Mode";
            // 
            // cmbDate
            // 
            this.cmbDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbDate.Font = new System.Drawing.Font("Arial", 21.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.cmbDate.FormattingEnabled = true;
            this.cmbDate.Location = new System.Drawing.Point(162, 30);
            this.cmbDate.Name = "cmbDate";
            this.cmbDate.Size = new System.Drawing.Size(254, 41);
            this.cmbDate.TabIndex = 3;
            this.cmbDate.SelectedIndexChanged += new System.EventHandler(this.cmbDate_SelectedIndexChanged);
            // 
            // lblFilePathContent
            // 
            this.lblFilePathContent.Font = new System.Drawing.Font("Arial", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.lblFilePathContent.Location = new System.Drawing.Point(168, 123);
            this.lblFilePathContent.Name = "lblFilePathContent";
            this.lblFilePathContent.Size = new System.Drawing.Size(428, 52);
            this.lblFilePathContent.TabIndex = 4;
            this.lblFilePathContent.Text = "FilePath";
            // 
            // rbnExcel
            // 
            this.rbnExcel.AutoSize = true;
            this.rbnExcel.Checked = true;
            this.rbnExcel.Font = new System.Drawing.Font("Arial", 18F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.rbnExcel.Location = new System.Drawing.Point(170, 197);
            this.rbnExcel.Name = "rbnExcel";
            this.rbnExcel.Size = new System.Drawing.Size(88, 31);
            this.rbnExcel.TabIndex = 5;
            this.rbnExcel.TabStop = true;
            this.rbnExcel.Text = "Excel";
            this.rbnExcel.UseVisualStyleBackColor = true;
            // 
            // btnCancel
            // 
            this.btnCancel.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.btnCancel.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnCancel.Location = new System.Drawing.Point(107, 290);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(180, 70);
            this.btnCancel.TabIndex = 7;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // btnOK
            // 
            this.btnOK.Font = new System.Drawing.Font("Arial", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.btnOK.ForeColor = System.Drawing.Color.FromArgb(98, 147, 232);
            this.btnOK.Location = new System.Drawing.Point(370, 290);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(180, 70);
            this.btnOK.TabIndex = 8;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // rbnPrinter
            // 
            this.rbnPrinter.AutoSize = true;
            this.rbnPrinter.Font = new System.Drawing.Font("Arial", 18F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.rbnPrinter.Location = new System.Drawing.Point(320, 197);
            this.rbnPrinter.Name = "rbnPrinter";
            this.rbnPrinter.Size = new System.Drawing.Size(101, 31);
            this.rbnPrinter.TabIndex = 9;
            this.rbnPrinter.Text = "Printer";
            this.rbnPrinter.UseVisualStyleBackColor = true;
            // 
            // frmReport
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(650, 400);
            this.Controls.Add(this.rbnPrinter);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.rbnExcel);
            this.Controls.Add(this.lblFilePathContent);
            this.Controls.Add(this.cmbDate);
            this.Controls.Add(this.lblPrintMode);
            this.Controls.Add(this.lblFilePathTitle);
            this.Controls.Add(this.lblDate);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmReport";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "frmReport";
            this.Load += new System.EventHandler(this.frmReport_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label lblDate;
        private System.Windows.Forms.Label lblFilePathTitle;
        private System.Windows.Forms.Label lblPrintMode;
        private System.Windows.Forms.ComboBox cmbDate;
        private System.Windows.Forms.Label lblFilePathContent;
        private System.Windows.Forms.RadioButton rbnExcel;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.RadioButton rbnPrinter;
    }
}
