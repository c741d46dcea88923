/*
 * Provides static helpers for a point-of-sale client. They parse culture-formatted numbers,
 * DES-encrypt and decrypt strings, locate and create per-user log and report folders, read timeout
 * settings with fallbacks, map result codes to localized messages, and rewrite settings in the
 * executable's config file. calcLCV splits an amount into notes and coins: it sorts the stock with
 * MultiKeyComp, copies the requested currency's entries into the output list, and tries a greedy
 * pass capped by stock. If a remainder is left, it falls back to a backtracking search.
 * encryptString and decryptString both derive key and IV through resizeBytesArray, so the same
 * passphrase works on both sides.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Reflection;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Resources;
using System.Xml;
using System.Security.Cryptography;
using LcvLib;

namespace POSStandard
{
    /// <summary>
    /// Holds no fields, so every method is independent and keeps no state between calls.
    /// </summary>
    class CommonUtility
    {
        /// <summary>
        /// Removes the culture's group separators, then parses the text. A failed parse returns -1,
        /// the same value the text "-1" produces.
        /// </summary>
        public static double getDoubleTextValue(string inTextBoxValue)
        {
            // Formatting zero with N2 gives "0.00" in an en-US style culture, and trimming '0'
            // leaves "."; char.Parse needs exactly one character left. These lines sit outside the
            // try, so their exceptions reach the caller.
            string zero = String.Format(CultureResources.Culture, "{0:N2}", 0);
            char decimalSeparator = char.Parse(zero.Trim('0'));

            string thousand = String.Format(CultureResources.Culture, "{0:N2}", 1000);
            // "1,000.00" trimmed of '1', '0' and the decimal separator leaves ","; a culture that
            // writes "1.000,00" yields "." instead.
            char groupSeparator = char.Parse(thousand.Trim('1', '0', decimalSeparator));

            double result = 0;
            try
            {
                // Removes every occurrence, so "1,234,567.89" becomes "1234567.89".
                while (-1 != inTextBoxValue.IndexOf(groupSeparator))
                {
                    inTextBoxValue = inTextBoxValue.Remove(inTextBoxValue.IndexOf(groupSeparator), 1);
                }
                // Parses with the thread's current culture, not CultureResources.Culture, so both
                // must use the same decimal separator for fractions to be read.
                result = double.Parse(inTextBoxValue);
            }
            catch
            {
                // Null input makes IndexOf throw, and empty or non-numeric text makes Parse throw;
                // both end here.
                return -1;
            }
            return result;
        }

        /// <summary>
        /// UTF-8 encodes the text, encrypts it with DES using the provider's default mode and
        /// padding, and returns Base64.
        /// </summary>
        public static string encryptString(string inStr, string inKey)
        {
            byte[] plainBytes = System.Text.Encoding.UTF8.GetBytes(inStr);
            DESCryptoServiceProvider des = new DESCryptoServiceProvider();
            byte[] keyBytes = System.Text.Encoding.UTF8.GetBytes(inKey);

            // DES uses 8-byte keys and IVs, so both are built from the same folded passphrase and
            // end up identical.
            des.Key = resizeBytesArray(keyBytes, des.Key.Length);
            des.IV = resizeBytesArray(keyBytes, des.IV.Length);

            MemoryStream ms = new MemoryStream();
            ICryptoTransform encrypt = des.CreateEncryptor();
            CryptoStream cryStream = new CryptoStream(ms, encrypt, CryptoStreamMode.Write);
            cryStream.Write(plainBytes, 0, plainBytes.Length);
            // Writes the final padded block; ToArray must come after this call or the last block
            // is missing.
            cryStream.FlushFinalBlock();
            byte[] retByte = ms.ToArray();
            cryStream.Close();
            ms.Close();
            return Convert.ToBase64String(retByte);
        }

        /// <summary>
        /// Reverses encryptString and must derive the key and IV the same way. Null or empty input
        /// returns an empty string without decrypting, and text that is not Base64 throws from
        /// FromBase64String.
        /// </summary>
        public static string decryptString(string inStr, string inKey)
        {
            string retVal = string.Empty;
            if (inStr != null && string.Empty != inStr)
            {
                DESCryptoServiceProvider des = new DESCryptoServiceProvider();
                byte[] keyBytes = System.Text.Encoding.UTF8.GetBytes(inKey);

                des.Key = resizeBytesArray(keyBytes, des.Key.Length);
                des.IV = resizeBytesArray(keyBytes, des.IV.Length);

                byte[] cryptedBytes = Convert.FromBase64String(inStr);
                MemoryStream ms = new MemoryStream(cryptedBytes);
                ICryptoTransform decrypt = des.CreateDecryptor();
                CryptoStream cryStream = new CryptoStream(ms, decrypt, CryptoStreamMode.Read);
                StreamReader reader = new StreamReader(cryStream, System.Text.Encoding.UTF8);
                retVal = reader.ReadToEnd();
                reader.Close();
                cryStream.Close();
                ms.Close();
            }
            return retVal;
        }


        /// <summary>
        /// Fits a byte array to newSize. Shorter input is copied and padded with zeros. Longer
        /// input is folded by XOR, wrapping around the output: 10 bytes into 8 copies bytes 0-7,
        /// then XORs bytes 8 and 9 into positions 0 and 1.
        /// </summary>
        private static byte[] resizeBytesArray(byte[] bytes, int newSize)
        {
            byte[] newBytes = new byte[newSize];
            if (bytes.Length <= newSize)
            {
                for (int i = 0; i < bytes.Length; i++)
                {
                    newBytes[i] = bytes[i];
                }
            }
            else
            {
                int j = 0;
                for (int i = 0; i < bytes.Length; i++)
                {
                    // XOR works as a plain copy on the first pass because a new array starts
                    // zeroed.
                    newBytes[j++] ^= bytes[i];
                    if (j >= newBytes.Length)
                    {
                        j = 0;
                    }
                }
            }
            return newBytes;
        }

        /// <summary>
        /// Reads the file version of the running assembly and returns text such as "ver 1.2.3"; the
        /// revision part is left out.
        /// </summary>
        public static string getVersion()
        {
            FileVersionInfo myFileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location);

            int major = myFileVersionInfo.FileMajorPart;
            int minor = myFileVersionInfo.FileMinorPart;
            int build = myFileVersionInfo.FileBuildPart;

            return "ver " + major.ToString() + "." + minor.ToString() + "." + build.ToString();
        }


        /// <summary>
        /// Ends with a backslash so callers can append a file name directly, as writeInitialInfo
        /// does.
        /// </summary>
        public static string getCurrentDir()
        {
            return Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location) + "\\";
        }
        /// <summary>
        /// Builds the log folder under the user's Personal (Documents) folder and creates it on
        /// first use.
        /// </summary>
        public static string getLogDir()
        {
            string logDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\" + "Corvane"
                        + "\\" + "POSStandard" + "\\" + "log" + "\\";

            // CreateDirectory also creates any missing parent folders, so the first call builds
            // the whole chain.
            if (false == Directory.Exists(logDir))
            {
                Directory.CreateDirectory(logDir);
            }

            return logDir;
        }

        /// <summary>
        /// Same pattern as getLogDir, but for a report folder beside the log folder.
        /// </summary>
        public static string getReportDir()
        {
            string reportDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\" + "Corvane"
                        + "\\" + "POSStandard" + "\\" + "report" + "\\";

            if (false == Directory.Exists(reportDir))
            {
                Directory.CreateDirectory(reportDir);
            }

            return reportDir;
        }

        /// <summary>
        /// Transaction logs go in a subfolder of the log folder and are created independently of
        /// getLogDir.
        /// </summary>
        public static string getTranLogDir()
        {
            string logDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\" + "Corvane"
                        + "\\" + "POSStandard" + "\\" + "log" + "\\" + "Transaction" + "\\";

            if (false == Directory.Exists(logDir))
            {
                Directory.CreateDirectory(logDir);
            }

            return logDir;
        }

        /// <summary>
        /// Inventory logs get their own subfolder under the log folder.
        /// </summary>
        public static string getInventoryLogDir()
        {
            string inventoryDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\" + "Corvane"
                        + "\\" + "POSStandard" + "\\" + "log" + "\\" + "Inventory" + "\\";

            if (false == Directory.Exists(inventoryDir))
            {
                Directory.CreateDirectory(inventoryDir);
            }

            return inventoryDir;
        }

        /// <summary>
        /// Collect-charge logs get their own subfolder under the log folder.
        /// </summary>
        public static string getCollectChargeLogDir()
        {
            string collectChargeDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\" + "Corvane"
                        + "\\" + "POSStandard" + "\\" + "log" + "\\" + "CollectCharge" + "\\";

            if (false == Directory.Exists(collectChargeDir))
            {
                Directory.CreateDirectory(collectChargeDir);
            }

            return collectChargeDir;
        }

        /// <summary>
        /// Journal logs get their own subfolder under the log folder.
        /// </summary>
        public static string getJournalLogDir()
        {
            string journalDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\\" + "Corvane"
                        + "\\" + "POSStandard" + "\\" + "log" + "\\" + "Journal" + "\\";

            if (false == Directory.Exists(journalDir))
            {
                Directory.CreateDirectory(journalDir);
            }

            return journalDir;
        }

        /// <summary>
        /// Returns 5 when the setting is missing or not an integer.
        /// </summary>
        public static int getSyncTimeout()
        {
            int time = 5;
            try
            {
                time = int.Parse(Properties.Settings.Default.SyncTimeoutValue);
            }
            catch
            {
                /* do nothing... */
            }
            return time;
        }

        /// <summary>
        /// Returns 20 when the setting is missing or not an integer.
        /// </summary>
        public static int getAsyncTimeout()
        {
            int time = 20;
            try
            {
                time = int.Parse(Properties.Settings.Default.AsyncTimeoutValue);
            }
            catch
            {
                /* do nothing... */
            }
            return time;
        }

        /// <summary>
        /// Matches the code text exactly, so "01", " 1", null and unlisted codes such as "7" or
        /// "14" all get the unknown-result message.
        /// </summary>
        public static string getResultText(string inResultCode)
        {
            string resultString = string.Empty;
            switch (inResultCode)
            {
                case "1":
                    resultString = Properties.Resources.RESULT_1_MSG;
                    break;

                case "2":
                    resultString = Properties.Resources.RESULT_2_MSG;
                    break;

                case "3":
                    resultString = Properties.Resources.RESULT_3_MSG;
                    break;

                case "4":
                    resultString = Properties.Resources.RESULT_4_MSG;
                    break;

                case "5":
                    resultString = Properties.Resources.RESULT_5_MSG;
                    break;

                case "6":
                    resultString = Properties.Resources.RESULT_6_MSG;
                    break;

                case "9":
                    resultString = Properties.Resources.RESULT_9_MSG;
                    break;

                case "10":
                    resultString = Properties.Resources.RESULT_10_MSG;
                    break;

                case "11":
                    resultString = Properties.Resources.RESULT_11_MSG;
                    break;

                case "12":
                    resultString = Properties.Resources.RESULT_12_MSG;
                    break;

                case "13":
                    resultString = Properties.Resources.RESULT_13_MSG;
                    break;

                case "15":
                    resultString = Properties.Resources.RESULT_15_MSG;
                    break;

                case "16":
                    resultString = Properties.Resources.RESULT_16_MSG;
                    break;

                case "17":
                    resultString = Properties.Resources.RESULT_17_MSG;
                    break;

                case "20":
                    resultString = Properties.Resources.RESULT_20_MSG;
                    break;

                case "21":
                    resultString = Properties.Resources.RESULT_21_MSG;
                    break;

                case "22":
                    resultString = Properties.Resources.RESULT_22_MSG;
                    break;

                case "26":
                    resultString = Properties.Resources.RESULT_26_MSG;
                    break;

                case "32":
                    resultString = Properties.Resources.RESULT_32_MSG;
                    break;

                case "33":
                    resultString = Properties.Resources.RESULT_33_MSG;
                    break;

                case "34":
                    resultString = Properties.Resources.RESULT_34_MSG;
                    break;

                case "35":
                    resultString = Properties.Resources.RESULT_35_MSG;
                    break;

                case "36":
                    resultString = Properties.Resources.RESULT_36_MSG;
                    break;

                case "40":
                    resultString = Properties.Resources.RESULT_40_MSG;
                    break;

                case "43":
                    resultString = Properties.Resources.RESULT_43_MSG;
                    break;

                case "98":
                    resultString = Properties.Resources.RESULT_98_MSG;
                    break;

                case "99":
                    resultString = Properties.Resources.RESULT_99_MSG;
                    break;

                case "100":
                    resultString = Properties.Resources.RESULT_100_MSG;
                    break;

                default:
                    resultString = Properties.Resources.RESULT_UNKNOWN_MSG;
                    break;
            }
            return resultString;
        }

        /// <summary>
        /// Loads the config file next to the executable, sets the value element of six named
        /// settings and saves the file. Values already loaded into Properties.Settings.Default are
        /// not refreshed by this method.
        /// </summary>
        public static void writeInitialInfo(string inCurrency, bool inIsSubcurrencyEnable, string inSubCurrency, string inExchangeRate, string inPosIP, string inWebReference)
        {
            string strExecutablePath = getCurrentDir() + @"POSStandard.exe.config";
            FileInfo fileInfo = new FileInfo(strExecutablePath);

            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(fileInfo.FullName);

            // Selects only setting elements in the POSStandard.Properties.Settings section of
            // applicationSettings; Load throws if the file is absent.
            XmlNodeList nodeList = xmlDoc.SelectNodes(@"/configuration/applicationSettings/POSStandard.Properties.Settings/setting");
            
            foreach (XmlNode node in nodeList)
            {
				// Settings with other names are left untouched; if a name appears twice, each copy
				// is updated.
				if ("MainCurrency" == node.Attributes["name"].Value) 
                {
                    foreach (XmlNode rvNode in node)
                    {
                        if (rvNode.Name == "value")
                        {
                            rvNode.InnerText = inCurrency;
                        }
                    }
                }
                else if ("IsEnableSubCurrency" == node.Attributes["name"].Value)
                {
                    foreach (XmlNode rvNode in node)
                    {
                        if (rvNode.Name == "value")
                        {
                            // Stores "True" or "False", the form bool.ToString produces.
                            rvNode.InnerText = inIsSubcurrencyEnable.ToString();
                        }
                    }
                }
                else if ("SubCurrency" == node.Attributes["name"].Value)
                {
                    foreach (XmlNode rvNode in node)
                    {
                        if (rvNode.Name == "value")
                        {
                            rvNode.InnerText = inSubCurrency;
                        }
                    }
                }
                else if ("ExRate" == node.Attributes["name"].Value)
                {
                    foreach (XmlNode rvNode in node)
                    {
                        if (rvNode.Name == "value")
                        {
                            rvNode.InnerText = inExchangeRate;
                        }
                    }
                }
                else if ("RegisterEventIP" == node.Attributes["name"].Value)
                {
                    foreach (XmlNode rvNode in node)
                    {
                        if (rvNode.Name == "value")
                        {
                            rvNode.InnerText = inPosIP;
                        }
                    }
                }
                else if ("POSStandard_WebReference_LantaFenService" == node.Attributes["name"].Value)
                {
                    foreach (XmlNode rvNode in node)
                    {
                        if (rvNode.Name == "value")
                        {
                            rvNode.InnerText = inWebReference;
                        }
                    }
                }
            }
            // Overwrites the file in place, so the process needs write access to the program
            // folder.
            xmlDoc.Save(fileInfo.FullName);
        }

        /// <summary>
        /// Fills cashoutDenomiList with piece counts of currency inCc that make up inAmount and
        /// returns what could not be covered, 0 when exact. denominationList is sorted in place,
        /// and cashoutDenomiList is appended to, not cleared.
        /// </summary>
        public static long calcLCV(string inCc, long inAmount, List<Denomination> denominationList, ref List<Denomination> cashoutDenomiList)
        {
            // Sorts by currency ascending, then face value descending, then device id, so each
            // currency forms one block running from the largest to the smallest value.
            denominationList.Sort(new MultiKeyComp<Denomination>(
                (x, y) => x.Cc.CompareTo(y.Cc),
                (x, y) => y.Fv.CompareTo(x.Fv),
                (x, y) => x.Devid.CompareTo(y.Devid)
                ));

            for (int i = 0; i < denominationList.Count; i++)
            {
                if (inCc == denominationList[i].Cc)
                {
                    // Copies identity fields but not Piece, which keeps the new object's value
                    // until the passes below set it.
                    Denomination newDenomination = new Denomination();

                    newDenomination.Cc = denominationList[i].Cc;
                    newDenomination.Fv = denominationList[i].Fv;
                    newDenomination.Revision = denominationList[i].Revision;
                    newDenomination.Devid = denominationList[i].Devid;

                    cashoutDenomiList.Add(newDenomination);
                }
            }


            // Greedy pass. Amount 380 with stock 100x5, 50x2, 10x10 takes 3, 1 and 3, and rest
            // reaches 0. With stock 100x2, 50x1, 10x10 it takes 2, 1 and 10 and leaves 30.
            long rest = inAmount;
            for (int i = 0; i < cashoutDenomiList.Count; i++)
            {
                if (inCc != cashoutDenomiList[i].Cc)
                {
                    continue;
                }
                long result = 0;
                long remained = 0;

                for (int j = 0; j < denominationList.Count; j++)
                {
                    if (cashoutDenomiList[i].Cc == denominationList[j].Cc
                        && cashoutDenomiList[i].Fv == denominationList[j].Fv
                        && cashoutDenomiList[i].Devid == denominationList[j].Devid
                        && cashoutDenomiList[i].Revision == denominationList[j].Revision)
                    {
                        // A zero face value in inCc throws DivideByZeroException here.
                        result = Math.DivRem(rest, denominationList[j].Fv, out remained);
                        // If the stock covers the quotient, take it all. If the quotient is 0
                        // because the value exceeds rest, take nothing and carry rest forward.
                        if (result > 0 && result <= denominationList[j].Piece)
                        {
                            cashoutDenomiList[i].Piece = (int)result;
                            break;
                        }
                        else if (result <= denominationList[j].Piece)
                        {
                            break;
                        }
                        else
                        {
                            // Stock is short, so take every piece and add the value of the missing
                            // ones back: 380 against 100x2 gives 80 plus 100, which is 180.
                            cashoutDenomiList[i].Piece = denominationList[j].Piece;
                            remained += (result - denominationList[j].Piece) * denominationList[j].Fv;
                            break;
                        }
                    }
                }

                // A zero remainder ends the pass; otherwise the next smaller value gets what is
                // left.
                if (remained > 0)
                {
                    rest = remained;
                }
                else
                {
                    rest = 0;
                    break;
                }
            }
            // lcvResult starts as the greedy remainder and drops to the smallest remainder the
            // search reaches.
            long lcvResult = rest;
            if (lcvResult > 0)
            {
                int index = 0;
                long rem = inAmount;
                int prefindex = denominationList.Count - 1;
                // coin holds trial counts indexed like denominationList, covering all currencies,
                // not only inCc.
                int[] coin = new int[denominationList.Count];
                int[] substituteCnt = new int[denominationList.Count];
                int[] remainingSubstituteCnt = new int[denominationList.Count];
                int[] nom = new int[denominationList.Count];
                long smallerStockValue;
                int i;

                for (i = 0; i < denominationList.Count; ++i)
                {
                    nom[i] = denominationList[i].Fv;
                }

                // The counts from getSubstituteCnt act as per-position budgets for how often the
                // backtracking step may take a coin back from that position.
                CalcLCV.getSubstituteCnt(nom, out substituteCnt);

                for (int j = 0; j < substituteCnt.Length; j++)
                {
                    remainingSubstituteCnt[j] = substituteCnt[j];
                }

                bool over = true;
                // Because of the sort, this finds the smallest positive face value of inCc; i is
                // -1 if there is none.
                for (i = denominationList.Count - 1; i >= 0; i--)
                {
                    if (0 < denominationList[i].Fv && inCc == denominationList[i].Cc)
                    {
                        break;
                    }
                }
                for (; ; )
                {
                    bool skip = true;

                    if (0 == rem)
                    {
                        rest = rem;
                        break;
                    }

                    // index persists across outer iterations: it starts at 0 and, after a
                    // backtrack, resumes just below the position that was reduced.
                    for (; index < denominationList.Count; index++)
                    {
                        int current = denominationList[index].Fv;
                        int piece = denominationList[index].Piece;

                        // Only face values strictly below rem and in the requested currency are
                        // used in this pass.
                        if ((0 != current) && (current < rem) && (inCc == denominationList[index].Cc))
                        {
                            coin[index] = (int)(rem / current);
                            if (piece < coin[index])
                            {
                                coin[index] = piece;
                                // If the smallest value runs out of stock, skip becomes false and
                                // the whole search stops.
                                if (index == i) 
                                {  
                                    skip = false;
                                    break;
                                }
                            }
                            rem -= coin[index] * current;
                            if (0 == rem)
                            {
                                break;
                            }

                            // Sums the stock value of inCc below this position; for example, 10x3
                            // gives 30.
                            smallerStockValue = 0;
                            for (int j = index + 1; j < denominationList.Count; j++)
                            {
                                if (inCc == denominationList[j].Cc)
                                {
                                    smallerStockValue += denominationList[j].Fv * denominationList[j].Piece;
                                }
                            }

                            // If the smaller stock cannot cover rem, give one coin back and end
                            // this greedy pass without advancing index.
                            if (index + 1 < denominationList.Count && smallerStockValue < rem)
                            {
                                coin[index]--;
                                rem += denominationList[index].Fv;
                                break;
                            }
                        }
                    }
                    if (skip == false)
                    {
                        break;
                    }

                    // Tracks the best, that is smallest, remainder found so far.
                    if (lcvResult > rem)
                    {
                        lcvResult = rem;
                    }

                    if (rem > 0)
                    {
                        over = true;
                        // over is true only when every trial count is zero, meaning there is
                        // nothing left to back off.
                        for (int j = denominationList.Count - 1; j >= 0; j--)
                        {
                            if (0 < coin[j])
                            {
                                over = false;
                            }
                        }
                        if (true == over)
                        {
                            rest = rem;
                            break;
                        }


                        // Backtracks from the smallest position upward, taking one coin from the
                        // first position that still has budget and coins.
                        for (int j = denominationList.Count - 1; j >= 0; j--)
                        {
                            // Budget is used up here. Reaching position 0 ends the search;
                            // otherwise this position's coins go back into rem.
                            if (0 >= remainingSubstituteCnt[j])
                            {
                                if (j == 0)
                                {
                                    return lcvResult;
                                }
                                if (coin[j] > 0)
                                {
                                    rem += denominationList[j].Fv * coin[j];
                                    coin[j] = 0;

                                    over = true;
                                    for (int k = denominationList.Count - 1; k >= 0; k--)
                                    {
                                        if (0 < coin[k])
                                        {
                                            over = false;
                                        }
                                    }
                                    if (over == true)
                                    {
                                        // Returning here leaves cashoutDenomiList with the counts
                                        // from the greedy pass.
                                        return lcvResult;
                                    }
                                }
                            }
                            else
                            {
                                // Takes one coin back, restores the budgets of the positions below
                                // it, and restarts the greedy pass at j + 1; both branches that
                                // follow break the same way.
                                if (0 < coin[j])
                                {
                                    coin[j]--;
                                    remainingSubstituteCnt[j]--;
                                    for (int k = j + 1; k < denominationList.Count - 1; k++)
                                    {
                                        remainingSubstituteCnt[k] = substituteCnt[k];
                                    }
                                    rem += denominationList[j].Fv;
                                    index = j + 1;
                                    if (index > prefindex)
                                    {
                                        break;
                                    }
                                    else
                                    {
                                        break;
                                    }
                                }
                            }
                        }
                    }
                }
                // When over is false, the trial counts replace the piece counts, matched on
                // currency, value, device id and revision. Otherwise rest becomes lcvResult and
                // the greedy counts stay.
                if (false == over)
                {
                    for (int j = 0; j < cashoutDenomiList.Count; j++)
                    {
                        for (int k = 0; k < denominationList.Count; k++)
                        {
                            if (cashoutDenomiList[j].Cc == denominationList[k].Cc
                                && cashoutDenomiList[j].Fv == denominationList[k].Fv
                                && cashoutDenomiList[j].Devid == denominationList[k].Devid
                                && cashoutDenomiList[j].Revision == denominationList[k].Revision)
                            {
                                cashoutDenomiList[j].Piece = coin[k];
                                break;
                            }
                        }
                    }
                }
                else
                {
                    rest = lcvResult;
                }
            }
            // Returns 0 when the amount was fully covered, otherwise the remainder left.
            return rest;
        }
    }
    
    //Class that sort
    class MultiKeyComp<T> : IComparer<T>
    {
        /// <summary>
        /// Comparisons in priority order, from the primary key to the last tie-breaker.
        /// </summary>
        private Comparison<T>[] comps;
        
        public MultiKeyComp(params Comparison<T>[] c) 
        {
            comps = c;
        }
        
        /// <summary>
        /// Returns the first non-zero comparison result; if all return zero, or none were given,
        /// the items count as equal. List.Sort is not stable, so equal items may change order.
        /// </summary>
        public int Compare(T x, T y)
        {
            int result = 0;
            foreach (Comparison<T> c in comps)
            {
                if ((result = c(x, y)) != 0) {
                    break;
                }       
            }
            return result;
        }
    }
}
