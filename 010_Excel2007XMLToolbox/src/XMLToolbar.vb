' Adds Ribbon commands to Excel for working with XML maps, XML spreadsheet output and custom XML
' parts. Excel calls the public methods as Ribbon callbacks and passes the pressed control, and
' each method works on the active workbook, selection or active cell through
' Globals.ThisAddIn.Application. Export and import go through Excel's built-in commands. Before a
' command runs, the method sets a flag and stores the workbook in wbActive, which hooks that
' workbook's BeforeXmlExport and BeforeXmlImport events. The event handlers act only while the
' flag is set, and they can cancel the operation when schema validation fails. showRange and
' viewSchema show XML by saving it to one shared temporary file that a browser dialog opens.
Imports Microsoft.Office.Core
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Schema
Imports Microsoft.Office.Interop.Excel
<System.Runtime.InteropServices.ComVisible(True)> _
Public Class XMLToolbar
    Implements Microsoft.Office.Core.IRibbonExtensibility

    ''' <summary>
    ''' Holds the IRibbonUI that Excel hands over in onLoad.
    ''' </summary>
    Public ribbon As IRibbonUI

    ''' <summary>
    ''' Excel calls this once to get the Ribbon markup. It is read from the embedded resource, and
    ''' the callback names in that markup must match the public method names below.
    ''' </summary>
    Public Function GetCustomUI(ByVal ribbonID As String) As String _
    Implements IRibbonExtensibility.GetCustomUI
        Return GetResourceText("Excel_2007_XML_Toolbox.XMLToolbar.xml")
    End Function

    Public Sub onLoad(ByVal ribbonUI As IRibbonUI)
        ribbon = ribbonUI
    End Sub

    ''' <summary>
    ''' Shows the selected range in XML Spreadsheet form in a browser dialog.
    ''' </summary>
    Public Sub showRange(ByVal c As IRibbonControl)
        Dim wnd As New showXML
        Dim xdoc As New XmlDocument
        xdoc.XmlResolver = Nothing
        Try
            Dim rng As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.Selection
            xdoc.LoadXml(rng.Value(XlRangeValueDataType.xlRangeValueXMLSpreadsheet).ToString)
            ' The cast expects the document's second child node to be a processing instruction. If
            ' the output starts differently, the cast throws and the message box shows the error.
            Dim pi As XmlProcessingInstruction = xdoc.ChildNodes(1)
            ' The instruction is kept visible as a comment placed right after the first node, and
            ' is then removed, so the saved file no longer contains it as an instruction.
            Dim cmt As XmlComment = xdoc.CreateComment(pi.OuterXml)
            xdoc.InsertAfter(cmt, xdoc.ChildNodes(0))
            xdoc.RemoveChild(pi)
            ' The same temp path is used by viewSchema. The file is deleted only after the modal
            ' dialog closes.
            xdoc.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.xml")
            wnd.WebBrowser1.Navigate(My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.xml")
            wnd.ShowDialog()
            My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.xml")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub saveAsXml(ByVal c As IRibbonControl)
        Dim app As Microsoft.Office.Interop.Excel.Application = Globals.ThisAddIn.Application
        Try
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = Globals.ThisAddIn.Application.ActiveWorkbook
            ' GetSaveAsFilename returns the Boolean False when the user cancels. Converting it to
            ' text and comparing with CStr(False) ("False") detects that case.
            Dim path As Object = app.GetSaveAsFilename("dummy.xml", "XML-Dateien,*.xml")
            If path.ToString <> CStr(False) Then
                wb.SaveAs(path.ToString, XlFileFormat.xlXMLSpreadsheet)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens an XML file in a new workbook. The pressed control's Id selects the load option, and
    ''' an Id not listed does nothing.
    ''' </summary>
    Public Sub loadXML(ByVal c As IRibbonControl)
        Dim app As Microsoft.Office.Interop.Excel.Application = Globals.ThisAddIn.Application
        Dim path As Object = app.GetOpenFilename("XML-Dateien,*.xml")
        Try
            Select Case c.Id
                Case "loadWithPrompt"
                    app.Workbooks.OpenXML(path, , XlXmlLoadOption.xlXmlLoadPromptUser)
                Case "loadImportToList"
                    app.Workbooks.OpenXML(path, , XlXmlLoadOption.xlXmlLoadImportToList)
                Case "loadOpenXml"
                    ' The first attempt applies the file's first stylesheet (index 1). If that
                    ' fails, for example because the file has none, the file is opened again
                    ' without a stylesheet.
                    Try
                        app.Workbooks.OpenXML(path, 1, XlXmlLoadOption.xlXmlLoadOpenXml)
                    Catch ex As Exception
                        app.Workbooks.OpenXML(path, , XlXmlLoadOption.xlXmlLoadOpenXml)
                    End Try
                Case "loadMapXml"
                    app.Workbooks.OpenXML(path, , XlXmlLoadOption.xlXmlLoadMapXml)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Exports only the data of the map bound to the active cell. A cell counts as mapped when its
    ''' XPath value is non-empty.
    ''' </summary>
    Public Sub saveAsXmlData(ByVal c As IRibbonControl)
        Try
            Dim cell As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.ActiveCell
            If cell.XPath.Value > "" Then
                Dim app As Microsoft.Office.Interop.Excel.Application = Globals.ThisAddIn.Application
                Dim wb As Microsoft.Office.Interop.Excel.Workbook = Globals.ThisAddIn.Application.ActiveWorkbook
                Dim path As Object = app.GetSaveAsFilename("dummy.xml", "XML-Dateien,*.xml")
                If path.ToString <> CStr(False) Then
                    wb.SaveAsXMLData(path.ToString, cell.XPath.Map)
                End If
            Else
                MsgBox("Bitte eine Zelle mit XML-Zuordnung auswählen.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the active workbook to the reloadSchema dialog and shows it modally. Without an open
    ''' workbook nothing happens.
    ''' </summary>
    Public Sub reloadSchema(ByVal c As IRibbonControl)
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = Globals.ThisAddIn.Application.ActiveWorkbook
        If Not wb Is Nothing Then
            Dim rSchema As New reloadSchema
            rSchema.activeWorkbook = wb
            rSchema.ShowDialog()
        End If
    End Sub

    Public Sub viewSchema(ByVal c As IRibbonControl)
        Dim wnd As New showXML
        Dim xdoc As New XmlDocument
        xdoc.XmlResolver = Nothing
        Try
            Dim cell As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.ActiveCell
            If cell.XPath.Value > "" Then
                ' Schemas is 1-based, so this shows the map's first schema only. XmlResolver is
                ' Nothing, so no external resources are resolved while parsing.
                xdoc.LoadXml(cell.XPath.Map.Schemas(1).XML)
                xdoc.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.xml")
                wnd.WebBrowser1.Navigate(My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.xml")
                wnd.ShowDialog()
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.xml")
            Else
                MsgBox("Bitte eine Zelle mit XML-Zuordnung auswählen.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the active cell to the rangeProps dialog. Errors are swallowed silently.
    ''' </summary>
    Public Sub rangeProps(ByVal c As IRibbonControl)
        Try
            Dim cell As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.ActiveCell
            If Not cell Is Nothing Then
                Dim rSchema As New rangeProps
                rSchema.activeCell = cell
                rSchema.ShowDialog()
            End If
        Catch
        End Try
    End Sub

    Public Sub listAllMappings(ByVal c As IRibbonControl)
        Dim allMappings As New listAllMappings
        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Try
            wb = Globals.ThisAddIn.Application.ActiveWorkbook
            If Not wb Is Nothing Then
                allMappings.activeWorkbook = wb
                allMappings.ShowDialog()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the data binding of every XML map in the active workbook. The first failure stops
    ''' the loop without any message.
    ''' </summary>
    Public Sub refreshAllData(ByVal c As IRibbonControl)
        Try
            Dim xmlm As Microsoft.Office.Interop.Excel.XmlMap
            For Each xmlm In Globals.ThisAddIn.Application.ActiveWorkbook.XmlMaps
                xmlm.DataBinding.Refresh()
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks the mapped data by exporting it to a string only. Validation errors are forced
    ''' visible for the duration, so Excel reports failures itself. Only success gets its own
    ''' message, and afterwards the map's original setting is put back.
    ''' </summary>
    Public Sub validateData(ByVal c As IRibbonControl)
        Try
            Dim cell As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.ActiveCell
            If cell.XPath.Value > "" Then
                If cell.XPath.Map.IsExportable = True Then
                    Dim xmlError As String = ""
                    Dim saveSetting As Boolean = cell.XPath.Map.ShowImportExportValidationErrors
                    cell.XPath.Map.ShowImportExportValidationErrors = True
                    Dim returnCode As Microsoft.Office.Interop.Excel.XlXmlExportResult = cell.XPath.Map.ExportXml(xmlError)
                    If returnCode = Microsoft.Office.Interop.Excel.XlXmlExportResult.xlXmlExportSuccess Then
                        MsgBox("Alles OK.")
                    End If
                    cell.XPath.Map.ShowImportExportValidationErrors = saveSetting
                Else
                    MsgBox("Nicht exportierbare Daten.")
                End If
            Else
                MsgBox("Nichts zu zeigen.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the toggle button follow the enabled state of Excel's built-in XmlMapProperties
    ''' control.
    ''' </summary>
    Public Function enableValidationOnOff(ByVal c As IRibbonControl) As Boolean
        Return Globals.ThisAddIn.Application.CommandBars.GetEnabledMso("XmlMapProperties")
    End Function

    ''' <summary>
    ''' Returns the map's validation setting for a mapped cell. An unmapped cell reaches the end of
    ''' the function and gets the Boolean default False, and an exception also yields False.
    ''' </summary>
    Public Function getPressedValidationOnOff(ByVal c As IRibbonControl) As Boolean
        Try
            Dim cell As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.ActiveCell
            If cell.XPath.Value > "" Then
                Return cell.XPath.Map.ShowImportExportValidationErrors
            End If
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the toggle state to the active cell's map. For an unmapped cell the access throws,
    ''' and the error is ignored.
    ''' </summary>
    Public Sub validationOnOff(ByVal c As IRibbonControl, ByVal pressed As Boolean)
        Try
            Dim cell As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.ActiveCell
            cell.XPath.Map.ShowImportExportValidationErrors = pressed
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Setting this field attaches the two Before-events below to that workbook. The flags are
    ''' shared between the command methods and the handlers.
    ''' </summary>
    Private WithEvents wbActive As Microsoft.Office.Interop.Excel.Workbook
    Dim blnCheckDataForExport As Boolean
    Dim blnCheckDataForImport As Boolean
    Dim blnInvalidImportData As Boolean

    ''' <summary>
    ''' Starts Excel's own export command by control Id. The flag tells wb_BeforeXmlExport to
    ''' validate first. The Finally block clears the flag, so exports started any other way pass
    ''' through unchecked.
    ''' </summary>
    Public Sub exportData(ByVal c As IRibbonControl)
        Dim cell As Microsoft.Office.Interop.Excel.Range = Globals.ThisAddIn.Application.ActiveCell
        If Not cell Is Nothing Then
            Try
                If cell.XPath.Value > "" Then
                    If cell.XPath.Map.IsExportable = True Then
                        wbActive = Globals.ThisAddIn.Application.ActiveWorkbook
                        blnCheckDataForExport = True
                        Dim cmdbtn As Microsoft.Office.Core.CommandBarButton = Globals.ThisAddIn.Application.CommandBars.FindControl(Id:=7432)
                        cmdbtn.Execute()
                    Else
                        MsgBox("Nicht exportierbare Daten.")
                    End If
                Else
                    MsgBox("Nichts zu exportieren.")
                End If
            Catch comEx As System.Runtime.InteropServices.COMException
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                blnCheckDataForExport = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs a validating export to a string before the real export. Events are switched off around
    ''' ExportXml so that the call does not raise this handler again. A result of
    ''' xlXmlExportValidationFailed cancels Excel's export, and any other result reports success.
    ''' </summary>
    Private Sub wb_BeforeXmlExport(ByVal Map As XmlMap, ByVal Url As String, ByRef Cancel As Boolean) Handles wbActive.BeforeXmlExport
        Dim returnCode As XlXmlExportResult
        If blnCheckDataForExport = True Then
            Dim xmlError As String = ""
            Globals.ThisAddIn.Application.EnableEvents = False
            Dim saveSetting As Boolean = Map.ShowImportExportValidationErrors
            Map.ShowImportExportValidationErrors = True
            returnCode = Map.ExportXml(xmlError)
            Map.ShowImportExportValidationErrors = saveSetting
            Globals.ThisAddIn.Application.EnableEvents = True
            If returnCode = Microsoft.Office.Interop.Excel.XlXmlExportResult.xlXmlExportValidationFailed Then
                Cancel = True
            Else
                MsgBox("Die Daten wurden erfolgreich exportiert.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts Excel's own import command by control Id. The flag makes wbActive_BeforeXmlImport
    ''' validate the chosen file, and it is cleared again in Finally.
    ''' </summary>
    Public Sub importData(ByVal c As IRibbonControl)
        wbActive = Globals.ThisAddIn.Application.ActiveWorkbook
        If Not wbActive Is Nothing Then
            Try
                blnCheckDataForImport = True
                Dim cmdbtn As Microsoft.Office.Core.CommandBarButton = Globals.ThisAddIn.Application.CommandBars.FindControl(Id:=7433)
                cmdbtn.Execute()
            Catch comEx As System.Runtime.InteropServices.COMException
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                blnCheckDataForImport = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses the file at Url against the map's first schema. Each validation error or warning goes
    ''' to settings_ValidationEventHandler, which sets blnInvalidImportData, and that flag then
    ''' becomes Cancel. If reading throws, Cancel is left unchanged. The flag is reset in every
    ''' case.
    ''' </summary>
    Private Sub wbActive_BeforeXmlImport(ByVal Map As XmlMap, ByVal Url As String, ByVal IsRefresh As Boolean, ByRef Cancel As Boolean) Handles wbActive.BeforeXmlImport
        If blnCheckDataForImport = True Then
            Try
                Dim xmlDoc As New XmlDocument
                Dim xmlSConSet As New Schema.XmlSchemaSet
                ' This constructor parses the schema text itself rather than treating it as a URL.
                ' With the resolver set to Nothing, includes and imports are not fetched.
                Dim schemaReader As New XmlTextReader(Map.Schemas(1).XML, XmlNodeType.Document, Nothing)
                schemaReader.XmlResolver = Nothing
                xmlSConSet.Add(Nothing, schemaReader)
                ' Assigning the WithEvents field hooks the new settings object's
                ' ValidationEventHandler. Because a handler is attached, validation problems are
                ' reported there instead of being thrown.
                settings = New XmlReaderSettings()
                settings.ValidationType = ValidationType.Schema
                ' Adds warning reporting while keeping the default validation flags.
                settings.ValidationFlags = Schema.XmlSchemaValidationFlags.ReportValidationWarnings Or settings.ValidationFlags
                settings.Schemas.Add(xmlSConSet)
                Using reader As XmlReader = XmlReader.Create(Url, settings)
                    xmlDoc.Load(reader)
                End Using
                Cancel = blnInvalidImportData
            Catch ex As Exception
            Finally
                blnInvalidImportData = False
            End Try
        End If
    End Sub

    Private WithEvents settings As XmlReaderSettings
    ''' <summary>
    ''' Runs once per validation problem. With several problems, each one shows its own message, and
    ''' all of them set the same flag.
    ''' </summary>
    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As Schema.ValidationEventArgs) Handles settings.ValidationEventHandler
        blnInvalidImportData = True
        MsgBox(e.Exception.Message)
    End Sub

    ''' <summary>
    ''' Adds the chosen file as a custom XML part. Loading it into an XmlDocument first means a file
    ''' that is not well-formed fails with a message instead of being added. A cancelled dialog
    ''' leaves FileName empty.
    ''' </summary>
    Public Sub addCustomXml(ByVal c As IRibbonControl)
        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Dim strFileDialog As OpenFileDialog
        Dim xmlDataDoc As XmlDocument
        Try
            wb = Globals.ThisAddIn.Application.ActiveWorkbook
            If wb Is Nothing = False Then
                strFileDialog = New OpenFileDialog
                strFileDialog.Filter = "XML (*.xml)|*.xml"
                strFileDialog.ShowDialog()
                If strFileDialog.FileName <> "" Then
                    xmlDataDoc = New XmlDocument
                    xmlDataDoc.XmlResolver = Nothing
                    xmlDataDoc.Load(strFileDialog.FileName.ToString)
                    wb.CustomXMLParts.Add(xmlDataDoc.OuterXml)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the active workbook to the showCustomXml dialog and shows it modally.
    ''' </summary>
    Public Sub showCustomXml(ByVal c As IRibbonControl)
        Try
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = Globals.ThisAddIn.Application.ActiveWorkbook
            If Not wb Is Nothing Then
                Dim sCustomXml As New showCustomXml
                sCustomXml.activeWorkbook = wb
                sCustomXml.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the active workbook to the changeCustomXml dialog and shows it modally.
    ''' </summary>
    Public Sub changeCustomXml(ByVal c As IRibbonControl)
        Try
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = Globals.ThisAddIn.Application.ActiveWorkbook
            If Not wb Is Nothing Then
                Dim sCustomXml As New changeCustomXml
                sCustomXml.activeWorkbook = wb
                sCustomXml.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the resource by a case-insensitive name match and returns the full text of the
    ''' first match. If no name matches, it returns Nothing.
    ''' </summary>
    Private Shared Function GetResourceText(ByVal resourceName As String) As String
        Dim asm As Assembly = Assembly.GetExecutingAssembly()
        Dim resourceNames() As String = asm.GetManifestResourceNames()
        For i As Integer = 0 To resourceNames.Length - 1
            If String.Compare(resourceName, resourceNames(i), StringComparison.OrdinalIgnoreCase) = 0 Then
                Using resourceReader As IO.StreamReader = New IO.StreamReader(asm.GetManifestResourceStream(resourceNames(i)))
                    If resourceReader IsNot Nothing Then
                        Return resourceReader.ReadToEnd()
                    End If
                End Using
            End If
        Next
        Return Nothing
    End Function

End Class
