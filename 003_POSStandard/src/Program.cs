using System;
using System.Configuration;
using System.Windows.Forms;
using POSStandard.Properties;

namespace POSStandard
{
    static class Program
    {
        /// <summary>
        /// アプリケーションのメイン エントリ ポイント
        /// 初期設定 → ログイン → 処理画面の順に表示する
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);

            LogWriter.initialize(CommonUtility.getLogDir(), "Operation", "Debug");
            ImageSrcData.initialize();
            UserInformation.initialize();

            // 初期設定画面（保存済みの設定を表示する）
            Uri serviceUrl = new Uri(Settings.Default.POSStandard_WebReference_LantaFenService);
            frmInitialSetting setting = new frmInitialSetting();
            setting.MainCurrency = Settings.Default.MainCurrency;
            setting.IsEnableSubCurrency = Settings.Default.IsEnableSubCurrency;
            setting.SubCurrency = Settings.Default.SubCurrency;
            setting.ExchangeRate = Settings.Default.ExRate;
            setting.POS_IP_Address = Settings.Default.RegisterEventIP;
            setting.FCC_IP_Address = serviceUrl.Host;
            if (DialogResult.OK != setting.ShowDialog())
            {
                return;
            }

            // The service keeps its port and path; only the machine's address is replaced.
            UriBuilder newUrl = new UriBuilder(serviceUrl);
            newUrl.Host = setting.FCC_IP_Address;
            CommonUtility.writeInitialInfo(setting.MainCurrency, setting.IsEnableSubCurrency, setting.SubCurrency,
                setting.ExchangeRate, setting.POS_IP_Address, newUrl.Uri.ToString());

            // The web service reads its URL when WebService.Instance is first made, so the saved
            // values must be loaded again before the login opens the session.
            ConfigurationManager.RefreshSection("applicationSettings/POSStandard.Properties.Settings");
            Settings.Default.Reload();

            // ログイン画面
            frmLogin login = new frmLogin();
            if (DialogResult.OK != login.ShowDialog())
            {
                return;
            }

            Application.Run(new frmProcess { POS_IP_Address = Settings.Default.RegisterEventIP, UserID = UserInformation.ID });
            closeSession();
        }

        /// <summary>
        /// 処理画面の終了後：イベント登録（frmProcessと同じアドレスとポート）を解除し、セッションを閉じる。
        /// The machine may already be off (reboot, shutdown): the failure is only logged.
        /// </summary>
        static void closeSession()
        {
            try
            {
                WebService.Instance.UnRegisterEventOperation(Settings.Default.RegisterEventIP, Settings.Default.RegisterEventPort.ToString());
                WebService.Instance.CloseOperation();
            }
            catch (Exception e)
            {
                LogWriter.writeDebugLog(e.ToString());
            }
        }
    }
}
