using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Windows.Forms;
using Xunit;
using Excel = Microsoft.Office.Interop.Excel;

namespace Enterprise.Tests
{
    /// <summary>
    /// 022: the quote into A1 of a new workbook, read back from the Excel stand-in's window. The
    /// quote stand-in (stubs/Quotes) answers as the proxy, set here as http_proxy sets it in the
    /// start command.
    /// </summary>
    public class ExcelWebabfrageTests
    {
        static string A1NachStart(int port)
        {
            WebRequest.DefaultWebProxy = new WebProxy("127.0.0.1", port);
            ExcelWebabfrage.Module1.Main();
            var fenster = Application.OpenForms.OfType<Excel.Tabellenfenster>().Last();
            try
            {
                return (string)fenster.App.ActiveSheet.get_Range("A1", Missing.Value).get_Value(Missing.Value);
            }
            finally
            {
                fenster.Close();
            }
        }

        [Fact]
        public void Kurs_LandetInA1()
        {
            var quotes = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "Quotes", "bin", "Debug", "net48", "Quotes.exe"));
            using (var server = Process.Start(new ProcessStartInfo("mono", "\"" + quotes + "\" 8122") { UseShellExecute = false, RedirectStandardOutput = true }))
            {
                try
                {
                    // It says so once it listens.
                    server.StandardOutput.ReadLine();
                    Assert.Equal("\"MSFT\",28.38,\"3/14/2008\",-0.32", A1NachStart(8122));
                }
                finally
                {
                    server.Kill();
                }
            }
        }

        [Fact]
        public void OhneServer_StehtDieAusnahmeInA1()
        {
            Assert.StartsWith("Exception: ", A1NachStart(8123));
        }
    }
}
