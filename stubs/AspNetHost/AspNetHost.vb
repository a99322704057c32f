' Stand-in for the web server that hosts the ASP.NET web services (IIS; Debian's xsp4 does not start
' on Mono 6.8, as it needs TLS classes that Mono.Security no longer has): serves an application
' folder on an HTTP prefix through System.Web's own hosting, one request after the other.
' mono AspNetHost.exe <application folder> <prefix, e.g. http://127.0.0.1:8028/>
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

Module AspNetHost

    Sub Main(args As String())
        Dim ordner = Path.GetFullPath(args(0))
        ' ASP.NET creates the host class in the application's own domain, from its bin folder.
        Dim programm = GetType(Gastgeber).Assembly.Location
        File.Copy(programm, Path.Combine(ordner, "bin", Path.GetFileName(programm)), True)
        Dim gast = CType(ApplicationHost.CreateApplicationHost(GetType(Gastgeber), "/", ordner), Gastgeber)
        Dim hoerer As New HttpListener()
        hoerer.Prefixes.Add(args(1))
        hoerer.Start()
        Console.WriteLine("ASP.NET host stand-in: {0} on {1}", ordner, args(1))
        Do
            Dim k = hoerer.GetContext()
            Dim rumpf As New MemoryStream()
            k.Request.InputStream.CopyTo(rumpf)
            Dim kopf = k.Request.Headers.AllKeys.Select(Function(n) n & ": " & k.Request.Headers(n)).ToArray()
            Dim status As Integer
            Dim antwortkopf As String() = Nothing
            Dim antwort = gast.Bearbeite(k.Request.HttpMethod, k.Request.Url.AbsolutePath.TrimStart("/"c), k.Request.Url.Query.TrimStart("?"c),
                                         kopf, rumpf.ToArray(), status, antwortkopf)
            k.Response.StatusCode = status
            For Each zeile In antwortkopf
                Dim teile = zeile.Split({": "}, 2, StringSplitOptions.None)
                If teile(0).Equals("Content-Type", StringComparison.OrdinalIgnoreCase) Then
                    k.Response.ContentType = teile(1)
                ElseIf Not teile(0).Equals("Content-Length", StringComparison.OrdinalIgnoreCase) Then
                    k.Response.Headers.Add(teile(0), teile(1))
                End If
            Next
            k.Response.OutputStream.Write(antwort, 0, antwort.Length)
            k.Response.Close()
        Loop
    End Sub

End Module

''' <summary>Lives in the application's domain and runs each request through HttpRuntime.</summary>
Public Class Gastgeber
    Inherits MarshalByRefObject

    Public Function Bearbeite(verb As String, seite As String, abfrage As String, kopf As String(), rumpf As Byte(),
                              ByRef status As Integer, ByRef antwortkopf As String()) As Byte()
        Dim anfrage As New Anfrage(verb, seite, abfrage, kopf, rumpf)
        HttpRuntime.ProcessRequest(anfrage)
        anfrage.Fertig.WaitOne()
        status = anfrage.Status
        antwortkopf = anfrage.Antwortkopf.ToArray()
        Return anfrage.Ausgabe.ToArray()
    End Function

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function
End Class

''' <summary>One HTTP request with its headers and body, and what the application answers.</summary>
Class Anfrage
    Inherits SimpleWorkerRequest

    ReadOnly Verb As String
    ReadOnly Seite As String
    ReadOnly Info As String
    ReadOnly Kopf As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    ReadOnly Rumpf As Byte()
    Public ReadOnly Ausgabe As New MemoryStream()
    Public ReadOnly Antwortkopf As New List(Of String)
    Public ReadOnly Fertig As New ManualResetEvent(False)
    Public Status As Integer = 200

    Sub New(verb As String, seite As String, abfrage As String, kopf As String(), rumpf As Byte())
        MyBase.New(seite, abfrage, TextWriter.Null)
        Me.Verb = verb
        ' What follows a service page (Products.asmx/GetActualData, where its test form posts) is path info.
        Dim ende = seite.IndexOf(".asmx/", StringComparison.OrdinalIgnoreCase)
        Me.Seite = If(ende < 0, seite, seite.Substring(0, ende + 5))
        Info = If(ende < 0, "", seite.Substring(ende + 5))
        For Each zeile In kopf
            Dim teile = zeile.Split({": "}, 2, StringSplitOptions.None)
            Me.Kopf(teile(0)) = teile(1)
        Next
        Me.Rumpf = rumpf
    End Sub

    ' A page in a subfolder (a site's _vti_bin/lists.asmx) is the whole path up to the page.
    Public Overrides Function GetUriPath() As String
        Return "/" & Seite & Info
    End Function

    Public Overrides Function GetFilePath() As String
        Return "/" & Seite
    End Function

    Public Overrides Function GetPathInfo() As String
        Return Info
    End Function

    Public Overrides Function GetFilePathTranslated() As String
        Return Path.Combine(HttpRuntime.AppDomainAppPath, Seite)
    End Function

    ' The port the request came to, from its Host header: the service page builds its test form's URL with it.
    Public Overrides Function GetLocalPort() As Integer
        Dim host As String = Nothing
        Return If(Kopf.TryGetValue("Host", host) AndAlso host.Contains(":"), CInt(host.Split(":"c).Last()), 80)
    End Function

    Public Overrides Function GetHttpVerbName() As String
        Return Verb
    End Function

    Public Overrides Function GetKnownRequestHeader(index As Integer) As String
        Dim wert As String = Nothing
        Kopf.TryGetValue(GetKnownRequestHeaderName(index), wert)
        Return wert
    End Function

    Public Overrides Function GetUnknownRequestHeader(name As String) As String
        Dim wert As String = Nothing
        Kopf.TryGetValue(name, wert)
        Return wert
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Return Kopf.Where(Function(k) GetKnownRequestHeaderIndex(k.Key) < 0).Select(Function(k) New String() {k.Key, k.Value}).ToArray()
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return Rumpf
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Function GetTotalEntityBodyLength() As Integer
        Return Rumpf.Length
    End Function

    Public Overrides Sub SendStatus(code As Integer, beschreibung As String)
        Status = code
    End Sub

    Public Overrides Sub SendKnownResponseHeader(index As Integer, wert As String)
        Antwortkopf.Add(GetKnownResponseHeaderName(index) & ": " & wert)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(name As String, wert As String)
        Antwortkopf.Add(name & ": " & wert)
    End Sub

    Public Overrides Sub SendResponseFromMemory(daten As Byte(), laenge As Integer)
        Ausgabe.Write(daten, 0, laenge)
    End Sub

    Public Overrides Sub EndOfRequest()
        Fertig.Set()
    End Sub
End Class
