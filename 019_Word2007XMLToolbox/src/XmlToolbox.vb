' Ribbon callbacks for a Word add-in that show, save, insert and validate the XML behind the
' active document or selection. GetCustomUI hands Office the ribbon markup from an embedded
' resource, and Ribbon_Load stores the IRibbonUI. Each handler takes the clicked IRibbonControl
' and reaches Word through Globals.ThisAddIn.Application, so that reference must be set before any
' button is used. The viewer handlers write their XML to the one fixed path c:\dummyWordML.xml and
' pass that path to a showXml dialog, so each run overwrites the last. Errors in most handlers are
' caught and shown with MsgBox.
Imports System
Imports System.Reflection
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Core
Imports Word = Microsoft.Office.Interop.Word

<System.Runtime.InteropServices.ComVisible(True)> _
Public Class XMLToolbox
    Implements Microsoft.Office.Core.IRibbonExtensibility
    ''' <summary>
    ''' Set by Ribbon_Load with the IRibbonUI that Office passes in when the ribbon loads.
    ''' </summary>
    Dim ribbon As IRibbonUI

#Region "declaration list"

    ''' <summary>
    ''' The dialog's return value is not checked. A cancelled dialog leaves FileName empty, and the
    ''' empty-string test below then skips opening.
    ''' </summary>
    Public Sub openFile(ByVal c As IRibbonControl)
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Filter = "XML (*.xml)|*.xml"
        fileDialog.ShowDialog()

        If fileDialog.FileName <> "" Then
            Dim app As Word.Application = Globals.ThisAddIn.Application
            Dim doc As Word.Document

            Try
                ' The second argument is ConfirmConversions, so False opens the file without
                ' asking about format conversion.
                doc = app.Documents.Open(fileDialog.FileName.ToString(), False)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    Public Sub saveAsXmlFile(ByVal c As IRibbonControl)
        Dim fileDialog As New SaveFileDialog()
        fileDialog.Filter = "XML (*.xml)|*.xml"
        fileDialog.ShowDialog()

        If fileDialog.FileName <> "" Then
            Dim app As Word.Application = Globals.ThisAddIn.Application
            Dim doc As Word.Document

            Try
                doc = app.ActiveDocument
                ' wdFormatXML writes the Word XML document format, and the active document now
                ' points to the chosen file.
                doc.SaveAs(fileDialog.FileName.ToString(), Word.WdSaveFormat.wdFormatXML)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the selection as Word 2003 XML. The processing instruction that follows the XML
    ''' declaration is turned into a comment, and the result is written to the shared temp file.
    ''' </summary>
    Public Sub currentSelection(ByVal c As IRibbonControl)
        Dim tempFile As String = "c:\dummyWordML.xml"

        Try
            Dim doc As Word.Document = Globals.ThisAddIn.Application.ActiveDocument

            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.LoadXml(doc.Application.Selection.Range.XML)

            Dim xmlProcessingInstruction As XmlProcessingInstruction
            ' This assumes node 0 is the XML declaration and node 1 is a processing instruction.
            ' If node 1 is anything else the cast throws, and the Catch shows the message.
            xmlProcessingInstruction = CType(xmlDoc.ChildNodes(1), XmlProcessingInstruction)

            Dim xmlCom As XmlComment
            xmlCom = xmlDoc.CreateComment(xmlProcessingInstruction.OuterXml)

            ' The comment is inserted before the instruction is removed, which keeps its place.
            ' For example, nodes [declaration, instruction, root] become [declaration, comment
            ' holding the instruction's text, root].
            xmlDoc.InsertAfter(xmlCom, xmlDoc.ChildNodes(0))

            xmlDoc.RemoveChild(xmlProcessingInstruction)

            ' Save overwrites the fixed path that every other viewer in this class also uses.
            xmlDoc.Save(tempFile)

            Dim dlg As New showXml
            dlg.fileToOpen = tempFile
            dlg.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes only the w:body element of the selection's Word 2003 XML to the temp file, then shows
    ''' it.
    ''' </summary>
    Public Sub bodyOnly(ByVal c As IRibbonControl)
        Dim tempFile As String = "c:\dummyWordML.xml"
        ' Declared outside Try so the catch can close it; the file is created or truncated even if
        ' extraction then fails.
        Dim fileWriter As StreamWriter = Nothing

        Try
            fileWriter = New StreamWriter(tempFile)
            Dim doc As Word.Document = Globals.ThisAddIn.Application.ActiveDocument

            Dim xmlDoc As New XmlDocument
            xmlDoc.LoadXml(doc.Application.Selection.Range.XML)
            Dim mgr As XmlNamespaceManager
            mgr = New XmlNamespaceManager(xmlDoc.NameTable)
            ' XPath prefixes resolve only through this manager, so "w" must be bound to the exact
            ' namespace URI that the WordML body element uses.
            mgr.AddNamespace("w", "http://schemas.microsoft.com/office/word/2003/wordml")
            fileWriter.Write(xmlDoc.SelectSingleNode("*//w:body", mgr).OuterXml)
            ' The writer is closed before the dialog opens so the file is flushed and unlocked for
            ' reading.
            fileWriter.Close()

            Dim dlg As New showXml
            dlg.fileToOpen = tempFile
            dlg.ShowDialog()

        Catch ex As Exception
            If fileWriter IsNot Nothing Then
                fileWriter.Close()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as currentSelection, but it takes the whole document range instead of the
    ''' selection.
    ''' </summary>
    Public Sub entireDocument(ByVal c As IRibbonControl)
        Dim tempFile As String = "c:\dummyWordML.xml"

        Try
            Dim doc As Word.Document = Globals.ThisAddIn.Application.ActiveDocument

            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.LoadXml(doc.Range.XML)

            Dim xmlProcessingInstruction As XmlProcessingInstruction
            xmlProcessingInstruction = CType(xmlDoc.ChildNodes(1), XmlProcessingInstruction)

            Dim xmlCom As XmlComment
            xmlCom = xmlDoc.CreateComment(xmlProcessingInstruction.OuterXml)

            xmlDoc.InsertAfter(xmlCom, xmlDoc.ChildNodes(0))

            xmlDoc.RemoveChild(xmlProcessingInstruction)

            xmlDoc.Save(tempFile)

            Dim dlg As New showXml
            dlg.fileToOpen = tempFile
            dlg.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub insertXml(ByVal c As IRibbonControl)

        Dim dlg As New insertXml
        dlg.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same comment-out-the-instruction steps, applied to the selection's WordOpenXML, the flat
    ''' Open XML package string.
    ''' </summary>
    Public Sub selectionOpenXML(ByVal c As IRibbonControl)
        Dim tempFile As String = "c:\dummyWordML.xml"

        Try
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.LoadXml(Globals.ThisAddIn.Application.Selection.Range.WordOpenXML)

            Dim xmlProcessingInstruction As XmlProcessingInstruction
            xmlProcessingInstruction = CType(xmlDoc.ChildNodes(1), XmlProcessingInstruction)

            Dim xmlCom As XmlComment
            xmlCom = xmlDoc.CreateComment(xmlProcessingInstruction.OuterXml)

            xmlDoc.InsertAfter(xmlCom, xmlDoc.ChildNodes(0))

            xmlDoc.RemoveChild(xmlProcessingInstruction)

            xmlDoc.Save(tempFile)

            Dim dlg As New showXml
            dlg.fileToOpen = tempFile
            dlg.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as selectionOpenXML, but for the whole document range.
    ''' </summary>
    Public Sub entireDocumentOpenXML(ByVal c As IRibbonControl)
        Dim tempFile As String = "c:\dummyWordML.xml"

        Try
            Dim doc As Word.Document = Globals.ThisAddIn.Application.ActiveDocument

            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.LoadXml(doc.Range.WordOpenXML)

            Dim xmlProcessingInstruction As XmlProcessingInstruction
            xmlProcessingInstruction = CType(xmlDoc.ChildNodes(1), XmlProcessingInstruction)

            Dim xmlCom As XmlComment
            xmlCom = xmlDoc.CreateComment(xmlProcessingInstruction.OuterXml)

            xmlDoc.InsertAfter(xmlCom, xmlDoc.ChildNodes(0))

            xmlDoc.RemoveChild(xmlProcessingInstruction)

            xmlDoc.Save(tempFile)

            Dim dlg As New showXml
            dlg.fileToOpen = tempFile
            dlg.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Like bodyOnly, but it works on the document's flat Open XML package, where the body sits
    ''' inside a package part.
    ''' </summary>
    Public Sub bodyOpenXML(ByVal c As IRibbonControl)
        Dim tempFile As String = "c:\dummyWordML.xml"
        Dim fileWriter As StreamWriter = Nothing

        Try
            fileWriter = New StreamWriter(tempFile)
            Dim doc As Word.Document = Globals.ThisAddIn.Application.ActiveDocument

            Dim xmlDoc As New XmlDocument
            xmlDoc.LoadXml(doc.Range.WordOpenXML)
            Dim mgr As XmlNamespaceManager
            mgr = New XmlNamespaceManager(xmlDoc.NameTable)
            ' The 2006 WordprocessingML namespace is needed here. The 2003 URI used in bodyOnly
            ' would match nothing in Open XML output.
            mgr.AddNamespace("w", "http://schemas.openxmlformats.org/wordprocessingml/2006/main")
            fileWriter.Write(xmlDoc.SelectSingleNode("*//w:body", mgr).OuterXml)
            fileWriter.Close()

            Dim dlg As New showXml
            dlg.fileToOpen = tempFile
            dlg.ShowDialog()

        Catch ex As Exception
            If fileWriter IsNot Nothing Then
                fileWriter.Close()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### Optionen-Dialog anzeigen #####
    Public Sub showOptionsDialog(ByVal c As IRibbonControl)
        Try
            ' Opens Word's own built-in XML Options dialog.
            Globals.ThisAddIn.Application.Dialogs(Word.WdWordDialog.wdDialogXMLOptions).Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### Dokumentinhalt mit XML-Markup darstellen #####
    Public Sub toggleXmlTagView(ByVal c As IRibbonControl)
        Try
            Dim active_doc As Word.Document = Globals.ThisAddIn.Application.ActiveDocument
            ' wdToggle flips the XML markup display, so each click switches between showing and
            ' hiding the tags.
            active_doc.ActiveWindow.View.ShowXMLMarkup = Word.WdConstants.wdToggle
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### XML-Schema neu laden #####
    Public Sub reloadSchema(ByVal c As IRibbonControl)
        Try
            Dim dlg As New schemaReferences
            dlg.activeDocument = Globals.ThisAddIn.Application.ActiveDocument
            ' The same schemaReferences dialog is reused, with its reload button shown and its
            ' title changed for this command.
            dlg.btnReload.Visible = True
            dlg.Text = "Reload Schema"
            dlg.ShowDialog()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### validation des aktiven Dokumentes gegen verwendetes XML-Schema erzwingen #####
    Public Sub validate(ByVal c As IRibbonControl)
        Dim error_string As String = ""
        Dim old_automatic_validation As Boolean = False

        Dim current_node As Word.XMLNode

        Try
            Dim active_doc As Word.Document = Globals.ThisAddIn.Application.ActiveDocument

            old_automatic_validation = active_doc.XMLSchemaReferences.AutomaticValidation
            ' Automatic validation is switched on before XMLSchemaViolations is read, and the
            ' user's previous setting is restored right after the loop.
            active_doc.XMLSchemaReferences.AutomaticValidation = True

            For Each current_node In active_doc.XMLSchemaViolations()
                ' Each violation adds one line of the form "name - message". For example, two
                ' violations give two lines ending in vbNewLine.
                error_string = error_string & current_node.BaseName & " - " & current_node.ValidationErrorText & vbNewLine
            Next

            active_doc.XMLSchemaReferences.AutomaticValidation = old_automatic_validation

            ' A string comparison, so it is true for any non-empty error text.
            If error_string > "" Then
                MsgBox(error_string)
            Else
                MsgBox("Keine Schema-Verletzungen gefunden.")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### Eigenschaften des markierten/aktuellen XML-Elementes anzeigen #####
    Public Sub viewNodeProperties(ByVal c As IRibbonControl)
        Try
            Dim dlg As New nodeProperties
            dlg.activeDocument = Globals.ThisAddIn.Application.ActiveDocument
            dlg.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### das Fenster des Event-Monitors öffnen #####
    Public Sub eventMonitor(ByVal ca As IRibbonControl)
        ' Opened modeless with Show and kept on top. Each click creates a new window, and this
        ' handler has no Try block.
        Dim dlg As New eventMonitor
        dlg.ShowInTaskbar = True
        dlg.TopMost = True
        dlg.Show()
    End Sub

    ' ##### Die Daten des aktiven Dokumentes anzeigen #####
    Public Sub showCustomXml(ByVal c As IRibbonControl)
        Try
            Dim dlg As New showCustomXml
            dlg.activeDocument = Globals.ThisAddIn.Application.ActiveDocument
            ' Gets the same fixed temp path that the viewer handlers overwrite.
            dlg.fileToOpen = "c:\dummyWordML.xml"
            dlg.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### eine CustomXML einfügen #####
    Public Sub addCustomXml(ByVal c As IRibbonControl)
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "XML (*.xml)|*.xml"
        dlg.ShowDialog()
        If dlg.FileName <> "" Then
            Try
                Dim doc As Word.Document
                doc = Globals.ThisAddIn.Application.ActiveDocument
                Dim xmlDoc As XmlDocument = New XmlDocument
                ' With no resolver, Load does not fetch external resources such as a referenced
                ' DTD.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(dlg.FileName.ToString)
                ' OuterXml of the whole XmlDocument, including any declaration, is added as a new
                ' custom XML part. Adding the same file twice adds two parts.
                doc.CustomXMLParts.Add(xmlDoc.OuterXml)

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ' ##### Eigenschaften der markierten/aktuellen XML-Elementes ändern #####
    Public Sub changeCustomXml(ByVal c As IRibbonControl)
        Try
            Dim dlg As New changeCustomXml
            dlg.activeDocument = Globals.ThisAddIn.Application.ActiveDocument
            dlg.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ##### diese Funktionen kopieren damit das XML-Add-In läuft #####
#End Region

#Region "IRibbonExtensibility Members"

    ''' <summary>
    ''' The ribbonID is ignored, so every ribbon gets the same markup. The result is Nothing if the
    ''' resource name is not found.
    ''' </summary>
    Public Function GetCustomUI(ByVal ribbonID As String) As String Implements IRibbonExtensibility.GetCustomUI
        Return GetResourceText("Word_2007_XML_Toolbox.XMLToolbox.xml")
    End Function
    Public Sub Ribbon_Load(ByVal ribbonUI As Microsoft.Office.Core.IRibbonUI)
        ' Office calls this with the ribbon's IRibbonUI, and the reference is kept in the field.
        Me.ribbon = ribbonUI
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Scans the assembly's manifest resource names for one that matches resourceName ignoring
    ''' case, and returns the text of the first match. It returns Nothing when no name matches.
    ''' </summary>
    Private Shared Function GetResourceText(ByVal resourceName As String) As String
        Dim asm As Assembly = Assembly.GetExecutingAssembly()
        Dim resourceNames() As String = asm.GetManifestResourceNames()
        Dim i As Integer
        For i = 0 To resourceNames.Length - 1
            If String.Compare(resourceName, resourceNames(i), StringComparison.OrdinalIgnoreCase) = 0 Then
                ' Using disposes the reader, and with it the resource stream, even when Return
                ' exits from inside the block.
                Using resourceReader As StreamReader = New StreamReader(asm.GetManifestResourceStream(resourceNames(i)))
                    If resourceReader IsNot Nothing Then
                        Return resourceReader.ReadToEnd()
                    End If
                End Using
            End If
        Next
        Return Nothing
    End Function

#End Region

End Class
