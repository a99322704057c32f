Option Explicit On
<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(1), _
 Global.System.Security.Permissions.PermissionSetAttribute(Global.System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Partial Public NotInheritable Class Tabelle1
    Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IStartup

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses in Kreditrechner.vb attach. All of these stay
    ''' Nothing until InitializeControls runs.
    ''' </summary>
    Friend WithEvents Belastung As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents Effektivzins As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents Kreditsumme As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents Laufzeit As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents Restschuld As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents Tilgungssatz As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents Zinssatz As Microsoft.Office.Tools.Excel.NamedRange
    ''' <summary>
    ''' Each cell is bound to one element of the Kreditdaten XML map.
    ''' </summary>
    Friend WithEvents KreditdatenKreditsummeCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    Friend WithEvents KreditdatenLaufzeitCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    Friend WithEvents KreditdatenTilgungssatzCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    Friend WithEvents KreditdatenZinssatzCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    Friend WithEvents KreditdatenBelastungCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    Friend WithEvents KreditdatenEffektivzinsCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    Friend WithEvents KreditdatenRestschuldCell As Microsoft.Office.Tools.Excel.XmlMappedRange

    ''' <summary>
    ''' RuntimeCallback, HostItemHost and DataHost hold services from the runtime. Only
    ''' RuntimeCallback is set in the constructor; the other two are set in Initialize.
    ''' </summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private RuntimeCallback As Microsoft.VisualStudio.Tools.Applications.Runtime.IRuntimeServiceProvider

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private HostItemHost As Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider

    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private DataHost As Microsoft.VisualStudio.Tools.Applications.Runtime.ICachedDataProvider

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New(ByVal RuntimeCallback As Microsoft.VisualStudio.Tools.Applications.Runtime.IRuntimeServiceProvider)
        ' The host item provider is fetched straight from RuntimeCallback because the
        ' HostItemHost field is not assigned until Initialize.
        MyBase.New(CType(RuntimeCallback.GetService(GetType(Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider)), Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider), RuntimeCallback, "Tabelle1", Nothing, "Tabelle1")
        Me.RuntimeCallback = RuntimeCallback
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub Initialize() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IStartup.Initialize
        Me.HostItemHost = CType(Me.RuntimeCallback.GetService(GetType(Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider)), Microsoft.VisualStudio.Tools.Applications.Runtime.IHostItemProvider)
        ' GetService may return Nothing. InitializeCachedData allows for that, but
        ' StartCaching, StopCaching, IsCached and NeedsFill dereference DataHost directly.
        Me.DataHost = CType(Me.RuntimeCallback.GetService(GetType(Microsoft.VisualStudio.Tools.Applications.Runtime.ICachedDataProvider)), Microsoft.VisualStudio.Tools.Applications.Runtime.ICachedDataProvider)
        ' Globals.Tabelle1 accepts only one assignment, so a second Initialize throws
        ' NotSupportedException here.
        Globals.Tabelle1 = Me
        Global.System.Windows.Forms.Application.EnableVisualStyles()
        Me.InitializeCachedData()
        ' Must come before InitializeComponents and BeginInitialization, which call methods on
        ' the range fields created here.
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
        ' This leaves the sheet and every range inside BeginInit. The matching EndInit calls
        ' run in InitializeDataBindings through EndInitialization.
        Me.BeginInitialization()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub FinishInitialization() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IStartup.FinishInitialization
        ' OnStartup raises the Startup event, which runs Tabelle1_Startup.
        Me.OnStartup()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub InitializeDataBindings() Implements Microsoft.VisualStudio.Tools.Applications.Runtime.IStartup.InitializeDataBindings
        Me.BindToData()
        ' BindToData runs while the ranges are still inside BeginInit; EndInitialization
        ' closes that state afterwards.
        Me.EndInitialization()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Public Overrides Sub OnShutdown()
        MyBase.OnShutdown()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeCachedData()
        ' Without a cached data service, no cached values are restored.
        If (Me.DataHost Is Nothing) Then
            Return
        End If
        ' Cached members are filled only once the cache reports itself initialized.
        If Me.DataHost.IsCacheInitialized Then
            Me.DataHost.FillCachedData(Me)
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BindToData()
    End Sub

    ''' <summary>
    ''' MemberName names a member of this class, the same form as the last constructor argument
    ''' in InitializeControls.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BeginInitialization()
        ' The sheet is begun first, and EndInitialization ends it last.
        Me.BeginInit()
        Me.Belastung.BeginInit()
        Me.Effektivzins.BeginInit()
        Me.Kreditsumme.BeginInit()
        Me.Laufzeit.BeginInit()
        Me.Restschuld.BeginInit()
        Me.Tilgungssatz.BeginInit()
        Me.Zinssatz.BeginInit()
        Me.KreditdatenKreditsummeCell.BeginInit()
        Me.KreditdatenLaufzeitCell.BeginInit()
        Me.KreditdatenTilgungssatzCell.BeginInit()
        Me.KreditdatenZinssatzCell.BeginInit()
        Me.KreditdatenBelastungCell.BeginInit()
        Me.KreditdatenEffektivzinsCell.BeginInit()
        Me.KreditdatenRestschuldCell.BeginInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub EndInitialization()
        ' Ends in the reverse order of BeginInitialization. A range added there needs its
        ' EndInit added here at the mirrored position.
        Me.KreditdatenRestschuldCell.EndInit()
        Me.KreditdatenEffektivzinsCell.EndInit()
        Me.KreditdatenBelastungCell.EndInit()
        Me.KreditdatenZinssatzCell.EndInit()
        Me.KreditdatenTilgungssatzCell.EndInit()
        Me.KreditdatenLaufzeitCell.EndInit()
        Me.KreditdatenKreditsummeCell.EndInit()
        Me.Zinssatz.EndInit()
        Me.Tilgungssatz.EndInit()
        Me.Restschuld.EndInit()
        Me.Laufzeit.EndInit()
        Me.Kreditsumme.EndInit()
        Me.Effektivzins.EndInit()
        Me.Belastung.EndInit()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeControls()
        ' The third argument names the range in the workbook. The last argument repeats the
        ' field name, so renaming either side breaks the pairing.
        Me.Belastung = New Microsoft.Office.Tools.Excel.NamedRange(Me.HostItemHost, Me.RuntimeCallback, "Belastung", Me, "Belastung")
        Me.Effektivzins = New Microsoft.Office.Tools.Excel.NamedRange(Me.HostItemHost, Me.RuntimeCallback, "Effektivzins", Me, "Effektivzins")
        Me.Kreditsumme = New Microsoft.Office.Tools.Excel.NamedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditsumme", Me, "Kreditsumme")
        Me.Laufzeit = New Microsoft.Office.Tools.Excel.NamedRange(Me.HostItemHost, Me.RuntimeCallback, "Laufzeit", Me, "Laufzeit")
        Me.Restschuld = New Microsoft.Office.Tools.Excel.NamedRange(Me.HostItemHost, Me.RuntimeCallback, "Restschuld", Me, "Restschuld")
        Me.Tilgungssatz = New Microsoft.Office.Tools.Excel.NamedRange(Me.HostItemHost, Me.RuntimeCallback, "Tilgungssatz", Me, "Tilgungssatz")
        Me.Zinssatz = New Microsoft.Office.Tools.Excel.NamedRange(Me.HostItemHost, Me.RuntimeCallback, "Zinssatz", Me, "Zinssatz")
        ' The third argument joins the XML map name and the XPath of the mapped element with a
        ' colon. Both must match the workbook's map and schema.
        Me.KreditdatenKreditsummeCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Kreditsumme", Me, "KreditdatenKreditsummeCell")
        Me.KreditdatenLaufzeitCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Laufzeit", Me, "KreditdatenLaufzeitCell")
        Me.KreditdatenTilgungssatzCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Tilgungssatz", Me, "KreditdatenTilgungssatzCell")
        Me.KreditdatenZinssatzCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Zinssatz", Me, "KreditdatenZinssatzCell")
        Me.KreditdatenBelastungCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Belastung", Me, "KreditdatenBelastungCell")
        Me.KreditdatenEffektivzinsCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Effektivzins", Me, "KreditdatenEffektivzinsCell")
        Me.KreditdatenRestschuldCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.HostItemHost, Me.RuntimeCallback, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Restschuld", Me, "KreditdatenRestschuldCell")
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeComponents()
        CType(Me.Belastung, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Effektivzins, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kreditsumme, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Laufzeit, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Restschuld, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tilgungssatz, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zinssatz, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenKreditsummeCell, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenLaufzeitCell, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenTilgungssatzCell, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenZinssatzCell, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenBelastungCell, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenEffektivzinsCell, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenRestschuldCell, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Belastung, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Effektivzins, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kreditsumme, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Laufzeit, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Restschuld, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tilgungssatz, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zinssatz, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenKreditsummeCell, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenLaufzeitCell, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenTilgungssatzCell, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenZinssatzCell, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenBelastungCell, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenEffektivzinsCell, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenRestschuldCell, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, Global.System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    ''' <summary>
    ''' Like StartCaching, this requires DataHost to be set.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

End Class
