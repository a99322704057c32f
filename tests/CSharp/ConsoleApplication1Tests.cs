/*
 * Checks the 002 and 017 console programs in two ways: by running the whole exe under Mono and
 * reading its standard output (Teile.Starte), or by loading the 017 assembly and invoking one
 * static method of its module class by reflection (Teile.Rufe), which returns the method's result
 * and captures what it printed. Assertions then look at the printed text or at the DataSet a
 * method returns.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using Xunit;

namespace Enterprise.Tests
{
    /// <summary>002 and 017, against the SQL Server stand-in (run through stubs/SqlServer/netz.sh).</summary>
    public class ConsoleApplication1Tests
    {
        /// <summary>
        /// The type Teile.Rufe resolves in the 017 assembly for every single-method test below.
        /// </summary>
        const string Klasse = "ConsoleApplication1.Module1";

        [Fact]
        public void Main002_ListetDieNachnamenUndHaeltBeiOleDb()
        {
            // Standard input receives one newline and is then closed, so any console read gets
            // that line and then end of stream.
            var ausgabe = Teile.Starte(Path.Combine(Teile.Ordner("002_ConsoleApplication1"), "ConsoleApplication1.exe"), "\n");

            // Stripping carriage returns lets the expected text use plain \n whatever line ending
            // the process writes.
            Assert.Contains("Abel\nAcevedo\nAchong\nAckerman\nZimmerman\n", ausgabe.Replace("\r", ""));
            // Mono implements no OLE DB: the Access read stops at OleDbConnectionStringBuilder.
            Assert.Contains("Fehlertyp: NotImplementedException, Fehlermeldung: OleDb is not implemented.", ausgabe);
        }

        [Fact]
        public void Main017_LiestDieBuchtabelleAusSchemaUndXml()
        {
            Assert.Contains("3 Zeilen.", Teile.Starte(Path.Combine(Teile.Ordner("017_ConsoleApplication1"), "ConsoleApplication1.exe"), "\n"));
        }

        [Fact]
        public void TaAnlegen_NummeriertAbTausendUndRechnetDenNettopreis()
        {
            Teile.Rufe("017_ConsoleApplication1", Klasse, "TaAnlegen", out var ausgabe);

            // The expected net price is 29.90 / 100 * 93 = 27.807, which {0:C} renders in the
            // current culture's currency format, for example rounded to 27.81.
            Assert.Contains(string.Format("Titel-Nr: 1000, Titel: Alles klar mit Vaubeh, Netto-Preis: {0:C}", 29.90 / 100 * 93), ausgabe);
        }

        [Fact]
        public void SQLServerDBLesen_ListetDieNachnamenSortiert()
        {
            Teile.Rufe("017_ConsoleApplication1", Klasse, "SQLServerDBLesen", out var ausgabe);

            // Output captured in-process through a StringWriter uses Environment.NewLine, unlike
            // the raw process output above.
            Assert.Contains("Abel" + Environment.NewLine + "Acevedo" + Environment.NewLine + "Achong", ausgabe);
            Assert.Contains("OleDb is not implemented.", ausgabe);
        }

        [Fact]
        public void DataSetsAusXml_SchemaGibtTypenVorOhneSchemaWirdAbgeleitet()
        {
            // Relative file names the loading methods open resolve against the build folder; this
            // setting stays in force for the whole test process.
            Directory.SetCurrentDirectory(Teile.Ordner("017_ConsoleApplication1"));

            var mitSchema = (DataSet)Teile.Rufe("017_ConsoleApplication1", Klasse, "DsMitXmlUndSchemaLaden", out _);
            var ohneSchema = (DataSet)Teile.Rufe("017_ConsoleApplication1", Klasse, "DsMitXmlLaden", out _);
            var nurSchema = (DataSet)Teile.Rufe("017_ConsoleApplication1", Klasse, "DsNurSchemaLaden", out _);

            Assert.Equal(3, mitSchema.Tables["Buch"].Rows.Count);
            // With the schema, Nr is typed as int; without it, inference yields string, and the
            // schema alone yields no rows but keeps Nr as primary key.
            Assert.Equal(typeof(int), mitSchema.Tables["Buch"].Columns["Nr"].DataType);
            Assert.Equal(3, ohneSchema.Tables["Buch"].Rows.Count);
            Assert.Equal(typeof(string), ohneSchema.Tables["Buch"].Columns["Nr"].DataType);
            Assert.Empty(nurSchema.Tables["Buch"].Rows);
            Assert.Equal(new[] { "Nr" }, Array.ConvertAll(nurSchema.Tables["Buch"].PrimaryKey, c => c.ColumnName));
        }

        [Fact]
        public void DsMitDataTableLaden_LaedtDieMitarbeiterUeberDieBenutzerinstanz()
        {
            var ds = (DataSet)Teile.Rufe("017_ConsoleApplication1", Klasse, "DsMitDataTableLaden", out _);

            Assert.Equal("Nw", ds.DataSetName);
            Assert.Equal(new[] { "Davolio", "Fuller", "Leverling" }, Array.ConvertAll(ds.Tables["Employees"].Select(), r => (string)r["LastName"]));
            Assert.Equal(typeof(DateTime), ds.Tables["Employees"].Columns["BirthDate"].DataType);
        }

        [Fact]
        public void DsMitLoadLaden_LaedtDieZeilenUnveraendertNeu()
        {
            var ds = (DataSet)Teile.Rufe("017_ConsoleApplication1", Klasse, "DsMitLoadLaden", out _);

            var zeilen = ds.Tables["Employees"].Rows;
            Assert.Equal(3, zeilen.Count);
            // Every loaded row reports Unchanged, so nothing is left pending after the load.
            Assert.All(zeilen.Cast<DataRow>(), r => Assert.Equal(DataRowState.Unchanged, r.RowState));
        }
    }
}
