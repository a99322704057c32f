' Stand-in for the Office application that loads document customizations (VSTO 3.0 and 2005):
'   mono OfficeHost.exe Excel <customization.dll> [<document.xlsx>]
'   mono OfficeHost.exe Word <add-in.dll> [<document.docx or .xml>]
' opens the document (or a new one), creates the customization's host items (an add-in's ThisAddIn),
' runs their entry points, shows an add-in's ribbons, shows the window and on close runs their
' shutdown. Started under an Office program's name (excel.exe, winword.exe <file>), it shows that
' file in the stand-in's window.
Imports System.IO
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word

Module OfficeHost

    <STAThread>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim programm = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location).ToLowerInvariant()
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
            Case Else
                Console.Error.WriteLine("mono OfficeHost.exe Excel|Word <customization.dll> [<document>]")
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
        Return Starten(bauteil, New Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit(mappe), mappe.Application.Fenster.Befehle, "Microsoft.Excel.Workbook")
    End Function

    ''' <summary>Loads a Word add-in as Word does.</summary>
    Public Shared Function Laden(app As Word.Application, assemblyDatei As String) As List(Of Object)
        Dim bauteil = Reflection.Assembly.LoadFrom(Path.GetFullPath(assemblyDatei))
        Return Starten(bauteil, New Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit(app), app.Fenster.Befehle, "Microsoft.Word.Document")
    End Function

    Private Shared Function Starten(bauteil As Reflection.Assembly, laufzeit As Microsoft.VisualStudio.Tools.Applications.Runtime.VstoLaufzeit, befehle As ToolStrip, ribbonId As String) As List(Of Object)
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
        Return elemente
    End Function

    ''' <summary>Runs the shutdown of each host item, the last created first.</summary>
    Public Shared Sub Beenden(elemente As List(Of Object))
        Microsoft.Office.Tools.Ribbon.OfficeRibbon.Geladen.Clear()
        For i = elemente.Count - 1 To 0 Step -1
            Dim einstieg = TryCast(elemente(i), Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint)
            If einstieg IsNot Nothing Then einstieg.OnShutdown() Else elemente(i).GetType().GetMethod("OnShutdown").Invoke(elemente(i), Nothing)
        Next
    End Sub
End Class
