/*
 * Shows a borderless OK/Cancel prompt: the caller sets Message before showing the form, Load
 * copies it into the label, and each button records its DialogResult and closes.
 */
using System;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmConfirm : Form
    {
        private string mMessage = null;

        public frmConfirm()
        {
            InitializeComponent();
        }

        public string Message
        {
            set { this.mMessage = value; }
        }

        private void frmConfirm_Load(object sender, EventArgs e)
        {
            // If Message was never set, the label keeps its designer text.
            if (null != mMessage)
            {
                lblMessage.Text = mMessage;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }
    }
}
