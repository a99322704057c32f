' Stand-in for the stock-quote web service that 022 calls (http://quote.yahoo.com/d/quotes.csv, long
' gone): an HTTP proxy on 127.0.0.1 that answers GET …/d/quotes.csv?s=<symbols>&f=<fields> from
' Kurse.csv, a CSV line a symbol with the fields the f letters name (s symbol, l1 last price, d1 date,
' c1 change), texts in quotes, "N/A" for what it does not know. A client reaches it through http_proxy=http://127.0.0.1:8022.
'   mono Quotes.exe [port, 8022] [Kurse.csv]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions

Module Quotes

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 8022)
        Dim zeilen = File.ReadAllLines(If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Kurse.csv")))
        Dim spalten = zeilen(0).Split(","c).ToList()
        Dim kurse = zeilen.Skip(1).Select(Function(z) z.Split(","c)).ToDictionary(Function(w) w(0), StringComparer.OrdinalIgnoreCase)
        Dim lauscher As New TcpListener(IPAddress.Loopback, port)
        lauscher.Start()
        Console.WriteLine("Quotes: 127.0.0.1:" & port)
        Do
            Using verbindung = lauscher.AcceptTcpClient(), strom = verbindung.GetStream()
                Dim leser As New StreamReader(strom, Encoding.ASCII)
                ' The request line holds the whole address, as a client sends it to a proxy.
                Dim anfrage = If(leser.ReadLine(), "").Split(" "c)
                While Not String.IsNullOrEmpty(leser.ReadLine())
                End While
                Dim antwort = "HTTP/1.0 404 Not Found" & vbCrLf & vbCrLf
                Dim adresse As Uri = Nothing
                If anfrage.Length > 1 AndAlso Uri.TryCreate(New Uri("http://quote.yahoo.com/"), anfrage(1), adresse) AndAlso adresse.AbsolutePath = "/d/quotes.csv" Then
                    Dim abfrage = adresse.Query.TrimStart("?"c).Split("&"c).Select(Function(t) t.Split({"="c}, 2)).
                        ToDictionary(Function(t) t(0), Function(t) Uri.UnescapeDataString(If(t.Length > 1, t(1), "")))
                    Dim felder = Regex.Matches(If(abfrage.ContainsKey("f"), abfrage("f"), "sl1d1c1"), "[a-z]\d?").Cast(Of Match)().Select(Function(m) m.Value).ToList()
                    Dim text As New StringBuilder()
                    For Each symbol In If(abfrage.ContainsKey("s"), abfrage("s"), "").Split({"+"c, ","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                        Dim kurs As String() = Nothing
                        Dim gefunden = kurse.TryGetValue(symbol, kurs)
                        text.Append(String.Join(",", felder.Select(Function(f)
                                                                       Dim wert = If(f = "s", symbol.ToUpperInvariant(), If(gefunden AndAlso spalten.Contains(f), kurs(spalten.IndexOf(f)), "N/A"))
                                                                       Return If(wert = "N/A" OrElse Double.TryParse(wert, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing), wert, """" & wert & """")
                                                                   End Function))).Append(vbCrLf)
                    Next
                    antwort = "HTTP/1.0 200 OK" & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf & "Content-Length: " & text.Length & vbCrLf & vbCrLf & text.ToString()
                End If
                Dim bytes = Encoding.ASCII.GetBytes(antwort)
                strom.Write(bytes, 0, bytes.Length)
            End Using
        Loop
    End Sub
End Module
