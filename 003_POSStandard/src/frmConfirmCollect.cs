/*
 * Modal dialog that confirms a collection and returns two choices: whether the IF cassette goes to
 * the exit, and where coins are transported. Callers set Message and call setCOFBVisible before
 * ShowDialog. After an OK result they read getIFCassetteCollect and getTransportDestination.
 * Hiding the coin section forces the destination to EXIT, because the OK handler only reads the
 * coin radio buttons while they are visible.
 */
using System;
using System.Windows.Forms;
using POSStandard;

namespace POSStandard
{
    public partial class frmConfirmCollect : Form
    {
        /// <summary>
        /// Starts from the designer default, where COFB is checked, so it is COFB unless
        /// setCOFBVisible(false) changes it.
        /// </summary>
        private int mTransportDestination;
        /// <summary>
        /// Stays at the int default of 0 until OK is pressed, so it is not set after Cancel.
        /// </summary>
        private int mIFCassetteCollect;
        public string Message
        {
            set
            {
                mMessage = value;
            }
        }
        private string mMessage;

        public frmConfirmCollect()
        {
            InitializeComponent();
            if (rbnCOFB.Checked == true)
            {
                mTransportDestination = Const.TransportDestination.COFB;
            }
            else
            {
                mTransportDestination = Const.TransportDestination.EXIT;
            }
        }

        public int getIFCassetteCollect()
        {
            return mIFCassetteCollect;
        }

        public int getTransportDestination()
        {
            return mTransportDestination;
        }

        private void frmConfirmCollect_Load(object sender, EventArgs e)
        {
            // Message must be assigned before the form loads; with null the designer text
            // "Message" remains.
            if (mMessage != null)
            {
                lblMessage.Text = mMessage;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            if (rbnCollectToExit.Checked == true)
            {
                mIFCassetteCollect = Const.CollectIFCassette.COLLECT;
            }
            else
            {
                mIFCassetteCollect = Const.CollectIFCassette.NOT_COLLECT;
            }
            // When setCOFBVisible(false) hid the coin controls, this is skipped and the EXIT set
            // there is kept.
            if (lblCoin.Visible == true)
            {
                if (rbnCOFB.Checked == true)
                {
                    mTransportDestination = Const.TransportDestination.COFB;
                }
                else
                {
                    mTransportDestination = Const.TransportDestination.EXIT;
                }
            }
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        public void setCOFBVisible(bool bIsVisible)
        {
            if (bIsVisible == true)
            {
                lblCoin.Visible = true;
                rbnCOFB.Visible = true;
                rbnExit.Visible = true;

            }
            else
            {
                lblCoin.Visible = false;
                rbnCOFB.Visible = false;
                rbnExit.Visible = false;
                // Forces EXIT here because the OK handler won't overwrite it while the coin
                // controls are hidden.
                mTransportDestination = Const.TransportDestination.EXIT;
            }
        }
    }
}
