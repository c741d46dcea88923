using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Windows.Forms;
using POSStandard;

namespace CSTests
{
    /// <summary>
    /// POSStandard as Main joins it, in the test process: settings pointed at the stand-in, the
    /// working folder the program's own, the menus' image table filled, then (for a window) the
    /// login through frmLogin and frmProcess shown until its Start button is enabled. Dialogs the
    /// program opens (frmMessage, frmConfirm, ...) are answered through Answer.
    /// </summary>
    public sealed class PosStandardWindow : IDisposable
    {
        private static readonly Assembly Program = typeof(WebService).Assembly;
        private readonly string mFolder = Directory.GetCurrentDirectory();

        public frmProcess Form { get; private set; }

        /// <summary>Every message text a frmMessage showed while the window was open, in order.</summary>
        public readonly List<string> Messages = new List<string>();

        /// <summary>The frmMessages already read into Messages and closed.</summary>
        private readonly HashSet<Form> mRead = new HashSet<Form>();

        /// <summary>
        /// Reads and closes a frmMessage that shows up outside Answer too (say from a completion
        /// that lands later), and any other dialog opened outside Answer, so each ends up in
        /// Messages (a dialog by its type name) instead of holding the run in its modal loop for good.
        /// </summary>
        private Timer mMessageReader;

        /// <summary>How many Answer calls are running.</summary>
        private int mAnswering;

        /// <summary>The program's settings (internal, so through reflection).</summary>
        public static ApplicationSettingsBase Settings
        {
            get
            {
                return (ApplicationSettingsBase)Program.GetType("POSStandard.Properties.Settings")
                    .GetProperty("Default", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static)
                    .GetValue(null, null);
            }
        }

        /// <summary>What Main does before the login, with the service at the stand-in.</summary>
        public PosStandardWindow(StubFixture stub)
        {
            Settings.Reload();
            Settings["POSStandard_WebReference_LantaFenService"] = stub.Url;
            Settings["RegisterEventPort"] = FreePort();
            // Each receipt starts OPOSPrinter (a process); only the receipt tests turn printing on.
            Settings["PrintReceipt"] = false;
            // WebService.Instance reads the URL once, when it is first made: start from a new one.
            Program.GetType("POSStandard.WebService").GetField("_instance", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, null);
            // The menus, the logo and the item images are read relative to the working folder, as
            // when the program is started from its own folder.
            Directory.SetCurrentDirectory(Path.GetDirectoryName(Program.Location));
            Type images = Program.GetType("POSStandard.ImageSrcData");
            if ("" == (string)images.GetMethod("getImageSrcData").Invoke(null, new object[] { "" }))
            {
                images.GetMethod("initialize").Invoke(null, null);
            }
            UserInformation.initialize();
        }

        /// <summary>Logs in through frmLogin and shows frmProcess connected to the machine.</summary>
        public PosStandardWindow Open(string userID = "0001", string password = "1111")
        {
            var login = new frmLogin();
            login.Show();
            login.Controls.Find("tbUserID", true)[0].Text = userID;
            login.Controls.Find("tbPassword", true)[0].Text = password;
            Answer(() => ((Button)login.Controls.Find("btnOK", true)[0]).PerformClick());
            login.Close();
            Form = new frmProcess { POS_IP_Address = "127.0.0.1", UserID = UserInformation.ID };
            mMessageReader = new Timer { Interval = 100 };
            mMessageReader.Tick += (s, e) => Application.OpenForms.Cast<Form>()
                .Where(f => f.Visible && (f is frmMessage || f.Modal && 0 == mAnswering)).ToList().ForEach(f => Read(f, true));
            mMessageReader.Start();
            Form.Show();
            if (!WaitUntil(() => Find("btnStart").Enabled))
            {
                throw new TimeoutException("frmProcess did not get ready: " + string.Join(" | ", Messages));
            }
            return this;
        }

        /// <summary>What Main does once frmProcess has ended.</summary>
        public static void End()
        {
            Program.GetType("POSStandard.Program").GetMethod("closeSession", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
        }

        /// <summary>A control of frmProcess (or of an open form) by its name.</summary>
        public Control Find(string name)
        {
            return Find(Form, name);
        }

        public static Control Find(Control parent, string name)
        {
            return parent.Controls.Find(name, true).Single();
        }

        /// <summary>Clicks a button of frmProcess as a user would.</summary>
        public void Click(string name)
        {
            ((Button)Find(name)).PerformClick();
        }

        /// <summary>Runs the message loop until the condition holds; false after the timeout.</summary>
        public static bool WaitUntil(Func<bool> condition, int timeoutMs = 20000)
        {
            DateTime end = DateTime.UtcNow.AddMilliseconds(timeoutMs);
            while (!condition())
            {
                if (DateTime.UtcNow > end) return false;
                Application.DoEvents();
                System.Threading.Thread.Sleep(10);
            }
            return true;
        }

        /// <summary>
        /// Runs the action; every frmMessage it opens is read into Messages and closed, and any
        /// other dialog it opens is handed to the answer (which fills it and closes it, e.g. by
        /// clicking its OK), as a user in front of the screen would.
        /// </summary>
        public void Answer(Action action, Action<Form> answer = null)
        {
            var seen = new HashSet<Form>(Application.OpenForms.Cast<Form>());
            using (var timer = new Timer { Interval = 100 })
            {
                timer.Tick += (s, e) =>
                {
                    foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                    {
                        if (seen.Contains(form) || !form.Visible) continue;
                        seen.Add(form);
                        if (!Read(form) && answer != null)
                        {
                            answer(form);
                        }
                    }
                };
                timer.Start();
                mAnswering++;
                try
                {
                    action();
                }
                finally
                {
                    mAnswering--;
                }
            }
        }

        /// <summary>
        /// True for a frmMessage, or any form when stray: its text (a dialog's type name) is read
        /// into Messages (once) and it is closed.
        /// </summary>
        private bool Read(Form form, bool stray = false)
        {
            if (!(form is frmMessage || stray)) return false;
            if (mRead.Add(form))
            {
                Messages.Add(form is frmMessage ? Find(form, "lblMessage").Text : form.GetType().Name);
                form.Close();
            }
            return true;
        }

        public void Dispose()
        {
            if (mMessageReader != null) mMessageReader.Dispose();
            if (Form != null && !Form.IsDisposed)
            {
                // Calls still on their way land before the window goes.
                WaitUntil(() => false, 500);
                // Closing (not only disposing) unhooks the window from the program's shared
                // singletons (MenuBtnManager, ReceiptPrintThread), as the program does at its end.
                // Its event thread is told to stop too (as PowerControl does), else it outlives
                // the window and keeps re-listening on the next window's port once its
                // stand-in goes.
                typeof(frmProcess).GetField("mIsStopListeningThread", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(Form, true);
                Form.Close();
                Form.Dispose();
                // Else the stand-in keeps sending this window's events to its port, and a listener
                // thread left from it hands them to the next window (say a deposit of 0 replayed).
                End();
            }
            Directory.SetCurrentDirectory(mFolder);
        }

        private static int FreePort()
        {
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }
    }
}
