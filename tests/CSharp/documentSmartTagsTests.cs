/*
 * Opens the smart-tag workbook with the customization assembly attached, then drives it the way a
 * user would: select a cell, open the window's single drop-down button and click one action by its
 * text. The tests then read the product and price labels of the control placed in the actions
 * pane. Each test starts its own application and quits it in finally.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using documentSmartTags;
using Xunit;
using Excel = Microsoft.Office.Interop.Excel;

namespace Enterprise.Tests
{
    /// <summary>005 in the Excel stand-in as OfficeHost loads it: the smart tag "Preis" and its actions.</summary>
    public class documentSmartTagsTests
    {
        static Excel.Workbook Laden()
        {
            // The Globals setters throw NotSupportedException once their field holds a value, so
            // the static fields are reset to null before a second load in the same process.
            foreach (var feld in typeof(Globals).GetFields(BindingFlags.NonPublic | BindingFlags.Static))
                feld.SetValue(null, null);
            var app = new Excel.Application();
            var mappe = app.Workbooks.Open(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "documentSmartTags.xlsx"));
            app.Visible = true;
            // Attaching the assembly comes after Open, since it works on the opened workbook.
            OfficeHost.Anpassung.Laden(mappe, typeof(ThisWorkbook).Assembly.Location);
            return mappe;
        }

        /// <summary>Selects the cell and chooses the action the window offers for it.</summary>
        static void Waehlen(Excel.Workbook mappe, string zelle, string aktion)
        {
            mappe.Worksheets["Tabelle1"].get_Range(zelle).Select();
            // Single fails the test if the window shows no drop-down button or more than one.
            var angebot = mappe.Application.Fenster.Befehle.Items.OfType<ToolStripDropDownButton>().Single();
            angebot.DropDownItems.Cast<ToolStripItem>().Single(i => i.Text == aktion).PerformClick();
        }

        [Fact]
        public void Aktionen_ZeigenBegriffUndPreisImAufgabenbereich()
        {
            var mappe = Laden();
            try
            {
                Waehlen(mappe, "A4", "Kürzen");
                // The same pane control instance is kept and checked after each later choice, so
                // every action must update its labels rather than add a new control.
                var apc = Globals.ThisWorkbook.ActionsPane.Controls.OfType<ActionsPaneControl1>().Single();
                Assert.Equal("Kürzen - Mantel", apc.lblProdukt.Text);
                // The expected price is formatted in the current culture's currency format, so the
                // test does not depend on one locale.
                Assert.Equal(Microsoft.VisualBasic.Strings.Format(4.99, "Currency"), apc.lblPreis.Text);
                Assert.True(mappe.Application.CommandBars["Task Pane"].Visible);
                Waehlen(mappe, "A4", "Füttern");
                Assert.Equal(Microsoft.VisualBasic.Strings.Format(16.99, "Currency"), apc.lblPreis.Text);

                // Each cell carries a different term: A2 gives Jacke, A3 Hose, A4 Mantel.
                Waehlen(mappe, "A2", "Füttern");
                Assert.Equal("Füttern - Jacke", apc.lblProdukt.Text);
                Assert.Equal(Microsoft.VisualBasic.Strings.Format(9.99, "Currency"), apc.lblPreis.Text);
                Waehlen(mappe, "A3", "Weiten");
                Assert.Equal(Microsoft.VisualBasic.Strings.Format(7.99, "Currency"), apc.lblPreis.Text);
                Waehlen(mappe, "A3", "Abnähen");
                Assert.Equal("Abnähen - Hose", apc.lblProdukt.Text);
                Assert.Equal(Microsoft.VisualBasic.Strings.Format(5.99, "Currency"), apc.lblPreis.Text);
            }
            finally
            {
                mappe.Application.Quit();
            }
        }

        [Fact]
        public void ZelleOhneBegriff_BietetKeineAktion()
        {
            var mappe = Laden();
            try
            {
                mappe.Worksheets["Tabelle1"].get_Range("A5").Select();
                // For a cell with no term the button still exists but is hidden, so Single still
                // finds exactly one.
                Assert.False(mappe.Application.Fenster.Befehle.Items.OfType<ToolStripDropDownButton>().Single().Visible);
            }
            finally
            {
                mappe.Application.Quit();
            }
        }
    }
}
