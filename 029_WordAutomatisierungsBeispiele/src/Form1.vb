' Drives Microsoft Word through COM from a Windows Forms window, one button handler per automation
' task: bookmarks, tables with formula fields, dialogs, search and replace, headers, mail merge
' and listings written into new documents. Every handler first calls SetupWord, which attaches to
' a running Word or starts one and points WdDoc at the active document. The handlers then work on
' WdApp.Selection, WdDoc or a document they add themselves. Results are reported through
' ShowMeldung.
Imports Word = Microsoft.Office.Interop.Word

Public Class Form1
    ''' <summary>
    ''' Shared by all handlers and refilled by each SetupWord call, so it always refers to the Word
    ''' instance found or started last.
    ''' </summary>
    Dim WdApp As Word.Application
    ''' <summary>
    ''' Reset to WdApp.ActiveDocument on every SetupWord call. A handler that adds a document after
    ''' SetupWord still sees the previously active document here, unless it reassigns the field
    ''' itself.
    ''' </summary>
    Dim WdDoc As Word.Document
    ''' <summary>
    ''' Only read in Form1_FormClosing, where a True value keeps the form open.
    ''' </summary>
    Dim bRunning As Boolean

    Public Declare Function FindWindow Lib "User32" Alias _
                "FindWindowA" (ByVal lpClassName As String, _
                ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' The two handlers wired here have no Handles clause, so these AddHandler calls are the only
    ''' link between those buttons and their code.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler bnAlleZeilenHervorheben.Click, AddressOf bnAlleZeilenHervorheben_Click
        AddHandler bnFussnotenKopieren.Click, AddressOf bnFussnotenKopieren_Click
    End Sub

    ''' <summary>
    ''' Attaching comes first: GetObject with an empty path returns the running Word instance. When
    ''' none runs, it throws, the empty Catch leaves WdApp as Nothing, and the next block starts a
    ''' new instance.
    ''' </summary>
    Public Sub SetupWord()
        Try
            Try
                WdApp = GetObject(, "Word.Application")
            Catch ex As Exception
            End Try
            If WdApp Is Nothing Then
                WdApp = New Word.Application
                WdApp.Documents.Add()
                WdApp.Visible = True
                ' Typing =Rand() and then Enter makes Word fill the new document with sample text,
                ' which gives the search, sentence and highlighting handlers content to work on.
                WdApp.Selection.TypeText("=Rand()")
                WdApp.Selection.MoveEnd(Word.WdUnits.wdParagraph)
                System.Windows.Forms.SendKeys.Send("{ENTER}")
            End If
            ' A running Word can have no open documents, and ActiveDocument needs one, so an empty
            ' document is added first.
            If WdApp.Documents.Count = 0 Then
                WdApp.Documents.Add()
            End If
            WdDoc = WdApp.ActiveDocument
        Catch comEx As System.Runtime.InteropServices.COMException
            MessageBox.Show("COM-Server nicht verfügbar!", My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary>
    ''' The handle is attached before the message box opens and released afterwards, so the
    ''' NativeWindow does not keep hold of the Word window once the message is closed.
    ''' </summary>
    Public Sub ShowMeldung(ByVal Meldung As String)
        Dim n As New NativeWindow
        Dim w As Integer
        ' FindWindow returns 0 when no window of that class exists, as where user32 is not to be
        ' had (Mono on Linux: the entry point is not found).
        Try
            ' Looks up a top-level window by the class name OpusApp; w stays 0 when the
            ' declaration cannot be loaded.
            w = FindWindow("OpusApp", Nothing)
        Catch ex As TypeLoadException
        End Try
        n.AssignHandle(New IntPtr(w))
        MessageBox.Show(Meldung, My.Application.Info.Title)
        n.ReleaseHandle()
    End Sub

    Private Sub bnTextmarkeAnlegen_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles bnTextmarkeAnlegen.Click
        SetupWord()
        ' The bookmark covers the current selection, so with a bare insertion point it is an empty
        ' bookmark at the cursor.
        WdApp.ActiveDocument.Bookmarks.Add("Hausmarke", WdApp.Selection.Range)
        ShowMeldung("Anzahl Textmarken: " & WdDoc.Bookmarks.Count)
    End Sub

    Private Sub bnFeldInTabelleAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnFeldInTabelleAnlegen.Click
        SetupWord()
        Dim tbl As Word.Table
        ' The table goes in at the selection. Row 1 holds captions and row 2 holds the value and
        ' the formula.
        tbl = WdDoc.Tables.Add(WdApp.Selection.Range, 2, 2)
        tbl.AutoFormat(Format:=Word.WdTableFormat.wdTableFormatProfessional)
        tbl.Cell(1, 1).Range.Text = "Wert"
        tbl.Cell(1, 2).Range.Text = "Mwst-Betrag"
        Dim r As Word.Range
        r = tbl.Cell(2, 1).Range
        WdApp.ActiveDocument.Bookmarks.Add("Betrag", r)
        ' The Integer 100 is converted to the string "100" for the cell text, and the Betrag
        ' bookmark names this cell for the formula field.
        r.Text = 100
        tbl.Cell(2, 2).Select()
        ' MoveLeft collapses the whole-cell selection to its start, so the field is inserted
        ' inside cell (2,2) and does not replace the cell.
        WdApp.Selection.MoveLeft()
        ' With the field type omitted, the text becomes the field code. With Betrag = 100 the
        ' result is 100/119*19 ≈ 15.97, the 19 percent tax contained in a gross amount of 100.
        WdApp.Selection.Fields.Add(WdApp.Selection.Range, , "=Betrag/119*19")
    End Sub

    Private Sub bnFontDialogAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnFontDialogAnzeigen.Click
        SetupWord()
        ' The font dialog's settings are preset before Show, so the dialog opens with these values
        ' already filled in.
        With WdApp.Dialogs(Word.WdWordDialog.wdDialogFormatFont)
            .Bold = 1
            .Italic = 1
            .Color = 3
            .Points = 24
            .Font = "Courier"
            .Show()
        End With
    End Sub

    Private Sub bnTastaturBelegungAnzeigen_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) Handles bnTastaturBelegungAnzeigen.Click
        SetupWord()
        ' Collapsing to the end keeps InsertAfter from replacing any text the user has selected.
        WdApp.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        If WdApp.KeyBindings.Count > 0 Then
            For Each k As Word.KeyBinding In WdApp.KeyBindings
                ' Each key binding becomes one paragraph: key string, tab, command name, tab, and
                ' the command parameter in parentheses.
                WdApp.Selection.InsertAfter(k.KeyString & vbTab & k.Command & vbTab & " (" & k.CommandParameter & " ) ")
                WdApp.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                WdApp.Selection.InsertParagraph()
            Next
            ' The final collapse leaves the cursor after the listing, so further typing does not
            ' extend it.
            WdApp.Selection.Collapse( _
                Word.WdCollapseDirection.wdCollapseEnd)
        Else
            WdApp.Selection.InsertAfter("Es gibt keine Tastaturzuordnungen.")
        End If
    End Sub

    Private Sub bnSpaltenFormelEinfuegen_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles bnSpaltenFormelEinfuegen.Click
        SetupWord()
        Dim tbl As Word.Table
        tbl = WdDoc.Tables.Add(WdApp.Selection.Range, 2, 2)
        ' Column 1 gets the amounts 100 and 200. Column 2 then gets a formula for each row that
        ' refers to the cell to its left.
        tbl.Rows(1).Cells(1).Range.Text = 100
        tbl.Rows(2).Cells(1).Range.Text = 200
        Dim Mwst As Byte
        Mwst = 19
        For i As Integer = 1 To tbl.Rows.Count
            ' For row i the formula is "=Ai/119 * 19". Row 1 gives 100/119*19 ≈ 15.97 and row 2
            ' gives 200/119*19 ≈ 31.93, each shown with the number format "0,00€".
            tbl.Rows(i).Cells(2).Formula(Formula:="=A" & i & "/119 * " & Mwst, NumberFormat:="0,00€")
        Next
    End Sub

    Private Sub bnBMPGrafikenEinfuegen_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles bnBMPGrafikenEinfuegen.Click
        SetupWord()
        Dim doc As Word.Document
        ' The new document becomes the active one, so the selection below writes into it rather
        ' than into WdDoc.
        doc = WdApp.Documents.Add()
        For Each f As System.IO.FileInfo In _
            New System.IO.DirectoryInfo( _
                Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)). _
                GetFiles("*.bmp")
            WdApp.ScreenUpdating = False
            With WdApp.Selection
                ' LinkToFile True and SaveWithDocument False insert each bitmap as a linked
                ' picture, the kind bnVerknuepfteGrafikenAuflisten lists.
                .InlineShapes.AddPicture(f.FullName, True, False)
                .InsertParagraphAfter()
                .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                ' Below each picture its full path is written as a caption paragraph, followed by
                ' a fresh empty paragraph for the next picture.
                .TypeText(f.FullName)
                .InsertParagraphAfter()
                .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            End With
        Next

    End Sub

    Private Sub bnVerknuepfteGrafikenAuflisten_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles bnVerknuepfteGrafikenAuflisten.Click
        SetupWord()
        ' The pictures are taken before the text that holds them is replaced.
        Dim Bilder = WdDoc.InlineShapes.Cast(Of Word.InlineShape)().ToList()
        ' Replacing the whole content leaves only this heading. Each linked picture's source path
        ' is then appended by reading Content.Text, which ends with a paragraph mark, and writing
        ' it back with the path added.
        WdDoc.Content.Text = "List der verknüpften Bilder"
        For Each s As Word.InlineShape In Bilder
            ' Embedded pictures and other inline shapes are skipped; only linked pictures have a
            ' LinkFormat source to list.
            If s.Type = Word.WdInlineShapeType.wdInlineShapeLinkedPicture Then
                With WdDoc.Content
                    .Text &= s.LinkFormat.SourceFullName
                End With
            End If
        Next
    End Sub

    Private Sub bnTabelleAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnTabelleAnlegen.Click
        SetupWord()
        Dim tbl As Word.Table
        Dim r As Word.Range
        Dim f As Word.Field
        tbl = WdApp.ActiveDocument.Tables.Add(WdApp.Selection.Range, 3, 3)
        r = tbl.Rows(1).Cells(1).Range
        ' Here the value is written before the bookmark is added, so the bookmark spans the cell
        ' that already holds 100.
        r.Text = 100
        WdApp.ActiveDocument.Bookmarks.Add("Betrag", r)
        r = tbl.Rows(1).Cells(2).Range
        ' The formula field's \# 0,00 switch sets the number format of the result. With Betrag =
        ' 100 the field shows 100/100*19 = 19.
        f = r.Fields.Add(r, Word.WdFieldType.wdFieldFormula, _
            "=Betrag/100*19\# 0,00")
    End Sub

    Private Sub bnEigeneBilderInTabelle_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles bnEigeneBilderInTabelle.Click
        SetupWord()
        Dim tbl As Word.Table
        ' This handler sets WdDoc to the new document itself, so the table below is added to it.
        WdDoc = WdApp.Documents.Add()
        Dim pfad As String
        pfad = Environment.GetFolderPath _
            (Environment.SpecialFolder.MyPictures)
        With WdApp.Selection
            .TypeText("Inhalt von " & pfad)
            ' Moving left by .End characters (the length of the typed title in the fresh document)
            ' puts the cursor back at the start. Expand then selects the title sentence for
            ' formatting.
            .MoveLeft(Word.WdUnits.wdCharacter, .End)
            .Expand(Word.WdUnits.wdSentence)
            .Range.ParagraphFormat.Alignment = _
                Word.WdParagraphAlignment.wdAlignParagraphCenter
            With .Range.Font
                .Name = "Arial"
                .Size = 16
                .Bold = True
                .ColorIndex = Word.WdColorIndex.wdBlue
            End With
            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            .TypeParagraph()
            ' The new paragraph would otherwise inherit the title's 16 pt bold blue font, so size,
            ' weight and color are reset before more text is typed.
            .Expand(Word.WdUnits.wdParagraph)
            With .Range.Font
                .Size = 12
                .Bold = False
                .ColorIndex = Word.WdColorIndex.wdAuto
            End With
            .TypeParagraph()
        End With
        ' The table starts with one header row. Each matching file adds a row through Rows.Add,
        ' which appends below the existing rows.
        tbl = WdDoc.Tables.Add(WdApp.Selection.Range, 1, 3)
        With tbl
            .AutoFitBehavior(Word.WdAutoFitBehavior.wdAutoFitContent)
            .Range.Font.Name = "Arial"
            .Range.Font.Size = 8
        End With
        With tbl.Rows(1)
            .Cells(1).Range.Text = "Nr."
            .Cells(2).Range.Text = "Dateiname"
            .Cells(3).Range.Text = "Größe"
        End With
        Dim iNr As Integer
        Dim endungen() As String
        For Each f As System.IO.FileInfo In _
            New System.IO.DirectoryInfo(pfad).GetFiles()
            endungen = {".bmp", ".jpg", ".gif"}
            ' The extension is lowercased first, so ".JPG" matches ".jpg". Files of other types
            ' are skipped and do not advance the row number iNr.
            If Array.IndexOf(endungen, f.Extension.ToLowerInvariant()) <> -1 Then
                Dim row As Word.Row
                iNr += 1
                row = tbl.Rows.Add()
                row.Cells(1).Range.Text = iNr
                row.Cells(2).Range.Hyperlinks.Add(row.Cells(2).Range, "file://" & _
                    f.FullName)
                row.Cells(2).Range.Font.Size = 8
                row.Cells(2).Range.Paragraphs(1).Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
                ' The Length value is the file size in bytes, converted to text.
                row.Cells(3).Range.Text = f.Length
            End If
        Next f
        tbl.AutoFormat(Format:=Word.WdTableFormat.wdTableFormatGrid8, AutoFit:=True)
    End Sub

    Private Sub bnSuchenErsetzen_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) Handles bnSuchenErsetzen.Click
        SetupWord()
        Dim sSuchen As String = "VSTO"
        Dim sErsetzen As String = "Visual Studio Tools for Office"
        Dim iCount As Integer
        With WdDoc.Content
            With .Find
                .ClearFormatting()
                .MatchCase = False
                ' wdFindStop ends the search at the end of the document instead of wrapping back
                ' to the start, so the loop ends once no occurrence remains after the range.
                .Wrap = Word.WdFindWrap.wdFindStop
                .Replacement.Text = sErsetzen
                .Text = sSuchen
            End With
            ' Each Execute replaces one occurrence, matched without regard to case, and redefines
            ' the range to the replaced text. Moving Start to End then makes the next search begin
            ' after it. iCount counts one per pass.
            While .Find.Execute(Replace:=Word.WdReplace.wdReplaceOne)
                .Start = .End
                iCount += 1
            End While
        End With

        ShowMeldung("Anzahl Ersetzungen: " & iCount)
    End Sub

    Private Sub bnWdSuche_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) Handles bnWdSuche.Click
        SetupWord()
        Dim sSuchen As String = "VSTO"
        Dim iCount As Long


        ' The Find object belongs to one Range, which each successful Execute moves onto the
        ' match, so every pass searches from the last hit onward.
        With WdApp.ActiveDocument.Content.Find
            Do
                .Text = sSuchen
                ' Only whole words matching "VSTO" exactly in case count; "vsto" or "VSTOs" are
                ' not found.
                .Execute(MatchCase:=True, MatchWholeWord:=True)
                If .Found = False Then
                    Exit Do
                End If
                iCount += 1
            Loop
        End With

        ShowMeldung("Anzahl Suchergebnisse: " & iCount)
    End Sub

    Private Sub ZeichenFormateAuflisten_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) Handles ZeichenFormateAuflisten.Click
        SetupWord()
        Dim doc As Word.Document
        doc = WdApp.Documents.Add()
        ' WdDoc still refers to the document that was active before Add, so the heading names the
        ' source document and the loop reads its styles.
        doc.Content.Text = "Zeichenformate in " & WdDoc.FullName


        For Each sty As Word.Style In WdDoc.Styles
            ' Only character styles are listed; paragraph, table and list styles are skipped.
            If sty.Type = Word.WdStyleType.wdStyleTypeCharacter Then
                With doc.Content
                    .Text &= sty.NameLocal
                End With
            End If
        Next
        doc.Activate()
        ' The first sentence of the new document is the heading, which is set in bold.
        doc.Sentences(1).Font.Bold = True
    End Sub

    Private Sub bnAnzahlSaetzeMitKleinbuchstaben_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) Handles bnAnzahlSaetzeMitKleinbuchstaben.Click
        SetupWord()
        Dim iSaetze As Integer
        Dim WordOffen As Word.Application
        ' A second reference to the running Word is fetched here, and the sentences of its active
        ' document are counted.
        WordOffen = GetObject(, "Word.Application")
        For Each s As Word.Range In WordOffen.ActiveDocument.Sentences
            ' The one-character string is converted to a Char. Only a lowercase first letter
            ' counts, so sentences starting with a digit, quote mark or space are not counted.
            If Char.IsLower(s.Characters(1).Text) Then
                iSaetze += 1
            End If

        Next
        ShowMeldung("Anzahl Sätze, die mit keinem Großbuchstaben beginnen: " & iSaetze)

    End Sub

    Private Sub bnKopfFusszeilenErstellen_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) Handles bnKopfFusszeilenErstellen.Click
        SetupWord()
        Dim sUeberschrift1 As String
        Dim i As Integer
        For Each s As Word.Section In WdDoc.Sections
            i += 1
            With s.PageSetup
                ' Odd and even headers plus a separate first-page header are switched on, so the
                ' primary header below shows only on odd pages other than the first.
                .OddAndEvenPagesHeaderFooter = True
                .DifferentFirstPageHeaderFooter = True
            End With
            With s
                ' Unlinking the primary and even headers from the previous section lets each
                ' section carry its own chapter title.
                .Headers.Item(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = False
                .Headers.Item(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).LinkToPrevious = False
                ' Only a section whose first paragraph has the style named "Überschrift 1" gets a
                ' chapter title. Its paragraph text, e.g. "Einleitung" plus a paragraph mark,
                ' becomes "Kapitel: Einleitung" once the check below strips the trailing mark.
                If CType(.Range.Paragraphs(1).Style, Word.Style).NameLocal = "Überschrift 1" Then
                    sUeberschrift1 = "Kapitel: " & .Range.Paragraphs(1).Range.Text
                Else
                    sUeberschrift1 = "Keine Überschrift"
                End If
                If sUeberschrift1.Substring(sUeberschrift1.Length - 1) = vbCr Then
                    sUeberschrift1 = sUeberschrift1.Substring(0, sUeberschrift1.Length - 1)
                End If

                Dim hRange As Word.Range
                'Kopfzeile für ungerade Seiten
                hRange = .Headers.Item(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
                With hRange
                    ' The odd-page header gets a page number field, then a tab, then a STYLEREF
                    ' field that shows the nearest "Überschrift 2" text.
                    .Fields.Add(hRange, Word.WdFieldType.wdFieldPage)
                    .Text = .Text.Substring(0, .Text.Length - 1) & vbTab
                    .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                    .Fields.Add(hRange, Word.WdFieldType.wdFieldStyleRef, """Überschrift 2""")
                    .ParagraphFormat.TabStops.ClearAll()
                    ' The right tab stop sits at the text width, page width minus both margins;
                    ' e.g. 595 − 70 − 70 = 455 pt. Text after the tab therefore ends at the right
                    ' margin.
                    .ParagraphFormat.TabStops.Add(Position:=s.PageSetup.PageWidth - s.PageSetup.RightMargin - s.PageSetup.LeftMargin, _
                      Alignment:=Word.WdTabAlignment.wdAlignTabRight)
                End With

                'Kopfzeile für gerade Seiten
                hRange = .Headers.Item(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range
                With hRange
                    ' The even-page header mirrors the odd one: the chapter title on the left,
                    ' then the page number at the right tab stop.
                    .Text = sUeberschrift1 & vbTab

                    .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                    .Fields.Add(hRange, Word.WdFieldType.wdFieldPage)
                    .ParagraphFormat.TabStops.ClearAll()
                    .ParagraphFormat.TabStops.Add(Position:=s.PageSetup.PageWidth - s.PageSetup.RightMargin - s.PageSetup.LeftMargin, _
                      Alignment:=Word.WdTabAlignment.wdAlignTabRight)
                End With
            End With
        Next
        ShowMeldung(i & " Sektion(en) durchlaufen!")
    End Sub

    Private Sub bnSeriendruck_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles bnSeriendruck.Click
        SetupWord()
        ' Alerts are switched off so that opening the template and the text data source does not
        ' stop on Word prompts. They are switched back on at the end.
        WdApp.DisplayAlerts = Word.WdAlertLevel.wdAlertsNone

        Dim sPfad As String = My.Application.Info.DirectoryPath

        ' The template and the participant list are both expected in the program's own directory.
        Dim sVorlagePfad As String = System.IO.Path.Combine(sPfad, "TeilnahmeUrkundeVorlage.doc")
        Dim sQuellePfad As String

        Dim doc As Word.Document = WdApp.Documents.Open(sVorlagePfad)
        sQuellePfad = System.IO.Path.Combine(sPfad, "Teilnehmerliste.txt")
        With doc.MailMerge
            ' The thirteenth positional argument is the SQL statement that selects all records
            ' from the text file.
            .OpenDataSource(sQuellePfad, , , , , , , , , , , , "Select * From Teilnehmerliste.txt")
            With doc.MailMerge
                .MainDocumentType = Word.WdMailMergeMainDocType.wdFormLetters
                ' The merged form letters go to a new document, so the template itself stays
                ' unchanged and can be closed afterwards.
                .Destination = Word.WdMailMergeDestination.wdSendToNewDocument
                .Execute()
                .DataSource.Close()
            End With
        End With
        doc.Close()
        ShowMeldung("Seriendruck abgeschlossen!")
        WdApp.DisplayAlerts = Word.WdAlertLevel.wdAlertsAll
    End Sub

    ''' <summary> alle Zeilen des aktiven Dokuments hervorheben </summary>
    Private Sub bnAlleZeilenHervorheben_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs)
        SetupWord()
        ' Every line lies in the document's content, so highlighting the content marks them all.
        WdDoc.Content.HighlightColorIndex = Word.WdColorIndex.wdYellow
    End Sub

    ''' <summary> Fußnoten des aktiven Dokuments in ein neues Dokument kopieren </summary>
    Private Sub bnFussnotenKopieren_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs)
        SetupWord()
        Dim doc As Word.Document
        ' WdDoc stays on the source document, and the footnotes are copied into this new one.
        doc = WdApp.Documents.Add()
        doc.Content.Text = "Fußnoten in " & WdDoc.FullName
        For Each fn As Word.Footnote In WdDoc.Footnotes
            doc.Content.InsertParagraphAfter()
            ' Each footnote goes into its own new paragraph as its number, a colon and its text.
            doc.Content.InsertAfter(fn.Index & ": " & fn.Range.Text)
        Next
        ShowMeldung("Anzahl kopierter Fußnoten: " & WdDoc.Footnotes.Count)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, _
                        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Setting Cancel keeps the form open while bRunning is True.
        If bRunning = True Then e.Cancel = True

    End Sub

End Class
