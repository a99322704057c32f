' Stand-in for the Office application that loads document customizations (VSTO 3.0 and 2005):
'   mono OfficeHost.exe Excel <customization.dll> [<document.xlsx>]
'   mono OfficeHost.exe Word <add-in.dll> [<document.docx or .xml>]
'   mono OfficeHost.exe PowerPoint <add-in.dll> [<presentation.pptx>]
'   mono OfficeHost.exe Outlook <add-in.dll>
'   mono OfficeHost.exe Excel|Word <document>   (the customization the document names)
' opens the document (or a new one), creates the customization's host items (an add-in's ThisAddIn),
' runs their entry points, shows an add-in's ribbons, shows the window and on close runs their
' shutdown; a COM add-in is connected (IDTExtensibility2) and disconnected on close. Document
' Inspector modules are offered as the command "Dokument prüfen". An exception that leaves a handler
' shows in a message box. Started under an Office program's name (excel.exe, winword.exe,
' powerpnt.exe <file>), it shows that file in the stand-in's window.
Imports System.IO
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

Module OfficeHost

    <STAThread>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim programm = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location).ToLowerInvariant()
        ' Office reports an exception that leaves a customization's or add-in's handler and stays open.
        AddHandler Application.ThreadException, Sub(s, e) MessageBox.Show(e.Exception.GetType().Name & ": " & e.Exception.Message, If(programm = "officehost", args(0), programm))
        If programm = "officehost" AndAlso args.Length = 2 AndAlso Not args(1).EndsWith(".dll", StringComparison.OrdinalIgnoreCase) Then
            args = {args(0), Anpassung.AssemblyDesDokuments(args(1)), args(1)}
        End If
        Select Case If(programm = "officehost", args(0).ToLowerInvariant(), programm)
            Case "excel"
                Dim app As New Excel.Application()
                Dim dokument = If(programm = "officehost", args.Skip(2), args).Select(AddressOf Datei).FirstOrDefault()
                Dim mappe = If(dokument Is Nothing, app.Workbooks.Add(), app.Workbooks.Open(dokument))
                ' As in Office, the document shows before its customization loads.
                app.Visible = True
                Dim elemente = If(programm = "officehost", Anpassung.Laden(mappe, args(1)), New List(Of Object))
                Application.Run(app.Fenster)
                Anpassung.Beenden(elemente)
            Case "word", "winword"
                Dim app As New Word.Application()
                Dim dokument = If(programm = "officehost", args.Skip(2), args).Select(AddressOf Datei).FirstOrDefault()
                If dokument Is Nothing Then app.Documents.Add() Else app.Documents.Open(dokument)
                app.Visible = True
                Dim elemente = If(programm = "officehost", Anpassung.Laden(app, args(1)), New List(Of Object))
                Application.Run(app.Fenster)
                app.Beenden()
                Anpassung.Beenden(elemente)
            Case "powerpoint", "powerpnt"
                Dim app As New PowerPoint.Application()
                Dim dokument = If(programm = "officehost", args.Skip(2), args).Select(AddressOf Datei).FirstOrDefault()
                If dokument Is Nothing Then app.Presentations.Add() Else app.Presentations.Open(dokument)
                app.Visible = MsoTriState.msoTrue
                Dim elemente = If(programm = "officehost", Anpassung.Laden(app, args(1)), New List(Of Object))
                Application.Run(app.Fenster)
                Anpassung.Beenden(elemente)
            Case "outlook"
                Dim app As New Outlook.Application()
                app.ActiveExplorer().Display()
                Dim fenster = Application.OpenForms.Cast(Of Form)().Last()
                Dim elemente = Anpassung.Laden(app, args(1))
                Application.Run(fenster)
                Anpassung.Beenden(elemente)
            Case Else
                Console.Error.WriteLine("mono OfficeHost.exe Excel|Word|PowerPoint|Outlook <customization.dll> [<document>]")
        End Select
    End Sub

    ''' <summary>
    ''' The file an argument names. Mono hands a program started by name its arguments through a
    ''' shell's rules, which drop the backslashes of "c:\dir\file" ("c:dirfile"): such a name is
    ''' looked up below the working folder, the folder separators left out.
    ''' </summary>
    Private Function Datei(argument As String) As String
        If File.Exists(argument) Then Return argument
        Dim gefunden = Directory.EnumerateFiles(".", "*", SearchOption.AllDirectories).FirstOrDefault(Function(f) f.Substring(2).Replace("/", "").Replace("\", "") = argument)
        Return If(gefunden, argument)
    End Function
End Module

''' <summary>Loads a document customization as Office does.</summary>
Public Class Anpassung

    ''' <summary>
    ''' Creates each class of the assembly that carries StartupObjectAttribute, in index order, and
    ''' runs the entry points on all of them: Initialize, InitializeDataBindings, FinishInitialization
    ''' (VSTO 3.0, IOfficeEntryPoint, or VSTO 2005, IStartup).
    ''' </summary>
    Public Shared Function Laden(mappe As Excel.Workbook, assemblyDatei As String) As List(Of Object)
        Dim bauteil = Reflection.Assembly.LoadFrom(Path.GetFullPath(assemblyDatei))
        ' A VSTO 2005 customization (IStartup) is started by the 2005 runtime it references.
        Dim startup2005 = bauteil.GetTypes().SelectMany(Function(t) t.GetInterfaces()).FirstOrDefault(Function(i) i.FullName = "Microsoft.VisualStudio.Tools.Applications.Runtime.IStartup")
        If startup2005 IsNot Nothing Then
            Return CType(startup2005.Assembly.GetType("Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit2005").
                GetMethod("Laden").Invoke(Nothing, {mappe, bauteil}), List(Of Object))
        End If
        Return Starten(bauteil, New Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit(mappe), mappe.Application.Fenster.Befehle, "Microsoft.Excel.Workbook",
                       mappe.Application, Function() mappe.Application.ActiveWorkbook)
    End Function

    ''' <summary>
    ''' The customization assembly a document of the 2007 formats names: its deployment manifest
    ''' (ServerDocument.DeploymentManifestUrl, relative to the document) lists it as dependent
    ''' assembly, named relative to the manifest.
    ''' </summary>
    Public Shared Function AssemblyDesDokuments(dokument As String) As String
        Dim manifest As Uri
        Using sd As New Microsoft.VisualStudio.Tools.Applications.ServerDocument(dokument)
            manifest = sd.DeploymentManifestUrl
        End Using
        Dim vsto = If(manifest.IsAbsoluteUri, manifest.LocalPath, Path.Combine(Path.GetDirectoryName(Path.GetFullPath(dokument)), manifest.OriginalString))
        Dim codebase = XDocument.Load(vsto).Descendants().First(Function(e) e.Name.LocalName = "dependentAssembly").@codebase
        Return Path.Combine(Path.GetDirectoryName(vsto), codebase)
    End Function

    ''' <summary>Loads a Word add-in as Word does.</summary>
    Public Shared Function Laden(app As Word.Application, assemblyDatei As String) As List(Of Object)
        Dim bauteil = Reflection.Assembly.LoadFrom(Path.GetFullPath(assemblyDatei))
        Return Starten(bauteil, New Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit(app), app.Fenster.Befehle, "Microsoft.Word.Document",
                       app, Function() app.ActiveDocument)
    End Function

    ''' <summary>Loads a PowerPoint add-in as PowerPoint does.</summary>
    Public Shared Function Laden(app As PowerPoint.Application, assemblyDatei As String) As List(Of Object)
        Dim bauteil = Reflection.Assembly.LoadFrom(Path.GetFullPath(assemblyDatei))
        Return Starten(bauteil, New Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit(app), app.Fenster.Befehle, "Microsoft.PowerPoint.Presentation",
                       app, Function() app.ActivePresentation)
    End Function

    ''' <summary>Loads an Outlook add-in as Outlook does.</summary>
    Public Shared Function Laden(app As Outlook.Application, assemblyDatei As String) As List(Of Object)
        Dim bauteil = Reflection.Assembly.LoadFrom(Path.GetFullPath(assemblyDatei))
        Return Starten(bauteil, New Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit(app), app.ActiveExplorer().CommandBars.Leiste, "Microsoft.Outlook.Explorer",
                       app, Function() Nothing)
    End Function

    Private Shared Function Starten(bauteil As Reflection.Assembly, laufzeit As Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit, befehle As ToolStrip, ribbonId As String,
                                    anwendung As Object, dokument As Func(Of Object)) As List(Of Object)
        Dim elemente = bauteil.GetTypes().
            Select(Function(t) New With {t, .a = t.GetCustomAttributes(GetType(Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute), False).
                                                    Cast(Of Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute)().FirstOrDefault()}).
            Where(Function(x) x.a IsNot Nothing).OrderBy(Function(x) x.a.Index).
            Select(Function(x) Activator.CreateInstance(x.t, True)).ToList()
        Dim einstiege = elemente.Cast(Of Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint)().ToList()
        einstiege.ForEach(Sub(e) e.Initialize(laufzeit))
        einstiege.ForEach(Sub(e) e.InitializeDataBindings())
        einstiege.ForEach(Sub(e) e.FinishInitialization())
        ' An add-in shows its designer ribbons and the ribbon XML its CreateRibbonExtensibilityObject gives.
        Dim zusatz = elemente.OfType(Of Microsoft.Office.Tools.AddIn)().FirstOrDefault()
        If zusatz IsNot Nothing Then
            For Each typ In bauteil.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Microsoft.Office.Tools.Ribbon.OfficeRibbon)) AndAlso Not t.IsAbstract)
                Dim ribbon = CType(Activator.CreateInstance(typ), Microsoft.Office.Tools.Ribbon.OfficeRibbon)
                Microsoft.Office.Tools.Ribbon.OfficeRibbon.Geladen.Add(ribbon)
                Menueband.Zeigen(befehle, ribbon)
            Next
            Dim erweiterung = zusatz.Menueband()
            If erweiterung IsNot Nothing Then Menueband.Zeigen(befehle, erweiterung, ribbonId)
        End If
        ' A COM add-in is connected to the application once it has started.
        Dim nichts As Array = Nothing
        For Each typ In bauteil.GetTypes().Where(Function(t) GetType(Extensibility.IDTExtensibility2).IsAssignableFrom(t) AndAlso Not t.IsAbstract)
            Dim zusatzmodul = CType(Activator.CreateInstance(typ), Extensibility.IDTExtensibility2)
            zusatzmodul.OnConnection(anwendung, Extensibility.ext_ConnectMode.ext_cm_AfterStartup, Nothing, nichts)
            zusatzmodul.OnStartupComplete(nichts)
            elemente.Add(zusatzmodul)
        Next
        Dim inspektoren = bauteil.GetTypes().Where(Function(t) GetType(IDocumentInspector).IsAssignableFrom(t) AndAlso Not t.IsAbstract).
            Select(Function(t) CType(Activator.CreateInstance(t), IDocumentInspector)).ToList()
        If inspektoren.Count > 0 Then
            Dim knopf As New ToolStripButton("Dokument prüfen") With {.Name = "DokumentPruefen"}
            AddHandler knopf.Click, Sub() Pruefen(inspektoren, dokument.Invoke(), If(befehle.FindForm()?.Handle, IntPtr.Zero))
            befehle.Items.Add(knopf)
        End If
        Return elemente
    End Function

    ''' <summary>The Document Inspector: each module's name and inspection; where it finds an issue, its fix if the user wants it.</summary>
    Private Shared Sub Pruefen(inspektoren As List(Of IDocumentInspector), dokument As Object, fenster As IntPtr)
        For Each modul In inspektoren
            Dim name = "", beschreibung = "", ergebnis = "", aktion = ""
            Dim status As MsoDocInspectorStatus
            modul.GetInfo(name, beschreibung)
            modul.Inspect(dokument, status, ergebnis, aktion)
            If status = MsoDocInspectorStatus.msoDocInspectorStatusIssueNeedsFixing Then
                If MessageBox.Show(ergebnis & vbCrLf & aktion & "?", name, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Continue For
                modul.Fix(dokument, fenster.ToInt32(), status, ergebnis)
            End If
            MessageBox.Show(ergebnis, name)
        Next
    End Sub

    ''' <summary>Runs the shutdown of each host item, the last created first.</summary>
    Public Shared Sub Beenden(elemente As List(Of Object))
        Microsoft.Office.Tools.Ribbon.OfficeRibbon.Geladen.Clear()
        Dim nichts As Array = Nothing
        For i = elemente.Count - 1 To 0 Step -1
            Dim einstieg = TryCast(elemente(i), Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint)
            Dim zusatzmodul = TryCast(elemente(i), Extensibility.IDTExtensibility2)
            If einstieg IsNot Nothing Then
                einstieg.OnShutdown()
            ElseIf zusatzmodul IsNot Nothing Then
                zusatzmodul.OnBeginShutdown(nichts)
                zusatzmodul.OnDisconnection(Extensibility.ext_DisconnectMode.ext_dm_HostShutdown, nichts)
            Else
                elemente(i).GetType().GetMethod("OnShutdown").Invoke(elemente(i), Nothing)
            End If
        Next
    End Sub
End Class
