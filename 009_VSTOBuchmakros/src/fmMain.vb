''' <summary>
''' A Word helper form that lists the open documents of the Word instance passed to its constructor.
''' It writes the linked picture paths of the selected document to a text list, then copies those
''' pictures from a source folder to a target folder. Both buttons derive the same list path from
''' the selected entry, so the list must be written before the copy can read it. The list index is
''' mapped to the Word Documents collection, which is why bnRefresh fills the list first.
''' </summary>
Public Class fmMain
  Private mWdApp As Microsoft.Office.Interop.Word.Application
  Private BildDateiPfad As String
  Private D As Microsoft.Office.Interop.Word.Document

  Public Sub New(ByVal WdApp As Microsoft.Office.Interop.Word.Application)
    ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    Me.mWdApp = WdApp
  End Sub

  ''' <summary>
  ''' Sets the default folders, then fires bnRefresh so the document list is filled and its first
  ''' entry selected before any button is used.
  ''' </summary>
  Private Sub fmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    tbZielverzeichnis.Text = "C:\2008\Buchprojekte08\Office2007\Fertig\Bilder\"
    tbQuellverzeichnis.Text = "C:\2008\Buchprojekte08\Office2007\Bilder"
    bnRefresh.PerformClick()
  End Sub

  Private Sub bnBilderKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBilderKopieren.Click
    Dim Zeile As String
    Dim i As Integer
    Dim ZielPfad As String

    ' The list path is derived anew on every click from the document selected now.
    If liAktiveDokumente.SelectedIndex >= 0 Then
      ' For example, entry "C:\Texte\Kap1.docx" gives "C:\Bildliste_Kap1.docx.txt", matching the
      ' name the export button writes.
      BildDateiPfad = "C:\Bildliste_" & IO.Path.GetFileName(liAktiveDokumente.Text) & ".txt"
    Else
      MessageBox.Show("Kein Dokument in der Liste selektiert!")
      Exit Sub
    End If

    Try
      Using Sr As New IO.StreamReader(BildDateiPfad)
        liStatus.Items.Clear()

        'datei binärweise kopieren
        While Not Sr.EndOfStream
          Zeile = Sr.ReadLine
          ' A relative line is joined onto the source folder. A rooted line, written for a picture
          ' outside that folder, stays unchanged because Combine returns a rooted second path as
          ' is.
          Zeile = System.IO.Path.Combine(tbQuellverzeichnis.Text, Zeile)
          ' Only the file name is kept, so subfolders are flattened and equal names in the target
          ' folder are overwritten.
          ZielPfad = System.IO.Path.Combine(tbZielverzeichnis.Text, IO.Path.GetFileName(Zeile))
          Try
            IO.File.Copy(Zeile, ZielPfad, True)
          Catch ex As SystemException
            MessageBox.Show("Fehler beim Kopieren!", ex.Message)
            liStatus.Items.Add("Fehler: " & ex.Message)
            ' The first failed copy ends the run. Files already copied stay, and no total line is
            ' added.
            Exit Sub
          End Try
          i += 1
          liStatus.Items.Add("Datei " & Zeile & " wurde nach " & ZielPfad & " kopiert.")
          liStatus.SelectedIndex = liStatus.Items.Count - 1
          ' Lets the status list repaint during a long copy.
          Application.DoEvents()
        End While
        liStatus.Items.Add(CStr(i) & " Dateien wurden kopiert.")
      End Using
    Catch ex As SystemException
      ' Any SystemException raised outside the inner copy try lands here.
      MessageBox.Show("Bildatei " & BildDateiPfad & " konnte nicht geöffnet werden!")
      liStatus.Items.Add(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Writes the paths of the selected document's linked pictures, one a line, to the list file that
  ''' bnBilderKopieren_Click reads; a path below the source folder is written relative to it.
  ''' </summary>
  Private Sub bnBildPfadeInTextdatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBildPfadeInTextdatei.Click
    Dim Pfad As String
    Dim i As Integer

    If liAktiveDokumente.SelectedIndex < 0 Then
      MessageBox.Show("Kein Dokument in der Liste selektiert!")
      Exit Sub
    End If
    BildDateiPfad = "C:\Bildliste_" & IO.Path.GetFileName(liAktiveDokumente.Text) & ".txt"

    Using Sw As New IO.StreamWriter(BildDateiPfad)
      ' SelectedIndex is zero-based while Documents is one-based. This relies on the list still
      ' being in the collection's order from the last refresh.
      For Each Bild As Microsoft.Office.Interop.Word.InlineShape In mWdApp.Documents(liAktiveDokumente.SelectedIndex + 1).InlineShapes
        ' Embedded pictures have no LinkFormat, so they are skipped and not counted.
        If Bild.LinkFormat IsNot Nothing Then
          Pfad = Bild.LinkFormat.SourceFullName
          ' Trimming and re-adding one backslash makes "C:\Bilder" and "C:\Bilder\" match alike,
          ' ignoring case. With source "C:\Bilder", "C:\Bilder\Kap1\a.png" becomes "Kap1\a.png"
          ' (Substring from 9 + 1 = 10).
          If Pfad.StartsWith(tbQuellverzeichnis.Text.TrimEnd("\"c) & "\", StringComparison.OrdinalIgnoreCase) Then
            Pfad = Pfad.Substring(tbQuellverzeichnis.Text.TrimEnd("\"c).Length + 1)
          End If
          Sw.WriteLine(Pfad)
          i += 1
        End If
      Next
    End Using
    liStatus.Items.Clear()
    liStatus.Items.Add(CStr(i) & " Bildpfade wurden in " & BildDateiPfad & " geschrieben.")
  End Sub

  Private Sub bnQuellverzeichnisAuswahl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnQuellverzeichnisAuswahl.Click
    Using dlgFolder As New FolderBrowserDialog
      With dlgFolder
        If .ShowDialog = Windows.Forms.DialogResult.OK Then
          tbQuellverzeichnis.Text = .SelectedPath
        End If
      End With
    End Using
  End Sub

  Private Sub bnZielverzeichnisAuswahl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnZielverzeichnisAuswahl.Click
    Using dlgFolder As New FolderBrowserDialog
      With dlgFolder
        If .ShowDialog = Windows.Forms.DialogResult.OK Then
          tbZielverzeichnis.Text = .SelectedPath
        End If
      End With
    End Using
  End Sub

  Private Sub bnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRefresh.Click
    liAktiveDokumente.Items.Clear()
    For Each D As Microsoft.Office.Interop.Word.Document In mWdApp.Documents
      ' For an unsaved document Path is empty, so the entry is just its name.
      liAktiveDokumente.Items.Add(IO.Path.Combine(D.Path, D.Name))
    Next
    If liAktiveDokumente.Items.Count > 0 Then liAktiveDokumente.SelectedIndex = 0
  End Sub

End Class
