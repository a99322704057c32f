' Lets the user pick an Office document, shows which customization it points to, and rewrites that
' reference. Choosing the document sets the UseSd3 flag from the file extension. It also fills
' tbAssPfad, either with the deployment manifest URL (newer API) or with the assembly path from
' the application manifest (2005 API). bnAnpassen_Click then branches on the same flag, so a
' document must have been chosen through the dialog first, because the flag is not recomputed from
' tbDocPfad. Errors are written to tbStatus instead of being rethrown.
Imports System.IO
Imports System.Runtime.InteropServices

Public Class fmHaupt

    ''' <summary>
    ''' Defaults to False, so until a document is chosen the apply step takes the 2005 branch; only
    ''' bnChooseDok_Click writes it.
    ''' </summary>
    Dim UseSd3 As Boolean 'True: VSTO 3.0 (--> Visual Studio Tools for the Microsoft Office Sytem), 
    'False: Visual Studio 2005 Tools for the Microsoft Office System (2010/07)

    Private Sub fmHaupt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub bnChooseDok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnChooseDok.Click
        Using ofd As New OpenFileDialog
            With ofd
                .Filter = "Excel-Arbeitsmappen (*.xls)|*.xls|" & _
                "Excel 2007-Dokumente (*.xlsx)|*.xlsx|" & _
                "Word-Dokumente (*.doc)|*.doc|" & _
                "Word 2007-Dokumente (*.docx)|*.docx|" & _
                "Alle Dateien|*.*"

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    tbDocPfad.Text = .FileName
                    ' The comparison ignores case, so .docx, .dotx and .xlsx in any case
                    ' use the VSTO 3 API; every other file, including .doc and .xls, goes to the
                    ' VSTO 2005 API.
                    If Path.GetExtension(.FileName).ToLowerInvariant() = ".docx" OrElse Path.GetExtension(.FileName).ToLowerInvariant() = ".dotx" Or Path.GetExtension(.FileName).ToLowerInvariant() = ".xlsx" Then
                        UseSd3 = True

                        ' The label shows the same True or False result that decides below whether
                        ' a manifest location is read at all.
                        lbIsCustomized.Text = Microsoft.VisualStudio.Tools.Applications.ServerDocument.IsCustomized(.FileName).ToString
                        If Microsoft.VisualStudio.Tools.Applications.ServerDocument.IsCustomized(.FileName) Then
                            Try
                                Using sd3Doc As New Microsoft.VisualStudio.Tools.Applications.ServerDocument(.FileName)
                                    ' With the newer API, tbAssPfad holds the deployment manifest
                                    ' URL rather than an assembly path; the apply step only checks
                                    ' that it is non-empty.
                                    tbAssPfad.Text = sd3Doc.DeploymentManifestUrl.ToString
                                End Using
                            Catch ex As SystemException
                                tbStatus.Text = "System-Error: " & ex.Message
                            End Try

                        Else
                            MessageBox.Show("Dokument ist nicht Customized!")
                            ' Clearing tbAssPfad makes bnAnpassen_Click return early for a
                            ' document without a customization.
                            tbAssPfad.Text = ""
                        End If
                    Else
                        UseSd3 = False
                        lbIsCustomized.Text = Microsoft.VisualStudio.Tools.Applications.Runtime.ServerDocument.IsCustomized(.FileName).ToString
                        If Microsoft.VisualStudio.Tools.Applications.Runtime.ServerDocument.IsCustomized(.FileName) Then
                            Try
                                Using sd As New Microsoft.VisualStudio.Tools.Applications.Runtime.ServerDocument(.FileName)
                                    ' The Using block disposes the document without calling Save,
                                    ' so this branch only reads the manifest.
                                    tbAssPfad.Text = sd.AppManifest.Dependency.AssemblyPath
                                End Using

                            Catch mex As Microsoft.VisualStudio.Tools.Applications.Runtime.InvalidManifestException
                                tbStatus.Text = "Manifest-Error: " & mex.Message
                            Catch ex As Exception
                                tbStatus.Text = "System-Error: " & ex.Message

                            End Try
                        Else
                            MessageBox.Show("Dokument ist nicht Customized!")
                            tbAssPfad.Text = ""
                        End If
                    End If
                End If
            End With
        End Using
    End Sub

    Private Sub bnChooseAssPfad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnChooseAssPfad.Click
        Using ofd As New OpenFileDialog
            With ofd
                .Filter = "Assembly-Datei|*.dll|" & _
                "Alle Dateien|*.*"

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Only the 2005 branch of bnAnpassen_Click uses this path; the newer branch
                    ' asks for a .vsto file instead.
                    tbAssNeuPfad.Text = .FileName
                End If
            End With
        End Using
    End Sub

    Private Sub bnAnpassen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAnpassen.Click
        '(29.03.2013) Angleichung von VSTO 2005 und VSTO3 (VSTO3 wird jetzt unterstuetzt)

        If tbDocPfad.Text = "" Then
            Exit Sub
        End If

        If tbAssPfad.Text = "" Then
            Exit Sub
        End If

        If Not UseSd3 Then
            'Use VSTO 2005 API if it appears to be a VSTO 2005 document
            If tbAssNeuPfad.Text = "" Then
                ' The 2005 branch also needs a new assembly path, and without one it returns
                ' silently.
                Exit Sub
            End If
            Try
                ' Opening, editing and saving happen inside one Using, so the document is disposed
                ' even if Save throws, and the status fields are set only after Save returns.
                Using sd As New Microsoft.VisualStudio.Tools.Applications.Runtime.ServerDocument(tbDocPfad.Text)
                    'Correct the assembly path
                    sd.AppManifest.Dependency.AssemblyPath = tbAssNeuPfad.Text
                    'do not change the location of the assembly (unlike "change my assembly location")
                    sd.Save()
                    TsStatusFeld.Text = "Anpassung wurde vorgenommen."
                    tbStatus.Text = "OK."
                End Using
            Catch ex As Microsoft.VisualStudio.Tools.Applications.Runtime.InvalidManifestException
                tbStatus.Text = "Manifest-Error: " & ex.Message
            Catch ex As Exception
                tbStatus.Text = "System-Error: " & ex.Message
            End Try
        Else
            'Use VSTO 3 API if it appears to be a VSTO 3 document
            Try
                Dim vstoFilePath As String
                ' The manifest dialog opens only at apply time, so in this branch tbAssNeuPfad is
                ' never read.
                Using ofd As New OpenFileDialog
                    ofd.Filter = ".vsto|*.vsto|" & _
                                "Alle Dateien|*.*"

                    If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                        vstoFilePath = ofd.FileName
                    Else
                        ' Exiting inside the Using and Try still disposes the dialog, and no
                        ' status text is set.
                        Exit Sub
                    End If

                    ' AddCustomization below expects a document without a customization, so any
                    ' existing one is removed once a manifest is chosen; a cancelled dialog leaves
                    ' the document as it was.
                    If Microsoft.VisualStudio.Tools.Applications.ServerDocument.IsCustomized(tbDocPfad.Text) Then
                        Microsoft.VisualStudio.Tools.Applications.ServerDocument.RemoveCustomization(tbDocPfad.Text)
                        MessageBox.Show("Anpassung wurde entfernt!")
                    End If

                    ' The chosen file path becomes the manifest location of the new customization.
                    ' If this call throws after the removal above, the document is left without
                    ' any customization and only tbStatus shows the error.
                    Microsoft.VisualStudio.Tools.Applications.ServerDocument.AddCustomization(tbDocPfad.Text, New Uri(vstoFilePath, UriKind.RelativeOrAbsolute))

                    TsStatusFeld.Text = "Anpassung wurde vorgenommen."
                    tbStatus.Text = "OK."
                End Using


            Catch ex As Microsoft.VisualStudio.Tools.Applications.Runtime.InvalidManifestException
                tbStatus.Text = "Manifest-Error: " & ex.Message
            Catch ex As Exception
                tbStatus.Text = "System-Error: " & ex.Message
            End Try
        End If
    End Sub
End Class
