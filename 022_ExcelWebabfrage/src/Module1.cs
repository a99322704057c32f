/*
 * Starts a visible Excel with a new workbook, downloads a quote CSV for one symbol over HTTP and
 * puts its first line, or the exception message on failure, into cell A1.
 */
using System;
using System.Reflection;
using System.Net;
using System.Text;
using System.IO;
using Microsoft.Office.Interop.Excel;

namespace ExcelWebabfrage
{
    internal static class Module1
    {
        /// <summary>
        /// Excel COM interop expects a single-threaded apartment.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            string SymbolQuery;

            Application XlsApp = new Application();
            XlsApp.Visible = true;
            // Arbeitsmappe öffnen
            XlsApp.Workbooks.Add(Missing.Value);
            // Adresse zusammensetzen
            string Attributquery = "&f=sl1d1c1" + "&e=.csv";
            string Symbole = "MSFT";
            SymbolQuery = "http://quote.yahoo.com/d/quotes.csv?s=" + Symbole + Attributquery;

            try
            {
                HttpWebRequest Webanfrage = (HttpWebRequest)HttpWebRequest.Create(SymbolQuery);
                HttpWebResponse Webantwort = (HttpWebResponse)Webanfrage.GetResponse();
                using (var Strom = new System.IO.StreamReader(Webantwort.GetResponseStream(), System.Text.Encoding.Default))
                {
                    // Only the first line is read, so the whole CSV row lands as one text value in
                    // A1.
                    XlsApp.get_Range("A1", Missing.Value).set_Value(Missing.Value, Strom.ReadLine());
                }
            }
            catch (SystemException ex)
            {
                // Web and COM errors both derive from SystemException, so they end up as text in
                // A1.
                XlsApp.get_Range("A1", Missing.Value).set_Value(Missing.Value, "Exception: " + ex.Message);
            }
        }
    }
}
