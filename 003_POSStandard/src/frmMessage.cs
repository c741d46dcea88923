/*
 * Shows a borderless modal message box: a caller creates the form, assigns Message and calls
 * ShowDialog, the Load handler copies that text into the label, and the OK button closes the form.
 */
using System;
using System.Windows.Forms;

namespace POSStandard
{
    public partial class frmMessage : Form
    {
        /// <summary>
        /// Read only once, in the Load handler, so Message must be assigned before ShowDialog. If
        /// it is still null, the label keeps its designer text.
        /// </summary>
        private string mMessage = null;

        /// <summary>
        /// True while the constructor is showing its own initialization error form.
        /// </summary>
        private static bool mShowingInitError = false;

        public frmMessage()
        {
            try
            {
                InitializeComponent();
            }
            catch (Exception ex)
            {
                LogWriter.writeDebugLog(ex.ToString());
                string strErrorMessage = "Error Initialize" + "\r\n\r\n" + Properties.Resources.EXCEPTION_MSG;
                // The static flag stops recursion: the nested frmMessage runs this constructor
                // again, and if InitializeComponent fails there too, it only logs.
                if (!mShowingInitError)
                {
                    mShowingInitError = true;
                    try
                    {
                        frmMessage objFormMessage = new frmMessage();
                        objFormMessage.Message = strErrorMessage;
                        objFormMessage.ShowDialog();
                    }
                    finally
                    {
                        mShowingInitError = false;
                    }
                }
            }
        }

        public string Message
        {
            set { this.mMessage = value; }
        }

        private void frmMessage_Load(object sender, EventArgs e)
        {
            if (null != mMessage)
            {
                lblMessage.Text = mMessage;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
