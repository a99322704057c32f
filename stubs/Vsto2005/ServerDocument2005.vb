' Stand-in for the VSTO 2005 ServerDocument (Microsoft.VisualStudio.Tools.Applications.Runtime): the
' application manifest a document of the 2003 formats carries. A real .doc/.xls embeds it in its
' binary file; here such a document is a plain XML form of its own, <Dokument> with an
' <AppManifest><Dependency AssemblyPath="…"/></AppManifest>, which this class reads and writes.
Imports System.Xml
Imports System.Xml.Linq

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    Public Class ServerDocument
        Implements IDisposable

        ReadOnly Datei As String
        ReadOnly Inhalt As XDocument
        Public ReadOnly Property AppManifest As AppManifest

        Public Sub New(documentPath As String)
            Datei = documentPath
            Inhalt = Laden(documentPath)
            Dim manifest = Inhalt?.Root.Element("AppManifest")
            If manifest Is Nothing Then Throw New InvalidManifestException("Das Dokument enthält kein Anwendungsmanifest: " & documentPath)
            AppManifest = New AppManifest(manifest)
        End Sub

        ''' <summary>Whether the document carries an application manifest with an assembly.</summary>
        Public Shared Function IsCustomized(documentPath As String) As Boolean
            Return Laden(documentPath)?.Root.Element("AppManifest")?.Element("Dependency")?.@AssemblyPath IsNot Nothing
        End Function

        ''' <summary>The document's form; Nothing for a file in another form (a real binary document).</summary>
        Private Shared Function Laden(datei As String) As XDocument
            Try
                Return XDocument.Load(datei)
            Catch ex As XmlException
                Return Nothing
            End Try
        End Function

        Public Sub Save()
            Inhalt.Save(Datei)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class AppManifest
        Public ReadOnly Property Dependency As Dependency

        Friend Sub New(manifest As XElement)
            If manifest.Element("Dependency") Is Nothing Then manifest.Add(New XElement("Dependency", New XAttribute("AssemblyPath", "")))
            Dependency = New Dependency(manifest.Element("Dependency"))
        End Sub
    End Class

    Public Class Dependency
        ReadOnly Element As XElement

        Friend Sub New(element As XElement)
            Me.Element = element
        End Sub

        Public Property AssemblyPath As String
            Get
                Return Element.@AssemblyPath
            End Get
            Set(value As String)
                Element.@AssemblyPath = value
            End Set
        End Property
    End Class

    Public Class InvalidManifestException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class
End Namespace
