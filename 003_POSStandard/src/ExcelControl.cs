/*
 * Prints a workbook file through Excel, driven by late-bound COM calls made by name. The
 * constructor starts Excel. Callers then use Open, Print, Close and Quit in that order, because
 * Print and Close act on the workbook that Open stored and Quit ends the application. Each COM
 * reference is handed to ReleaseComObject once it is no longer needed.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;

namespace POSStandard
{
    /// <summary>
    /// Excelを遅延バインディングで操作して帳票ファイルを印刷する
    /// </summary>
    class ExcelControl
    {
        private object mApplication;
        private object mWorkbook;

        public ExcelControl()
        {
            mApplication = Microsoft.VisualBasic.Interaction.CreateObject("Excel.Application", "");
        }

        /// <summary>
        /// ブックを開く
        /// </summary>
        public void Open(string inFilePath)
        {
            object workbooks = getProperty(mApplication, "Workbooks");
            mWorkbook = invoke(workbooks, "Open", inFilePath);
            // The Workbooks collection is only a step to Open, so it is released at once and only
            // the workbook is kept.
            release(workbooks);
        }

        /// <summary>
        /// 既定のプリンタに印刷する
        /// </summary>
        public void Print()
        {
            invoke(mWorkbook, "PrintOut");
        }

        /// <summary>
        /// 保存せずにブックを閉じる
        /// </summary>
        public void Close()
        {
            // false is the SaveChanges argument, so any changes made to the workbook are
            // discarded.
            invoke(mWorkbook, "Close", false);
            release(mWorkbook);
            mWorkbook = null;
        }

        /// <summary>
        /// Excelを終了する
        /// </summary>
        public void Quit()
        {
            invoke(mApplication, "Quit");
            release(mApplication);
            mApplication = null;
        }

        private static object getProperty(object inTarget, string inName)
        {
            return inTarget.GetType().InvokeMember(inName, BindingFlags.GetProperty, null, inTarget, null);
        }

        private static object invoke(object inTarget, string inName, params object[] inArgs)
        {
            // InvokeMember on a COM object's runtime type dispatches the call by name at run time,
            // so no Excel interop assembly is referenced.
            return inTarget.GetType().InvokeMember(inName, BindingFlags.InvokeMethod, null, inTarget, inArgs);
        }

        private static void release(object inComObject)
        {
            if (null != inComObject && Marshal.IsComObject(inComObject))
            {
                Marshal.ReleaseComObject(inComObject);
            }
        }
    }
}
