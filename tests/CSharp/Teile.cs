using System;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using Xunit;

namespace Enterprise.Tests
{
    /// <summary>The C# parts as their starts run them: the exe under Mono, or its class by reflection.</summary>
    static class Teile
    {
        /// <summary>The build output of a part, e.g. Ordner("017_ConsoleApplication1").</summary>
        public static string Ordner(string teil) =>
            Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", teil, "src", "bin", "Debug", "net48"));

        public static string Starte(string programm, string eingabe)
        {
            var info = new ProcessStartInfo("mono", "\"" + programm + "\"")
            {
                UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true,
                WorkingDirectory = Path.GetDirectoryName(programm)
            };
            using (var p = Process.Start(info))
            {
                p.StandardInput.Write(eingabe);
                p.StandardInput.Close();
                var ausgabe = p.StandardOutput.ReadToEnd();
                Assert.True(p.WaitForExit(60000), "Das Programm endet nicht.");
                return ausgabe;
            }
        }

        /// <summary>Calls a static method of the part's class and returns its result and what it printed.</summary>
        public static object Rufe(string teil, string klasse, string methode, out string ausgabe)
        {
            var typ = Assembly.LoadFrom(Path.Combine(Ordner(teil), "ConsoleApplication1.exe")).GetType(klasse);
            var alt = Console.Out;
            var text = new StringWriter();
            Console.SetOut(text);
            try
            {
                return typ.GetMethod(methode).Invoke(null, null);
            }
            finally
            {
                Console.SetOut(alt);
                ausgabe = text.ToString();
            }
        }
    }
}
