' Wraps the Excel sheet Tabelle1 as a managed host object that owns one list object control,
' liRechnung. During Initialize the instance registers itself in Globals, restores cached data if
' the data host has a cache, creates liRechnung, and runs its init bracket. FinishInitialization
' then raises Startup, and InitializeDataBindings runs BindToData inside BeginInit/EndInit of both
' the sheet and the list object. OnShutdown disposes liRechnung before base shutdown. The caching
' helpers forward member names to DataHost together with this instance. The class carries startup
' index 1, while ThisWorkbook carries 0.
Imports System.Data.OleDb

<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(1), _
 System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Public NotInheritable Class Tabelle1
    Inherits Microsoft.Office.Tools.Excel.Worksheet

    ''' <summary>
    ''' Stays Nothing until InitializeControls runs, so BeginInitialization, EndInitialization,
    ''' InitializeComponents and OnShutdown all depend on Initialize having completed first.
    ''' WithEvents lets handlers attach with Handles clauses.
    ''' </summary>
    Friend WithEvents liRechnung As Microsoft.Office.Tools.Excel.ListObject

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New()
        ' Both arguments are the string Tabelle1, which is also the prefix of the liRechnung
        ' cookie built in InitializeControls.
        MyBase.New("Tabelle1", "Tabelle1")
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        ' Because the Globals setter is write-once, a second Tabelle1 instance initialized in the
        ' same process throws NotSupportedException here, before any controls are created.
        Globals.Tabelle1 = Me
        System.Windows.Forms.Application.EnableVisualStyles()
        ' Cached data is restored before the controls exist. InitializeControls must run before
        ' InitializeComponents, because the latter casts liRechnung and calls BeginInit on it.
        Me.InitializeCachedData()
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Protected Overrides Sub FinishInitialization()
        Me.OnStartup()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Protected Overrides Sub InitializeDataBindings()
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeCachedData()
        ' Without a data host there is nothing to restore, and the method returns quietly. With a
        ' host whose cache is not initialized, it also does nothing.
        If (Me.DataHost Is Nothing) Then
            Return
        End If
        If Me.DataHost.IsCacheInitialized Then
            Me.DataHost.FillCachedData(Me)
        End If
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub BindToData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        ' StartCaching, StopCaching, IsCached and NeedsFill dereference DataHost directly, so they
        ' require a data host, which InitializeCachedData does not require.
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub BeginInitialization()
        ' The sheet opens its init bracket first and liRechnung second. EndInitialization closes
        ' them in reverse order, keeping the list object's bracket nested inside the sheet's.
        Me.BeginInit()
        Me.liRechnung.BeginInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub EndInitialization()
        Me.liRechnung.EndInit()
        Me.EndInit()
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeControls()
        ' The cookie joins the sheet identifier and the control name with a colon. The last
        ' argument is the control's name, which matches the field name.
        Me.liRechnung = New Microsoft.Office.Tools.Excel.ListObject(Me.ItemProvider, Me.HostContext, "Tabelle1:liRechnung", Me, "liRechnung")
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponents()
        CType(Me.liRechnung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.liRechnung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        ' Reports through DataHost whether the named cached member still has to be filled; it
        ' carries the same DataHost requirement as the other caching helpers.
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        ' liRechnung is disposed before the base shutdown runs, while the sheet host is still
        ' alive.
        Me.liRechnung.Dispose()
        MyBase.OnShutdown()
    End Sub

    ''' <summary>
    ''' Raised through OnStartup from FinishInitialization, so liRechnung already exists when this
    ''' runs. It currently does nothing.
    ''' </summary>
    Private Sub Tabelle1_Startup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Startup

    End Sub

    ''' <summary>
    ''' Raised during shutdown; it currently does nothing.
    ''' </summary>
    Private Sub Tabelle1_Shutdown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shutdown

    End Sub

End Class
