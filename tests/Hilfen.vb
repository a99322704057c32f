Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' What the tests share: starting a part's program under Mono, a working folder in which the fixed
''' paths c:\… land (MONO_IOMAP=all maps c:\x to c:/x below the current folder), and clicking.
''' </summary>
Public Module Hilfen

    Public Function Starte(programm As String, eingabe As String) As String
        Dim info As New ProcessStartInfo("mono", """" & programm & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True,
            .WorkingDirectory = Path.GetDirectoryName(programm)}
        Using p = Process.Start(info)
            p.StandardInput.Write(eingabe)
            p.StandardInput.Close()
            Dim ausgabe = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000), "Das Programm endet nicht.")
            Return ausgabe
        End Using
    End Function

    ''' <summary>
    ''' A fresh current folder with the folder c: in it and C: as a link to it (the drive letter
    ''' keeps its case); returns the folder c:.
    ''' </summary>
    Public Function LaufwerkC() As String
        Dim ordner = Path.Combine(Path.GetTempPath(), "Enterprise.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(ordner, "c:"))
        Process.Start("ln", "-s c: " & Path.Combine(ordner, "C:")).WaitForExit()
        Directory.SetCurrentDirectory(ordner)
        Return Path.Combine(ordner, "c:")
    End Function

    ''' <summary>
    ''' Clicks the button of the shown form and returns what the click threw: a program started by
    ''' name that is not found here (Winword.exe, iexplore.exe) throws Win32Exception.
    ''' </summary>
    Public Function Klicke(form As Form, button As Button) As Exception
        form.Show()
        Return Record.Exception(Sub() button.PerformClick())
    End Function

    ''' <summary>
    ''' Runs a console program in a terminal (script), as its key menu reads single keys: once the
    ''' menu shows, types the keys one by one and returns all it printed, without control codes.
    ''' </summary>
    Public Function ImTerminal(programm As String, menue As String, tasten As String, umgebung As IDictionary(Of String, String)) As String
        Dim info As New ProcessStartInfo("script", "-qec ""mono '" & programm & "'"" /dev/null") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        For Each eintrag In umgebung
            info.EnvironmentVariables(eintrag.Key) = eintrag.Value
        Next
        Dim ausgabe As New Text.StringBuilder()
        Using p = Process.Start(info)
            Dim leser As New Threading.Thread(Sub()
                                                  Dim zeichen = p.StandardOutput.Read()
                                                  While zeichen >= 0
                                                      SyncLock ausgabe
                                                          ausgabe.Append(ChrW(zeichen))
                                                      End SyncLock
                                                      zeichen = p.StandardOutput.Read()
                                                  End While
                                              End Sub)
            leser.Start()
            Dim bis = Date.Now.AddSeconds(60)
            Do Until Date.Now > bis OrElse ausgabe.ToString().Contains(menue)
                Threading.Thread.Sleep(100)
            Loop
            For Each taste In tasten
                Threading.Thread.Sleep(300)
                p.StandardInput.Write(taste)
                p.StandardInput.Flush()
            Next
            Assert.True(p.WaitForExit(60000), "Das Programm endet nicht.")
            leser.Join()
        End Using
        Return Text.RegularExpressions.Regex.Replace(ausgabe.ToString(), "\x1b(\[[0-9;?]*[A-Za-z]|[=>])|\r", "")
    End Function

    ''' <summary>MONO_CFG_DIR and HOME of a fresh CAS policy whose User level holds the given groups.</summary>
    Public Function CasUmgebung(Optional gruppen As String = "") As Dictionary(Of String, String)
        Dim cas = Path.Combine(Path.GetTempPath(), "Enterprise.Tests", Guid.NewGuid().ToString("N"))
        Process.Start("sh", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cas-umgebung.sh") & """ """ & cas & """").WaitForExit()
        Dim benutzer = Path.Combine(cas, "home", ".config", "mono", "security.config")
        File.WriteAllText(benutzer, File.ReadAllText(benutzer).Replace("</CodeGroup>", gruppen & "</CodeGroup>"))
        Return New Dictionary(Of String, String) From {{"MONO_CFG_DIR", cas}, {"HOME", Path.Combine(cas, "home")}}
    End Function

    ''' <summary>A copy of the built document in a fresh folder, which a test may change and save.</summary>
    Public Function Kopie(name As String) As String
        Dim ordner = Path.Combine(Path.GetTempPath(), "Enterprise.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Dim datei = Path.Combine(ordner, name)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), datei)
        Return datei
    End Function

    ''' <summary>
    ''' Opens the workbook (Nothing: a new one) in the Excel stand-in's window and loads the
    ''' customization of the given Globals into it as OfficeHost does; elemente gets the host items.
    ''' Globals take each host item once a process, so their fields are cleared first; vorher prepares
    ''' the workbook before the customization loads.
    ''' </summary>
    Public Function InExcel(globals As Type, datei As String, Optional ByRef elemente As List(Of Object) = Nothing, Optional vorher As Action(Of Excel.Workbook) = Nothing) As Excel.Workbook
        Zuruecksetzen(globals)
        Dim app As New Excel.Application()
        Dim mappe = If(datei Is Nothing, app.Workbooks.Add(), app.Workbooks.Open(datei))
        vorher?.Invoke(mappe)
        app.Visible = True
        elemente = OfficeHost.Anpassung.Laden(mappe, globals.Assembly.Location)
        Return mappe
    End Function

    Private Sub Zuruecksetzen(globals As Type)
        For Each feld In globals.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
            feld.SetValue(Nothing, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Opens the document (Nothing: a new one) in the Word stand-in's window and loads the add-in of
    ''' the given Globals into it as OfficeHost does; elemente gets the host items.
    ''' </summary>
    Public Function InWord(globals As Type, datei As String, Optional ByRef elemente As List(Of Object) = Nothing) As Word.Application
        Zuruecksetzen(globals)
        Dim app As New Word.Application()
        If datei Is Nothing Then app.Documents.Add() Else app.Documents.Open(datei)
        app.Visible = True
        elemente = OfficeHost.Anpassung.Laden(app, globals.Assembly.Location)
        Return app
    End Function

    ''' <summary>
    ''' Runs the action and answers the windows it opens in turn, a step each: the step gets the window
    ''' (a form, a message box or a file dialog's form) and closes it.
    ''' </summary>
    Public Sub MitDialogen(aktion As Action, ParamArray schritte As Action(Of Form)())
        Dim vorher = Application.OpenForms.Cast(Of Form)().ToList()
        Dim gesehen As New HashSet(Of Form)
        Dim naechster = 0
        Dim fehler As Exception = Nothing
        Using zeitgeber As New Timer() With {.Interval = 200}
            AddHandler zeitgeber.Tick, Sub()
                                           For Each fenster In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.IsDisposed AndAlso f.Visible AndAlso Not vorher.Contains(f)).ToList()
                                               If naechster >= schritte.Length OrElse Not gesehen.Add(fenster) Then Continue For
                                               Dim schritt = schritte(naechster)
                                               naechster += 1
                                               ' A failing step closes its window, so the action ends and the test reports it.
                                               fenster.BeginInvoke(Sub()
                                                                       Try
                                                                           schritt(fenster)
                                                                       Catch ex As Exception
                                                                           fehler = If(fehler, ex)
                                                                           fenster.Close()
                                                                       End Try
                                                                   End Sub)
                                           Next
                                       End Sub
            zeitgeber.Start()
            aktion()
        End Using
        If fehler IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fehler).Throw()
        Assert.Equal(schritte.Length, naechster)
    End Sub

    ''' <summary>A step of MitDialogen: keeps a message box's text and confirms it.</summary>
    Public Function MeldungLesen(texte As List(Of String)) As Action(Of Form)
        Return Sub(f)
                   texte.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>A step of MitDialogen: chooses the file in Mono's open or save dialog.</summary>
    Public Function Datei(pfad As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   Dim feld = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                   CType(feld("fileNameComboBox"), ComboBox).Text = pfad
                   CType(feld("openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>A step of MitDialogen: chooses the folder in Mono's folder dialog.</summary>
    Public Function Ordner(pfad As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   Dim feld = Function(name As String) GetType(FolderBrowserDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   feld("selectedPath").SetValue(dialog, pfad)
                   CType(feld("okButton").GetValue(dialog), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Runs the action and confirms each message box it shows; returns their texts.</summary>
    Public Function MitMeldungen(aktion As Action) As List(Of String)
        Dim texte As New List(Of String)
        Using zeitgeber As New Timer() With {.Interval = 200}
            AddHandler zeitgeber.Tick, Sub()
                                           For Each meldung In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                               texte.Add(CStr(meldung.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(meldung)))
                                               meldung.DialogResult = DialogResult.OK
                                           Next
                                       End Sub
            zeitgeber.Start()
            aktion()
        End Using
        Return texte
    End Function

End Module
