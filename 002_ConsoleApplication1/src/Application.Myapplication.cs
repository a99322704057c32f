/*
 * Reads three data sources in a fixed order and prints them to the console: last names from a SQL
 * Server database in green, a column of an Access table in cyan, and the first column of an Excel
 * worksheet in magenta. Each connection string is built with a builder and copied to the clipboard
 * before the source is read. Errors of type SystemException are printed in yellow; the two table
 * readers report their own errors and return null, and Main reports the rest. The helper class
 * below holds static XML functions that act only on the first element of a sequence, plus routines
 * that strip namespace declaration attributes tagged with an XNamespace annotation.
 */
using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using System.Data.SqlClient;
using System.Windows.Forms;
namespace ConsoleApplication1
{
    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    internal sealed class Module1
    {
        /// <summary>
        /// Clipboard.SetText needs a single-threaded apartment; without this attribute every
        /// clipboard call below throws a ThreadStateException.
        /// </summary>
        [STAThreadAttribute]
        public static void Main()
        {
            // The keys added below are synonyms that the builder maps to its own names, so
            // "Server", "Trusted_Connection" and "Database" appear as Data Source, Integrated
            // Security and Initial Catalog in ConnectionString.
            SqlConnectionStringBuilder csb = new SqlConnectionStringBuilder();
            // Weisen Sie der DataSource-Eigenschaft einfach den Namen des Servers zu.
            csb.Add("Server", "dbhost.example\\SQLEXPRESS");
            // Geben Sie die Informationen zur Authentifizierung an.
            csb.Add("Trusted_Connection", "Yes");
            // Geben Sie den Datenbanknamen an.
            csb.Add("Database", "Adventureworks");
            // "Timeout" is a synonym of Connect Timeout, so 60 is the number of seconds Open may
            // wait, not a command timeout.
            csb.Add("Timeout", 60);
            // This runs before any connection is tried, so the string is on the clipboard even
            // when Open fails.
            Clipboard.SetText(csb.ConnectionString);
            try
            {
                using (SqlConnection con = new SqlConnection(csb.ConnectionString))
                {
                    // The connection must be open before ExecuteReader; the command created from
                    // it is already bound to it.
                    con.Open();
                    SqlCommand cmd = con.CreateCommand();
                    cmd.CommandText = "Select LastName From Person.Contact Order By LastName";
                    SqlDataReader dr = cmd.ExecuteReader();
                    Console.ForegroundColor = ConsoleColor.Green;
                    // Read returns false after the last row, so an empty result prints nothing.
                    while (dr.Read() == true)
                    {
                        Console.WriteLine(dr["LastName"]);
                    }
                }
                // The SQL connection was disposed at the end of the using block, so it is closed
                // before the Access file is read.
                Console.ForegroundColor = ConsoleColor.Cyan;
                // If GetAccessTable caught an error it returns null; reading Rows then throws
                // NullReferenceException, which the catch below prints, and the Excel step is not
                // reached.
                System.Data.DataTable dt = GetAccessTable();
                foreach (System.Data.DataRow row in dt.Rows)
                {
                    // The name must match a column of the Access table; an unknown name throws
                    // ArgumentException, which the catch below reports.
                    Console.WriteLine(row["NachName"]);
                }
                Console.ForegroundColor = ConsoleColor.Magenta;
                dt = GetExcelTable();
                foreach (System.Data.DataRow row in dt.Rows)
                {
                    // Index 0 is the first worksheet column, whatever its header is.
                    Console.WriteLine(row[0]);
                }
            }
            catch (SystemException ex)
            {
                // SqlException and OleDbException both derive from SystemException, so database
                // errors land here as well as null and argument errors.
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            // Keeps the console window open until Enter is pressed.
            Console.ReadLine();
        }

        public static System.Data.DataTable GetAccessTable()
        {
            // Stays null unless Fill succeeds, so a caught error yields a null result.
            System.Data.DataTable t = null;
            System.Data.OleDb.OleDbConnectionStringBuilder csb;
            csb = new System.Data.OleDb.OleDbConnectionStringBuilder();
            {
                csb.Provider = "Microsoft.Jet.Oledb.4.0";
                csb.DataSource = "C:\\Nordwind.mdb";
            }
            Clipboard.SetText(csb.ConnectionString);
            try
            {
                using (System.Data.OleDb.OleDbConnection con = new System.Data.OleDb.OleDbConnection(csb.ConnectionString))
                {
                    // Given a connection string, the adapter creates its own connection, which
                    // Fill opens and closes around the query.
                    System.Data.OleDb.OleDbDataAdapter da = new System.Data.OleDb.OleDbDataAdapter("Select * From Personal", csb.ConnectionString);
                    // The name only labels the DataTable; its columns come from the query result.
                    System.Data.DataTable dt = new System.Data.DataTable("Personal");
                    // Resultset füllen
                    da.Fill(dt);
                    t = dt;
                    return t;
                }
            }
            catch (SystemException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            return t;
        }

        /// <summary>
        /// Same flow as GetAccessTable, but the Jet provider reads an Excel workbook as a database
        /// in which each worksheet is a table.
        /// </summary>
        public static System.Data.DataTable GetExcelTable()
        {
            System.Data.DataTable t = null;
            System.Data.OleDb.OleDbConnectionStringBuilder csb;
            csb = new System.Data.OleDb.OleDbConnectionStringBuilder();
            {
                csb.Provider = "Microsoft.Jet.Oledb.4.0";
                csb.DataSource = "C:\\Verkaufsdaten2008.xls";
                // Excel 8.0 tells Jet the workbook format, and HDR=Yes takes the first row as
                // column names, so that row is not returned as data.
                csb.Add("Extended Properties", "Excel 8.0;HDR=Yes");
            }
            Clipboard.SetText(csb.ConnectionString);
            try
            {
                using (System.Data.OleDb.OleDbConnection con = new System.Data.OleDb.OleDbConnection(csb.ConnectionString))
                {
                    // A worksheet is addressed by its name followed by $, inside square brackets
                    // because $ is not allowed in a plain table name.
                    System.Data.OleDb.OleDbDataAdapter da = new System.Data.OleDb.OleDbDataAdapter("Select * From [Verkauf2008$]", csb.ConnectionString);
                    System.Data.DataTable dt = new System.Data.DataTable("Verkauf2008");
                    // Resultset füllen
                    da.Fill(dt);
                    t = dt;
                    return t;
                }
            }
            catch (SystemException ex)
            {
                Console.ForegroundColor = ConsoleColor.Yellow;
                Console.WriteLine("Fehlertyp: {0}, Fehlermeldung: {1}", ex.GetType().Name, ex.Message);
            }
            return t;
        }
    }
}

namespace ConsoleApplication1.My
{
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal sealed partial class InternalXmlHelper
    {
		/// <summary>
		/// The private constructor prevents instances; every member is static.
		/// </summary>
		[global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        private InternalXmlHelper()
        {
        }
        /// <summary>
        /// Returns the Value of the first element in source, or null when source is empty; later
        /// elements are ignored because the loop returns on its first pass.
        /// </summary>
        public static string get_Value(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source)
        {
            System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement> enumerator = default(System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement>);
            bool test;
            try
            {
                // If source is null this throws before enumerator is assigned, and the null check
                // in finally keeps Dispose from being called on nothing.
                enumerator = source.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    System.Xml.Linq.XElement element = enumerator.Current;
                    return element.Value;
                }
            }
            finally
            {
                test = !(enumerator == null);
                if (test) enumerator.Dispose();
            }
            return null;
        }
        /// <summary>
        /// Sets Value on the first element only; the break ends the loop after one pass, and an
        /// empty sequence changes nothing.
        /// </summary>
        public static void set_Value(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source, string value)
        {
            System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement> enumerator = default(System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement>);
            bool test;
            try
            {
                enumerator = source.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    System.Xml.Linq.XElement element = enumerator.Current;
                    element.Value = value;
                    break;
                }
            }
            finally
            {
                test = !(enumerator == null);
                if (test) enumerator.Dispose();
            }
        }
        /// <summary>
        /// Reads the attribute of the first element only; the string cast of a null XAttribute
        /// yields null, so a missing attribute and an empty sequence both return null.
        /// </summary>
        public static string get_AttributeValue(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source, System.Xml.Linq.XName name)
        {
            System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement> enumerator = default(System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement>);
            bool test;
            try
            {
                enumerator = source.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    System.Xml.Linq.XElement element = enumerator.Current;
                    return ((string)(element.Attribute(name)));
                }
            }
            finally
            {
                test = !(enumerator == null);
                if (test) enumerator.Dispose();
            }
            return null;
        }
        /// <summary>
        /// Writes to the first element only; SetAttributeValue with a null value removes the
        /// attribute instead of setting it.
        /// </summary>
        public static void set_AttributeValue(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source, System.Xml.Linq.XName name, string value)
        {
            System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement> enumerator = default(System.Collections.Generic.IEnumerator<System.Xml.Linq.XElement>);
            bool test;
            try
            {
                enumerator = source.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    System.Xml.Linq.XElement element = enumerator.Current;
                    element.SetAttributeValue(name, value);
                    break;
                }
            }
            finally
            {
                test = !(enumerator == null);
                if (test) enumerator.Dispose();
            }
        }
        /// <summary>
        /// Single-element form of the getter above; returns null if the attribute is absent.
        /// </summary>
        public static string get_AttributeValue(System.Xml.Linq.XElement source, System.Xml.Linq.XName name)
        {
            return ((string)(source.Attribute(name)));
        }
        public static void set_AttributeValue(System.Xml.Linq.XElement source, System.Xml.Linq.XName name, string value)
        {
            source.SetAttributeValue(name, value);
        }
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XAttribute CreateAttribute(System.Xml.Linq.XName name, object value)
        {
            // Returning null lets a caller drop an attribute whose value is null, since null
            // content given to an XElement is ignored.
            if (value == null) return null;
            return new System.Xml.Linq.XAttribute(name, value);
        }
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XAttribute CreateNamespaceAttribute(System.Xml.Linq.XName name, System.Xml.Linq.XNamespace ns)
        {
            System.Xml.Linq.XAttribute a = new System.Xml.Linq.XAttribute(name, ns.NamespaceName);
            // The annotation marks the attribute with its XNamespace object so
            // RemoveNamespaceAttributes can recognise it later.
            a.AddAnnotation(ns);
            return a;
        }
        /// <summary>
        /// Dispatches on the runtime type: an XElement goes to the element overload, any other
        /// enumerable (a string too) to the sequence overload, and anything else, or a null ns or
        /// obj, is returned unchanged.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        public static object RemoveNamespaceAttributes(System.Xml.Linq.XNamespace[] ns, object obj)
        {
            int test;
            if (ns == null || obj == null) test = 0; else test = 1;
            if (test != 0)
            {
                System.Xml.Linq.XElement elem = obj as System.Xml.Linq.XElement;
                if (!(elem == null)) return RemoveNamespaceAttributes(ns, elem);
                System.Collections.IEnumerable enumerable = obj as System.Collections.IEnumerable;
                if (!(enumerable == null)) return RemoveNamespaceAttributes(ns, enumerable);
            }
            return obj;
        }
        /// <summary>
        /// Removes from e's own attributes each namespace declaration whose annotation equals an
        /// entry of ns; child elements are not visited, and the same e is returned.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XElement RemoveNamespaceAttributes(System.Xml.Linq.XNamespace[] ns, System.Xml.Linq.XElement e)
        {
            int test;
            if (ns == null || e == null) test = 0; else test = 1;
            if (test != 0)
            {
                System.Xml.Linq.XAttribute a = e.FirstAttribute;
                while (!(a == null))
                {
                    // next is read before any Remove, because a removed attribute is detached and
                    // no longer links to its successor.
                    System.Xml.Linq.XAttribute next = a.NextAttribute;
                    if (a.IsNamespaceDeclaration)
                    {
                        // Namespace declaration
                        System.Xml.Linq.XNamespace inscopeNs = a.Annotation<System.Xml.Linq.XNamespace>();
                        // Declarations without an annotation, such as those parsed from text, are
                        // never removed.
                        if (!(inscopeNs == null))
                        {
                            int j;
                            // For an empty ns, loopTo is -1 and the loop does not run.
                            int loopTo = checked(System.Convert.ToInt32(ns.Length) - 1);
                            for (j = 0; j <= loopTo; ++j)
                            {
                                // XNamespace objects are atomized, so == matches whenever the
                                // namespace names are equal.
                                if (inscopeNs == ns[j])
                                {
                                    a.Remove();
                                    break;
                                }
                            }
                        }
                    }
                    a = next;
                }
            }
            return e;
        }
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XNamespace GetNamespace(ref System.Xml.Linq.XNamespace xns, string ns)
        {
            // Caches in the caller's field: the first call creates the namespace from ns, later
            // calls return the stored one and ignore ns; a first call with "urn:a" followed by one
            // with "urn:b" returns urn:a both times.
            if (xns == null) xns = System.Xml.Linq.XNamespace.Get(ns);
            return xns;
        }
        /// <summary>
        /// Binds a namespace array once so that each per-item call needs only the item.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        private sealed class RemoveNamespaceAttributesClosure
        {
            private readonly System.Xml.Linq.XNamespace[] m_ns;

            [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
            internal RemoveNamespaceAttributesClosure(System.Xml.Linq.XNamespace[] ns)
            {
                m_ns = ns;
            }

            [System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal System.Xml.Linq.XElement ProcessXElement(System.Xml.Linq.XElement elem)
            {
                return RemoveNamespaceAttributes(m_ns, elem);
            }

            [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal object ProcessObject(object obj)
            {
                System.Xml.Linq.XElement elem = obj as System.Xml.Linq.XElement;
                // Items that are not elements, nested sequences included, pass through unchanged.
                if (!(elem == null)) return RemoveNamespaceAttributes(m_ns, elem);
                return obj;
            }
        }
    }
}
