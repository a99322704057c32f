Imports System.Windows.Forms
Imports pptDocInspector
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

''' <summary>
''' 018 as OfficeHost loads it into the PowerPoint stand-in with the sample presentation (slides of
''' the layouts title, object, two objects and blank; one hidden): the command "Dokument prüfen" runs
''' the inspector module: GetInfo, Inspect, and Fix when the user agrees.
''' </summary>
Public Class pptDocInspectorTests

    <Fact>
    Public Sub Inspektor_FindetAusgeblendetUndListetFolien()
        ' A host of its own: no other test's ribbons.
        Microsoft.Office.Tools.Ribbon.OfficeRibbon.Geladen.Clear()
        Dim app As New PowerPoint.Application()
        Dim vortrag = app.Presentations.Open(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Beispiele", "Vortrag.pptx"))
        app.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
        Dim elemente = OfficeHost.Anpassung.Laden(app, GetType(myInspector).Assembly.Location)
        Try
            Dim meldungen As New List(Of String)
            Dim lesen = Function(antwort As DialogResult) Sub(f As Form)
                                                              meldungen.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                                              f.DialogResult = antwort
                                                          End Sub
            Dim pruefen = app.Fenster.Befehle.Items("DokumentPruefen")
            MitDialogen(Sub() pruefen.PerformClick(), lesen(DialogResult.Yes), lesen(DialogResult.OK))
            Assert.Equal({"Layout-Inspector: Es gibt sichtbare Folien, die nicht das geforderte Layout haben." & vbCrLf & "Betroffene Folien ausblenden?",
                          "Layout-Inspector: Folien mit nicht korrektem Layout wurden u. U. ausgeblendet."}, meldungen)
            Assert.Equal({False, False, True, False, True, True}, vortrag.Slides.Cast(Of PowerPoint.Slide)().Select(Function(s) s.SlideShowTransition.Hidden = Microsoft.Office.Core.MsoTriState.msoTrue))
            Assert.Equal({"Folie3", "Folie5", "Folie6"}, Globals.Ribbons.Ribbon1.ddSlides.Items.Select(Function(i) i.Label))

            ' Now all is clean: no fix is offered.
            meldungen.Clear()
            MitDialogen(Sub() pruefen.PerformClick(), lesen(DialogResult.OK))
            Assert.Equal({"Layout-Inspector: Folien mit nicht korrektem Layout wurden u. U. ausgeblendet."}, meldungen)
        Finally
            OfficeHost.Anpassung.Beenden(elemente)
            app.Fenster.Close()
        End Try
    End Sub
End Class
