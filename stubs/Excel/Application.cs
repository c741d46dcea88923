// Stand-in for the Excel automation object (ProgId Excel.Application): opens a SpreadsheetML workbook and prints its cells to a text file.
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Xml;

namespace Excel
{
    /// <summary>
    /// Found by ProgId when a program creates "Excel.Application" late-bound under Mono, which
    /// has no COM: Mono's CreateObject looks for a class with that ProgId in the dlls beside the
    /// program.
    /// </summary>
    [ComVisible(true)]
    [ProgId("Excel.Application")]
    public class Application
    {
        private readonly Workbooks mWorkbooks = new Workbooks();

        public Workbooks Workbooks
        {
            get { return mWorkbooks; }
        }

        public void Quit()
        {
        }
    }

    public class Workbooks
    {
        public Workbook Open(string filename)
        {
            return new Workbook(filename);
        }
    }

    public class Workbook
    {
        private const string SS = "urn:schemas-microsoft-com:office:spreadsheet";
        private readonly string mPath;
        private readonly XmlDocument mDocument = new XmlDocument();

        public Workbook(string path)
        {
            mPath = path;
            using (Stream stream = File.OpenRead(path))
            {
                mDocument.Load(stream);
            }
        }

        /// <summary>
        /// "Prints" every row of every worksheet, cells separated by tabs, to the workbook's path
        /// plus ".print.txt", and names that file on standard output.
        /// </summary>
        public void PrintOut()
        {
            XmlNamespaceManager ns = new XmlNamespaceManager(mDocument.NameTable);
            ns.AddNamespace("ss", SS);
            StringBuilder text = new StringBuilder();
            foreach (XmlNode sheet in mDocument.SelectNodes("//ss:Worksheet", ns))
            {
                text.AppendLine("[" + sheet.Attributes["Name", SS].Value + "]");
                foreach (XmlNode row in sheet.SelectNodes("ss:Table/ss:Row", ns))
                {
                    StringBuilder line = new StringBuilder();
                    foreach (XmlNode cell in row.SelectNodes("ss:Cell", ns))
                    {
                        if (0 < line.Length)
                        {
                            line.Append('\t');
                        }
                        line.Append(cell.InnerText.Trim());
                    }
                    text.AppendLine(line.ToString());
                }
            }
            string printFile = mPath + ".print.txt";
            File.WriteAllText(printFile, text.ToString());
            Console.WriteLine("PRINTED " + printFile);
        }

        public void Close(bool saveChanges)
        {
        }
    }
}
