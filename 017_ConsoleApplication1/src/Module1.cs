/*
 * A console program that reads a book table from an XML file with a separate schema and prints its
 * row count. The other static methods are independent examples of filling ADO.NET tables and data
 * sets in several ways: building a table in memory with a key and a computed column, reading SQL
 * Server, Access and Excel sources, and loading XML or a SQL reader. They share only the console
 * foreground color and the clipboard. A loader that fails prints the exception type and message
 * and returns null.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;

namespace ConsoleApplication1
{
    internal sealed class Module1
    {

		/// <summary>
		/// The Clipboard.SetText calls further down need a single-threaded apartment thread.
		/// </summary>
		[STAThread]
		public static void Main()
        {
            // Only this example runs. The other methods are not called from Main.
            TaMitXmlLesen();
            // Keeps the console window open until Enter is pressed.
            Console.ReadLine();
        }

        public static void TaAnlegen()
        {
            var tbl = new DataTable("Buecher");
            var id = tbl.Columns.Add("Nr", typeof(int));
            // A row added without a value for Nr gets 1000, then 1001 and so on with the default
            // step of 1.
            id.AutoIncrement = true;
            id.AutoIncrementSeed = 1000;

            // The true argument makes this unique constraint the table's primary key.
            tbl.Constraints.Add("PK_Nr", id, true);

            tbl.Columns.Add("Titel", typeof(string));
            tbl.Columns.Add("Preis", typeof(double));
            // An expression column computed on each read. For 29.90 it gives 29.90/100*93 =
            // 27.807, which the {2:C} format shows as currency.
            tbl.Columns.Add("NettoPreis", typeof(double), "Preis/100*93");

            var row = tbl.NewRow();
            row["Titel"] = "Alles klar mit Vaubeh";
            row["Preis"] = 29.90;
            tbl.Rows.Add(row);

            Console.WriteLine("Titel-Nr: {0}, Titel: {1}, Netto-Preis: {2:C}", tbl.Rows[0]["Nr"], tbl.Rows[0]["Titel"], tbl.Rows[0]["NettoPreis"]);
        }

        public static void TaMitXmlLesen()
        {
            var tbl = new DataTable("Buch");
            // The schema is loaded first so that ReadXml fills columns already typed by the xsd.
            tbl.ReadXmlSchema("Buecher.xsd");
            tbl.ReadXml("Buecher.xml");
            Console.WriteLine("{0} Zeilen.", tbl.Rows.Count);
        }

        public static void SQLServerDBLesen()
        {
            var sb = new SqlConnectionStringBuilder();
            sb.Add("Server", @"dbhost.example\SQLEXPRESS");
            sb.Add("Trusted_Connection", "Yes");
            sb.Add("Database", "Adventureworks");
            sb.Add("Timeout", 60);
            // Copies the built connection string to the clipboard. This needs the STA thread set
            // on Main.
            System.Windows.Forms.Clipboard.SetText(sb.ConnectionString);

            try
            {

                using (var cn = new SqlConnection(sb.ConnectionString))
                {
                    cn.Open();
                    var cmd = cn.CreateCommand();
                    cmd.CommandText = "Select LastName From Person.Contact Order By LastName";
                    var rdr = cmd.ExecuteReader();
                    Console.ForegroundColor = ConsoleColor.Green;
                    while (rdr.Read())
                        Console.WriteLine(rdr["LastName"]);
                }

                Console.ForegroundColor = ConsoleColor.Cyan;
                // If GetAccessTable failed, it returns null and dt.Rows throws
                // NullReferenceException. The catch below handles that, so the Excel part is
                // skipped.
                var dt = GetAccessTable();
                foreach (DataRow r in dt.Rows)
                    Console.WriteLine(r["NachName"]);

                Console.ForegroundColor = ConsoleColor.Magenta;

                dt = GetExcelTable();
                // Excel columns are read by position, so r[0] is the sheet's first column.
                foreach (DataRow r in dt.Rows)
                    Console.WriteLine(r[0]);
            }
            catch (SystemException ex)
            {
                // SystemException covers SqlException, OleDbException and
                // InvalidOperationException, so any of these ends the whole example here.
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
        }

        public static DataTable GetAccessTable()
        {
            var sb = new OleDbConnectionStringBuilder();
            sb.Provider = "Microsoft.Jet.Oledb.4.0";
            sb.DataSource = @"C:\Nordwind.mdb";
            System.Windows.Forms.Clipboard.SetText(sb.ConnectionString);

            try
            {
                using (var cn = new OleDbConnection(sb.ConnectionString))
                {
                    // The adapter gets the connection string, not cn, so Fill opens and closes its
                    // own connection and cn is never opened.
                    var da = new OleDbDataAdapter("Select * From Personal", sb.ConnectionString);
                    var dt = new DataTable("Personal");
                    da.Fill(dt);
                    return dt;
                }
            }
            catch (SystemException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            // Reached only after an error has been printed, so callers get null.
            return default;
        }

        public static DataTable GetExcelTable()
        {
            var sb = new OleDbConnectionStringBuilder();
            sb.Provider = "Microsoft.Jet.Oledb.4.0";
            sb.DataSource = @"C:\Verkaufsdaten2008.xls";
            // HDR=Yes makes the first sheet row supply the column names.
            sb.Add("Extended Properties", "Excel 8.0;HDR=Yes");

            try
            {
                using (var cn = new OleDbConnection(sb.ConnectionString))
                {
                    // Square brackets and the trailing $ address a worksheet as a table.
                    var da = new OleDbDataAdapter("Select * From [Verkauf2008$]", sb.ConnectionString);
                    var dt = new DataTable("Verkauf2008");
                    da.Fill(dt);
                    return dt;
                }
            }
            catch (SystemException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            return default;
        }

        public static DataSet DsMitXmlUndSchemaLaden()
        {
            var ds = new DataSet("Buecher");
            // With the schema loaded first, columns keep the xsd types. DsMitXmlLaden instead
            // infers the schema from the data, so its columns become strings.
            ds.ReadXmlSchema("Buecher.xsd");
            var path = "Buecher.xml";
            ds.ReadXml(path);
            return ds;
        }

        public static DataSet DsMitXmlLaden()
        {
            var ds = new DataSet("Buecher");
            var path = "Buecher.xml";
            ds.ReadXml(path);
            return ds;
        }

        public static DataSet DsNurSchemaLaden()
        {
            var ds = new DataSet("Buecher");
            // Gives tables and columns only, with no rows.
            ds.ReadXmlSchema("Buecher.xsd");
            return ds;
        }

        public static DataSet DsMitDataTableLaden()
        {
            var ds = new DataSet("Nw");

            try
            {

                using (var cn = new SqlConnection(My.MySettings.Default.NwCn))
                {
                    cn.Open();
                    var cmd = cn.CreateCommand();
                    cmd.CommandText = "Select * From Employees";
                    var rdr = cmd.ExecuteReader();
                    var dt = new DataTable("Employees");
                    // Load consumes the reader and creates the columns from the reader's result
                    // schema.
                    dt.Load(rdr);
                    ds.Tables.Add(dt);
                    return ds;
                }
            }
            catch (SqlException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            catch (SystemException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            return default;
        }

        public static DataSet DsMitLoadLaden()
        {
            try
            {

                using (var cn = new SqlConnection(My.MySettings.Default.NwCn))
                {
                    cn.Open();
                    var cmd = cn.CreateCommand();
                    cmd.CommandText = "Select * From Employees";
                    var rdr = cmd.ExecuteReader();
                    var dt = new DataTable("Employees");
                    dt.Load(rdr);
                    // Removes the rows but keeps the columns, so the table can act as the target
                    // for the second load.
                    dt.Rows.Clear();
                    var ds = new DataSet("Nw");
                    ds.Tables.Add(dt);
                    // Runs the same query again to get a fresh reader for DataSet.Load.
                    rdr = cmd.ExecuteReader();
                    // OverwriteChanges writes the loaded values into both current and original row
                    // versions. FillErrorProc is called for each row that fails to load, and rows
                    // go into dt.
                    ds.Load(rdr, LoadOption.OverwriteChanges, FillErrorProc, dt);
                    return ds;
                }
            }
            catch (SqlException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            catch (SystemException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            return default;
        }

        public static void FillErrorProc(object Sender, System.Data.FillErrorEventArgs e)
        {
            Console.WriteLine("Fehler beim Einlesen...");
            // Setting Continue to true makes Load skip the failing row and go on instead of
            // throwing.
            e.Continue = true;
        }
    }
}
