' Stand-in for the VSTO 3.0 ServerDocument (Microsoft.VisualStudio.Tools.Applications): the
' customization of an Office Open XML document, kept as VSTO keeps it, in the document's custom
' properties _AssemblyName ("*") and _AssemblyLocation ("<deployment manifest>|<id>|vstolocal").
Imports System.IO
Imports System.IO.Packaging
Imports System.Xml.Linq

Namespace Microsoft.VisualStudio.Tools.Applications

    Public Class ServerDocument
        Implements IDisposable

        Shared ReadOnly Eigenschaften As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/custom-properties"
        Shared ReadOnly Typen As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/docPropsVTypes"
        Const Beziehung = "http://schemas.openxmlformats.org/officeDocument/2006/relationships/custom-properties"
        Shared ReadOnly Teil As New Uri("/docProps/custom.xml", UriKind.Relative)

        ''' <summary>The deployment manifest the document names.</summary>
        Public ReadOnly Property DeploymentManifestUrl As Uri

        Public Sub New(documentPath As String)
            Dim ort = Wert(documentPath, "_AssemblyLocation")
            If ort Is Nothing Then Throw New InvalidOperationException("Das Dokument hat keine Anpassung: " & documentPath)
            DeploymentManifestUrl = New Uri(ort.Split("|"c)(0), UriKind.RelativeOrAbsolute)
        End Sub

        Public Shared Function IsCustomized(documentPath As String) As Boolean
            Return Wert(documentPath, "_AssemblyName") IsNot Nothing AndAlso Wert(documentPath, "_AssemblyLocation") IsNot Nothing
        End Function

        Public Shared Sub RemoveCustomization(documentPath As String)
            Aendern(documentPath, Sub(liste) liste.Elements().Where(Function(e) e.@name = "_AssemblyName" OrElse e.@name = "_AssemblyLocation").Remove())
        End Sub

        ''' <summary>Names the deployment manifest in the document (which must have no customization).</summary>
        Public Shared Sub AddCustomization(documentPath As String, deploymentManifestUrl As Uri)
            If IsCustomized(documentPath) Then Throw New InvalidOperationException("Das Dokument hat schon eine Anpassung: " & documentPath)
            Aendern(documentPath, Sub(liste)
                                      Dim nummer = 1 + liste.Elements().Select(Function(e) CInt(e.@pid)).DefaultIfEmpty(1).Max()
                                      For Each paar In {New KeyValuePair(Of String, String)("_AssemblyName", "*"),
                                                        New KeyValuePair(Of String, String)("_AssemblyLocation", deploymentManifestUrl.OriginalString & "|" & Guid.NewGuid().ToString() & "|vstolocal")}
                                          liste.Add(New XElement(Eigenschaften + "property", New XAttribute("fmtid", "{D5CDD505-2E9C-101B-9397-08002B2CF9AE}"),
                                                                 New XAttribute("pid", nummer), New XAttribute("name", paar.Key), New XElement(Typen + "lpwstr", paar.Value)))
                                          nummer += 1
                                      Next
                                  End Sub)
        End Sub

        ''' <summary>A custom property of the package; Nothing where there is none.</summary>
        Private Shared Function Wert(datei As String, name As String) As String
            Using paket = Package.Open(datei, FileMode.Open, FileAccess.Read)
                Dim liste = Lesen(paket)
                Return liste?.Elements().FirstOrDefault(Function(e) e.@name = name)?.Value
            End Using
        End Function

        Private Shared Function Lesen(paket As Package) As XElement
            Dim uri = PackUriHelper.CreatePartUri(Teil)
            If Not paket.PartExists(uri) Then Return Nothing
            Using strom = paket.GetPart(uri).GetStream(FileMode.Open, FileAccess.Read)
                Return XElement.Load(strom)
            End Using
        End Function

        Private Shared Sub Aendern(datei As String, aenderung As Action(Of XElement))
            Using paket = Package.Open(datei, FileMode.Open, FileAccess.ReadWrite)
                Dim uri = PackUriHelper.CreatePartUri(Teil)
                Dim liste = If(Lesen(paket), New XElement(Eigenschaften + "Properties", New XAttribute(XNamespace.Xmlns + "vt", Typen.NamespaceName)))
                aenderung(liste)
                If Not paket.PartExists(uri) Then
                    paket.CreatePart(uri, "application/vnd.openxmlformats-officedocument.custom-properties+xml")
                    paket.CreateRelationship(uri, TargetMode.Internal, Beziehung)
                End If
                Using strom = paket.GetPart(uri).GetStream(FileMode.Create, FileAccess.Write)
                    liste.Save(strom)
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Empty in this stub, which opens the package anew in each call and holds nothing between
        ''' calls; VSTO's ServerDocument keeps the document open from its constructor until Close or
        ''' Dispose releases it.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
