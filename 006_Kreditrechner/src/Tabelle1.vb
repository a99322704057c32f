''' <summary>
''' Hosts the worksheet "Tabelle1" and drives a loan calculator control that it places in the
''' workbook's actions pane. Initialize registers the sheet in Globals, wraps the named ranges and
''' the XML-mapped cells, and then FinishInitialization raises Startup. The Startup handler creates
''' the control and focuses the Kreditsumme cell. From then on, cell selection events show or hide
''' the matching groups on the control, and edits to Kreditsumme are copied into its text box.
''' OnShutdown disposes every wrapper in reverse order of creation before the base shutdown runs.
''' </summary>
<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(1), _
 System.Security.Permissions.PermissionSetAttribute(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Public NotInheritable Class Tabelle1
    Inherits Microsoft.Office.Tools.Excel.Worksheet

    ''' <summary>
    ''' Assigned only in Tabelle1_Startup. Every event handler below dereferences it, so they all
    ''' need Startup to have completed the assignment first.
    ''' </summary>
    Private ctl As usrKreditrechner

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New()
        MyBase.New("Tabelle1", "Tabelle1")
    End Sub

    Private Sub Tabelle1_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        ' The control must be created and added to the actions pane before Kreditsumme.Select,
        ' because selecting the range raises Kreditsumme_Selected, which already uses ctl. An
        ' exception here is only shown in a message box, and the sheet keeps running.
        Try
            'Create an instance of the control
            ctl = New usrKreditrechner
            ' Add it to the Document-Level
            Globals.ThisWorkbook.ActionsPane.Controls.Add(ctl)
            Kreditsumme.Select() 'Select is preferred method to focus and entercell
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Tabelle1_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
    End Sub

    Private Sub Kreditsumme_Change(ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles Kreditsumme.Change
        ' Copies one way only, from the cell to the text box. Value2 yields the raw value without
        ' cell formatting, so a cell showing 10.000 € arrives as "10000". A cleared cell gives
        ' Nothing, which Convert.ToString turns into an empty string.
        ctl.txtKreditsumme.Text = Convert.ToString(Kreditsumme.Value2)
    End Sub

#Region "Toggle Visibility based on Selection"

    ''' <summary>
    ''' Each input range has a Selected/Deselected pair that shows its own group while the cell is
    ''' selected and hides it when the selection moves away.
    ''' </summary>
    Private Sub Kreditsumme_Deselected(ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles Kreditsumme.Deselected
        ctl.grpKreditsumme.Visible = False
    End Sub

    Private Sub Kreditsumme_Selected(ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles Kreditsumme.Selected
        ctl.grpKreditsumme.Visible = True
    End Sub

    Private Sub Laufzeit_Deselected(ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles Laufzeit.Deselected
        ctl.grpLaufzeit.Visible = False
    End Sub

    Private Sub Laufzeit_Selected(ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles Laufzeit.Selected
        ctl.grpLaufzeit.Visible = True
    End Sub

    Private Sub Tilgungssatz_Deselected(ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles Tilgungssatz.Deselected
        ctl.grpTilgungssatz.Visible = False
    End Sub

    Private Sub Tilgungssatz_Selected(ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles Tilgungssatz.Selected
        ctl.grpTilgungssatz.Visible = True
    End Sub


    ''' <summary>
    ''' One handler serves all three result ranges: selecting any of them shows the shared export
    ''' group.
    ''' </summary>
    Private Sub ExportsSelected(ByVal target As Microsoft.Office.Interop.Excel.Range) Handles Belastung.Selected, Effektivzins.Selected, Restschuld.Selected
        ctl.grpExport.Visible = True
    End Sub

    'There is actually a bug comparing the string target.address with string me.Range("Belastung").address
    ' see details: http://www.microsoft.com/communities/newsgroups/en-us/default.aspx?dg=microsoft.public.office.developer.vba&tid=73e69634-6c08-45c7-8608-b31c444373bf&cat=en_us_3ee7fc7f-0e3c-4995-baef-053bdd43a87f&lang=en&cr=US&sloc=
    ' therefore we enforce A1 notation
    Private Sub ExportsDeSelected(ByVal target As Microsoft.Office.Interop.Excel.Range) Handles Belastung.Deselected, Effektivzins.Deselected, Restschuld.Deselected
        ' Deselected receives the new selection as target. When the selection moves from one
        ' result range to another, the group must therefore stay visible rather than flicker off.
        ' Without this check, the outcome would depend on whether Selected or Deselected runs
        ' last. Both sides are rendered as absolute A1 addresses: leaving Belastung for Restschuld
        ' at $B$9 compares "$B$9" with "$B$9" and keeps the group. A multi-cell target such as
        ' "$B$7:$C$9" matches none of the three and hides it. All three comparisons are always
        ' evaluated, because Or does not short-circuit.
        If _
            target.Address(System.Reflection.Missing.Value, System.Reflection.Missing.Value, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1, _
            System.Reflection.Missing.Value, System.Reflection.Missing.Value) = _
            Me.Belastung.Address(True, True, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1) Or _
            target.Address(System.Reflection.Missing.Value, System.Reflection.Missing.Value, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1, _
            System.Reflection.Missing.Value, System.Reflection.Missing.Value) = _
            Me.Effektivzins.Address(True, True, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1) Or _
            target.Address(System.Reflection.Missing.Value, System.Reflection.Missing.Value, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1, _
            System.Reflection.Missing.Value, System.Reflection.Missing.Value) = _
            Me.Restschuld.Address(True, True, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1) Then
            ctl.grpExport.Visible = True
        Else
            ctl.grpExport.Visible = False
        End If

    End Sub

#End Region

#Region "Code by Designer"
    '''<summary>
    '''Belastung-Bereichsname.
    '''</summary>
    Friend WithEvents Belastung As Microsoft.Office.Tools.Excel.NamedRange
    '''<summary>
    '''Effektivzins-Bereichsname.
    '''</summary>
    Friend WithEvents Effektivzins As Microsoft.Office.Tools.Excel.NamedRange
    '''<summary>
    '''Kreditsumme-Bereichsname.
    '''</summary>
    Friend WithEvents Kreditsumme As Microsoft.Office.Tools.Excel.NamedRange
    '''<summary>
    '''Laufzeit-Bereichsname.
    '''</summary>
    Friend WithEvents Laufzeit As Microsoft.Office.Tools.Excel.NamedRange
    '''<summary>
    '''Restschuld-Bereichsname.
    '''</summary>
    Friend WithEvents Restschuld As Microsoft.Office.Tools.Excel.NamedRange
    '''<summary>
    '''Tilgungssatz-Bereichsname.
    '''</summary>
    Friend WithEvents Tilgungssatz As Microsoft.Office.Tools.Excel.NamedRange
    '''<summary>
    '''Zinssatz-Bereichsname.
    '''</summary>
    Friend WithEvents Zinssatz As Microsoft.Office.Tools.Excel.NamedRange
    '''<summary>
    '''KreditdatenKreditsummeCell-XML-Zuordnung.
    '''</summary>
    Friend WithEvents KreditdatenKreditsummeCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    '''<summary>
    '''KreditdatenLaufzeitCell-XML-Zuordnung.
    '''</summary>
    Friend WithEvents KreditdatenLaufzeitCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    '''<summary>
    '''KreditdatenTilgungssatzCell-XML-Zuordnung.
    '''</summary>
    Friend WithEvents KreditdatenTilgungssatzCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    '''<summary>
    '''KreditdatenZinssatzCell-XML-Zuordnung.
    '''</summary>
    Friend WithEvents KreditdatenZinssatzCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    '''<summary>
    '''KreditdatenBelastungCell-XML-Zuordnung.
    '''</summary>
    Friend WithEvents KreditdatenBelastungCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    '''<summary>
    '''KreditdatenEffektivzinsCell-XML-Zuordnung.
    '''</summary>
    Friend WithEvents KreditdatenEffektivzinsCell As Microsoft.Office.Tools.Excel.XmlMappedRange
    '''<summary>
    '''KreditdatenRestschuldCell-XML-Zuordnung.
    '''</summary>
    Friend WithEvents KreditdatenRestschuldCell As Microsoft.Office.Tools.Excel.XmlMappedRange

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub Initialize()
        ' Order matters. Globals.Tabelle1 is write-once, so running Initialize a second time in
        ' the same process throws NotSupportedException. InitializeControls must create the
        ' wrappers before InitializeComponents casts them, or those casts would act on Nothing.
        MyBase.Initialize()
        Globals.Tabelle1 = Me
        System.Windows.Forms.Application.EnableVisualStyles()
        Me.InitializeCachedData()
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub FinishInitialization()
        ' Raises Startup, which runs Tabelle1_Startup. This is the point where ctl gets assigned,
        ' so no selection or change handler can work before it.
        Me.OnStartup()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub InitializeDataBindings()
        ' BindToData runs between BeginInit and EndInit on the sheet and on every wrapper, so none
        ' of them finish initializing halfway through binding.
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeCachedData()
        ' Without a data host there is nothing to fill. With one, cached members are filled only
        ' once its cache has been initialized; otherwise the method does nothing.
        If (Me.DataHost Is Nothing) Then
            Return
        ElseIf (Me.DataHost.IsCacheInitialized = True) Then
            Me.DataHost.FillCachedData(Me)
        End If
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BindToData()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        ' These caching helpers forward to DataHost with Me as the owner. Unlike
        ' InitializeCachedData, they do not check for Nothing, so they need a data host to be
        ' present.
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BeginInitialization()
        ' Begins with the sheet itself and then each wrapper; EndInitialization closes them in
        ' exactly the reverse order.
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

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub EndInitialization()
        ' Reverse of BeginInitialization: the last wrapper opened is closed first, and the sheet
        ' itself is closed last.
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

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeControls()
        ' Named ranges are looked up by their workbook name, and the last argument is the member
        ' name used to identify the wrapper.
        Me.Belastung = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Belastung", Me, "Belastung")
        Me.Effektivzins = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Effektivzins", Me, "Effektivzins")
        Me.Kreditsumme = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Kreditsumme", Me, "Kreditsumme")
        Me.Laufzeit = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Laufzeit", Me, "Laufzeit")
        Me.Restschuld = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Restschuld", Me, "Restschuld")
        Me.Tilgungssatz = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Tilgungssatz", Me, "Tilgungssatz")
        Me.Zinssatz = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Zinssatz", Me, "Zinssatz")
        ' XML-mapped cells are bound by an XPath inside the map Kreditdaten_Zuordnung, using the
        ' ns1 prefix defined by that map. Renaming an element in the schema breaks the binding.
        Me.KreditdatenKreditsummeCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.ItemProvider, Me.HostContext, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Kreditsumme", Me, "KreditdatenKreditsummeCell")
        Me.KreditdatenLaufzeitCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.ItemProvider, Me.HostContext, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Laufzeit", Me, "KreditdatenLaufzeitCell")
        Me.KreditdatenTilgungssatzCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.ItemProvider, Me.HostContext, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Tilgungssatz", Me, "KreditdatenTilgungssatzCell")
        Me.KreditdatenZinssatzCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.ItemProvider, Me.HostContext, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Zinssatz", Me, "KreditdatenZinssatzCell")
        Me.KreditdatenBelastungCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.ItemProvider, Me.HostContext, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Belastung", Me, "KreditdatenBelastungCell")
        Me.KreditdatenEffektivzinsCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.ItemProvider, Me.HostContext, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Effektivzins", Me, "KreditdatenEffektivzinsCell")
        Me.KreditdatenRestschuldCell = New Microsoft.Office.Tools.Excel.XmlMappedRange(Me.ItemProvider, Me.HostContext, "Kreditdaten_Zuordnung:/ns1:Kreditdaten/ns1:Restschuld", Me, "KreditdatenRestschuldCell")
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeComponents()
        CType(Me.Belastung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Effektivzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kreditsumme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Laufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Restschuld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tilgungssatz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zinssatz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenKreditsummeCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenLaufzeitCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenTilgungssatzCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenZinssatzCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenBelastungCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenEffektivzinsCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KreditdatenRestschuldCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Belastung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Effektivzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kreditsumme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Laufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Restschuld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tilgungssatz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zinssatz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenKreditsummeCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenLaufzeitCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenTilgungssatzCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenZinssatzCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenBelastungCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenEffektivzinsCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KreditdatenRestschuldCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        ' Forwards to the data host, like the other caching helpers, and likewise needs DataHost
        ' to be present.
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        ' Disposes the wrappers in reverse order of their creation in InitializeControls.
        ' MyBase.OnShutdown comes last, so the base shutdown runs only after every wrapper is
        ' released.
        Me.KreditdatenRestschuldCell.Dispose()
        Me.KreditdatenEffektivzinsCell.Dispose()
        Me.KreditdatenBelastungCell.Dispose()
        Me.KreditdatenZinssatzCell.Dispose()
        Me.KreditdatenTilgungssatzCell.Dispose()
        Me.KreditdatenLaufzeitCell.Dispose()
        Me.KreditdatenKreditsummeCell.Dispose()
        Me.Zinssatz.Dispose()
        Me.Tilgungssatz.Dispose()
        Me.Restschuld.Dispose()
        Me.Laufzeit.Dispose()
        Me.Kreditsumme.Dispose()
        Me.Effektivzins.Dispose()
        Me.Belastung.Dispose()
        MyBase.OnShutdown()
    End Sub
#End Region


End Class
