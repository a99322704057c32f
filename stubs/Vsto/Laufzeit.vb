' Stand-in for the VSTO 3.0 runtime (Microsoft.VisualStudio.Tools.Applications.Runtime and
' Microsoft.VisualStudio.Tools.Office): the entry points of a customization, and the runtime that
' serves its host items: their Excel objects by cookie and the data cache, which it keeps in the
' document; for an add-in of another host, its application.
Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq
Imports System.Xml.Serialization
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    ''' <summary>
    ''' The runtime of one Excel workbook's customization. Its data cache is XML in the workbook
    ''' (Workbook.DatenCache): per host item and member, the value serialized with XmlSerializer.
    ''' </summary>
    Public Class VstoLaufzeit
        Implements IServiceProvider, IHostItemProvider, ICachedDataProvider

        Public ReadOnly Property Mappe As Excel.Workbook
        ReadOnly Anwendung As Object
        ReadOnly Dokument As New Dictionary(Of String, XElement)
        ReadOnly Zwischengespeichert As New HashSet(Of String)
        ReadOnly Elemente As New List(Of Object)

        Public Sub New(mappe As Excel.Workbook)
            Me.Mappe = mappe
            If Not String.IsNullOrEmpty(mappe.DatenCache) Then
                For Each eintrag In XElement.Parse(mappe.DatenCache).Elements("Eintrag")
                    Dim schluessel = eintrag.@Host & "." & eintrag.@Member
                    Dokument(schluessel) = eintrag
                    Zwischengespeichert.Add(schluessel)
                Next
            End If
            AddHandler mappe.BeforeSave, AddressOf Speichern
        End Sub

        ''' <summary>The runtime of an add-in of another host (Word, PowerPoint): it serves the application alone.</summary>
        Public Sub New(anwendung As Object)
            Me.Anwendung = anwendung
        End Sub

        Public Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
            If serviceType.IsInstanceOfType(Me) Then Return Me
            If serviceType Is GetType(Excel.Application) Then Return Mappe.Application
            Return Nothing
        End Function

        Public Function GetHostObject(primaryType As Type, primaryCookie As String) As Object Implements IHostItemProvider.GetHostObject
            If Anwendung IsNot Nothing Then Return If(primaryType.IsInstanceOfType(Anwendung), Anwendung, Nothing)
            Return Hostobjekte.Suchen(Mappe, primaryType, primaryCookie)
        End Function

        Friend Sub Anmelden(element As Object)
            Elemente.Add(element)
        End Sub

        Private Shared Function Name(element As Object) As String
            Return CType(element, Global.Microsoft.Office.Tools.Excel.Hostelement).Bezeichner
        End Function

        Private Shared Function Mitglied(element As Object, memberName As String) As MemberInfo
            Return element.GetType().GetMember(memberName, BindingFlags.Public Or BindingFlags.Instance).First()
        End Function

        Public ReadOnly Property IsCacheInitialized As Boolean Implements ICachedDataProvider.IsCacheInitialized
            Get
                Return Dokument.Count > 0
            End Get
        End Property

        Public Sub FillCachedData(hostItem As Object) Implements ICachedDataProvider.FillCachedData
            For Each eintrag In Dokument.Values.Where(Function(e) e.@Host = Name(hostItem))
                Dim m = Mitglied(hostItem, eintrag.@Member)
                Dim typ = Type.GetType(eintrag.@Typ)
                Dim wert = New XmlSerializer(typ).Deserialize(eintrag.Elements().First().CreateReader())
                If TypeOf m Is FieldInfo Then CType(m, FieldInfo).SetValue(hostItem, wert) Else CType(m, PropertyInfo).SetValue(hostItem, wert)
            Next
        End Sub

        Public Sub StartCaching(hostItem As Object, memberName As String) Implements ICachedDataProvider.StartCaching
            Zwischengespeichert.Add(Name(hostItem) & "." & memberName)
        End Sub

        Public Sub StopCaching(hostItem As Object, memberName As String) Implements ICachedDataProvider.StopCaching
            Zwischengespeichert.Remove(Name(hostItem) & "." & memberName)
        End Sub

        Public Function IsCached(hostItem As Object, memberName As String) As Boolean Implements ICachedDataProvider.IsCached
            Return Zwischengespeichert.Contains(Name(hostItem) & "." & memberName)
        End Function

        Public Function NeedsFill(hostItem As Object, memberName As String) As Boolean Implements ICachedDataProvider.NeedsFill
            Return Not Dokument.ContainsKey(Name(hostItem) & "." & memberName)
        End Function

        ''' <summary>Before the workbook is saved: the members marked Cached, and those cached with
        ''' StartCaching, go into the document.</summary>
        Private Sub Speichern(SaveAsUI As Boolean, ByRef Cancel As Boolean)
            Dim cache As New XElement("Cache")
            For Each element In Elemente
                Dim markiert = element.GetType().GetMembers(BindingFlags.Public Or BindingFlags.Instance).
                    Where(Function(m) m.IsDefined(GetType(CachedAttribute), True)).Select(Function(m) m.Name)
                For Each memberName In markiert.Union(Zwischengespeichert.Where(Function(s) s.StartsWith(Name(element) & ".")).
                                                      Select(Function(s) s.Substring(Name(element).Length + 1)))
                    Dim m = Mitglied(element, memberName)
                    Dim wert = If(TypeOf m Is FieldInfo, CType(m, FieldInfo).GetValue(element), CType(m, PropertyInfo).GetValue(element))
                    If wert Is Nothing Then Continue For
                    Dim text As New StringWriter()
                    Call New XmlSerializer(wert.GetType()).Serialize(text, wert)
                    cache.Add(New XElement("Eintrag", New XAttribute("Host", Name(element)), New XAttribute("Member", memberName),
                                           New XAttribute("Typ", wert.GetType().AssemblyQualifiedName), XElement.Parse(text.ToString())))
                Next
            Next
            Mappe.DatenCache = cache.ToString()
        End Sub
    End Class
End Namespace

Namespace Microsoft.VisualStudio.Tools.Office

    ''' <summary>The entry points the runtime calls on each host item, in this order.</summary>
    Public Interface IOfficeEntryPoint
        Sub Initialize(hostContext As IServiceProvider)
        Sub InitializeDataBindings()
        Sub FinishInitialization()
        Sub OnShutdown()
    End Interface
End Namespace
