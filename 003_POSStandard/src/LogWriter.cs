/*
 * Appends timestamped lines to daily debug and operation log files under one folder. initialize
 * must succeed before any line is written. It clears state, validates both base names and the
 * folder through setLogPath, creates the Debug and Operation subfolders, and then enables writing.
 * Both write methods share one lock and build the file name from today's date and a base name.
 * Write failures are swallowed.
 */
using System;
using System.IO;
using System.Text;

namespace POSStandard
{
    internal class LogWriter
    {
        private static bool mIsInitialize = false;
        private static StringBuilder mInitErrLog = new StringBuilder ();

        private static string mBaseDebugLogFileName;
        private static string mBaseOperationLogFileName;

        private static string mLogPath;
        private static readonly object mSyncObject = new Object ();

        /// <summary>
        /// Returns false without enabling writes if any check in setLogPath fails. clear runs
        /// first, so a repeated call starts with an empty error buffer.
        /// </summary>
        public static bool initialize(string path, string baseOperationLogName, string baseDebugLogName)
        {
            clear ();
            if (!setLogPath (path, baseOperationLogName, baseDebugLogName))
            {
                return false;
            }

            mIsInitialize = true;
            return true;
        }
        /// <summary>
        /// Resets the path, the debug base name and the error buffer. mIsInitialize and the
        /// operation base name keep their values.
        /// </summary>
        public static void clear()
        {
            mLogPath = null;
            mBaseDebugLogFileName = null;
            mInitErrLog = new StringBuilder ();
        }
        /// <summary>
        /// Both base names are checked before the folder, so an empty name returns false without
        /// touching the disk. The fields are assigned only after every check and directory creation
        /// has passed.
        /// </summary>
        public static bool setLogPath(string path, string baseOperationLogName, string baseDebugLogName)
        {
            //The log file name base
            if (!isLogBaseName (baseOperationLogName))
            {
                return false;
            }
            if (!isLogBaseName (baseDebugLogName))
            {
                return false;
            }

            //Log path
            if (!isLogPath (path))
            {
                return false;
            }

            // Subfolder names are appended directly, so path needs a trailing separator:
            // "C:\logs\" gives "C:\logs\Debug", while "C:\logs" gives "C:\logsDebug".
            if (!Directory.Exists (path + "Debug"))
            {
                Directory.CreateDirectory (path + "Debug");
            }
            if (!Directory.Exists (path + "Operation"))
            {
                Directory.CreateDirectory (path + "Operation");
            }

            mLogPath = path;
            mBaseOperationLogFileName = baseOperationLogName;
            mBaseDebugLogFileName = baseDebugLogName;
            return true;
        }

        public static void writeDebugLog (string inFormat, params object[] inArgs)
        {
            if (!mIsInitialize)
            {
                return;
            }

            // Both write methods lock the same object, so lines from concurrent callers in this
            // process never interleave.
            lock (mSyncObject)
            {
                // Any failure, such as a locked file or a format string that doesn't match inArgs,
                // is swallowed, so logging never throws to the caller.
                try
                {
                    //Determine the date for the log output name.
                    string dateString = DateTime.Now.ToString ("yyyy/MM/dd");
                    //Generate a log file name.
                    string logFileName = getDebugLogFileName (dateString);
                    //Add the log output date and time at the beginning of the log string.
                    string logString = createNowDateString (dateString);
                    logString = logString + " " + inFormat;

                    //Log output
                    using (StreamWriter sw = new StreamWriter (logFileName, true))
                    {                     
                        // Without arguments the line is written verbatim, so braces in inFormat
                        // are kept. With arguments, inFormat acts as a composite format string
                        // filled from inArgs.
                        if (inArgs == null || inArgs.Length == 0)
                        {
                            sw.WriteLine (logString);
                        }
                        else
                        {
                            sw.WriteLine (logString, inArgs);
                        }                        
                    }
                }
                catch (Exception)
                {
                    //Nothing
                }
            }
        }

        public static void writeOperationLog (string inFormat, params object[] inArgs)
        {
            if (!mIsInitialize)
            {
                return;
            }

            lock (mSyncObject)
            {
                try
                {
                    //Determine the date for the log output name.
                    string dateString = DateTime.Now.ToString ("yyyy/MM/dd");
                    //Generate a log file name.
                    string logFileName = getOperationLogFileName (dateString);
                    //Add the log output date and time at the beginning of the log string
                    string logString = createNowDateString (dateString);
                    logString = logString + " " + inFormat;

                    //Log output
                    using (StreamWriter sw = new StreamWriter (logFileName, true))
                    {                      
                        if (inArgs == null || inArgs.Length == 0)
                        {
                            sw.WriteLine (logString);
                        }
                        else
                        {
                            sw.WriteLine (logString, inArgs);
                        }                        
                    }
                }
                catch (Exception)
                {
                    //Nothing
                }
            }
        }

        #region Private method


        /// <summary>
        /// Rejects null or empty names. On failure it also clears mIsInitialize and records a
        /// message.
        /// </summary>
        private static bool isLogBaseName(string inLogBaseName)
        {
            //Setting base log file name
            if (inLogBaseName == null || inLogBaseName.Length == 0)
            {
                mIsInitialize = false;
                mInitErrLog.Append ("Not specify the log file base name");
                return false;
            }

            return true;
        }

        /// <summary>
        /// Only checks that the folder exists. Unlike isLogBaseName, it leaves mIsInitialize
        /// unchanged.
        /// </summary>
        private static bool isLogPath(string inLogPath)
        {
            if (!Directory.Exists (inLogPath))
            {
                mInitErrLog.Append ("Log folder does not exist:" + inLogPath);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Produces the line prefix "[yyyy/MM/dd HH:mm:ss:fff] " from the supplied date and the
        /// current time.
        /// </summary>
        private static string createNowDateString(string inDateTime)
        {
            return "[" + inDateTime + " " + DateTime.Now.ToString ("HH:mm:ss:fff") + "] ";
        }

        private static string getDebugLogFileName(string inDateTime)
        {
            string dateString = inDateTime.Replace ("/", "");
            // With mLogPath "C:\logs\" and base name "dbg", the slashes are stripped from the date
            // and the result is "C:\logs\Debug\dbg_yyyyMMdd.log". This gives one file per day,
            // which each write appends to.
            return mLogPath + "Debug\\" + mBaseDebugLogFileName + "_" + dateString + ".log";
        }

        private static string getOperationLogFileName(string inDateTime)
        {
            string dateString = inDateTime.Replace ("/", "");
            return mLogPath + "Operation\\" + mBaseOperationLogFileName + "_" + dateString + ".log";
        }

        #endregion

    }
}
