' Runs as a Word add-in. At startup it adds a "Buchmakros" button to Word's "Menu Bar" command
' bar, each click opens an fmMain form that is handed the Word Application, and at shutdown it
' finds the button by its tag and deletes it. Initialize first takes the Word Application from the
' host and registers this instance in Globals. It then creates the task pane collection, which the
' initialization bracket and OnShutdown later rely on. The tag written in ThisAddIn_Startup and
' the tag searched for in ThisAddIn_Shutdown must stay identical.
Imports System.Windows.Forms
Imports System.Xml.Serialization

<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(0), _
 System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Partial Public NotInheritable Class ThisAddIn
    Inherits Microsoft.Office.Tools.AddIn

    ''' <summary>
    ''' Created in InitializeControls, bracketed by BeginInitialization and EndInitialization, and
    ''' disposed in OnShutdown.
    ''' </summary>
    <System.Runtime.CompilerServices.AccessedThroughProperty("CustomTaskPanes")> _
    Friend WithEvents CustomTaskPanes As Microsoft.Office.Tools.CustomTaskPaneCollection

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Runtime.CompilerServices.AccessedThroughProperty("Application")> _
    Friend WithEvents Application As Microsoft.Office.Interop.Word.Application

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New("AddIn", "ThisAddIn")
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        ' Must be set before the Startup handler runs, because that handler reads
        ' Application.CommandBars, and every fmMain is constructed with this object.
        Me.Application = Me.GetHostItem(Of Microsoft.Office.Interop.Word.Application)(GetType(Microsoft.Office.Interop.Word.Application), "Application")
        ' The Globals setter throws on a second assignment, so this line succeeds only once per
        ' process.
        Globals.ThisAddIn = Me
        Global.System.Windows.Forms.Application.EnableVisualStyles()
        Me.InitializeCachedData()
        ' Creates CustomTaskPanes. BeginInitialization, EndInitialization and OnShutdown all
        ' dereference it, so they would fail on Nothing if this step had not run first.
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub FinishInitialization()
        Me.OnStartup()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub InitializeDataBindings()
        ' BindToData is empty, so the pair only opens and closes the init phase. The add-in enters
        ' it before its task pane collection, and EndInitialization leaves in reverse order.
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeCachedData()
        ' Cached data is restored only when a DataHost exists and reports its cache as
        ' initialized; otherwise the step does nothing.
        If (Me.DataHost Is Nothing) Then
        Else
            If Me.DataHost.IsCacheInitialized Then
                Me.DataHost.FillCachedData(Me)
            End If
        End If
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BindToData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        ' This helper and the caching helpers below forward to DataHost with this add-in as owner.
        ' Unlike InitializeCachedData, they do not test DataHost for Nothing, so callers need it
        ' present.
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BeginInitialization()
        Me.BeginInit()
        Me.CustomTaskPanes.BeginInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub EndInitialization()
        Me.CustomTaskPanes.EndInit()
        Me.EndInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeControls()
        Me.CustomTaskPanes = New Microsoft.Office.Tools.CustomTaskPaneCollection(Me.ItemProvider, Me.HostContext, "CustomTaskPanes", Me, "CustomTaskPanes")
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeComponents()
    End Sub

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        ' Task panes are disposed before the base shutdown runs.
        Me.CustomTaskPanes.Dispose()
        MyBase.OnShutdown()
    End Sub

    ''' <summary>
    ''' The "Buchmakros" button on the menu bar; held here so that its Click stays joined.
    ''' </summary>
    Private BuchmakroButton As Microsoft.Office.Core.CommandBarButton

    Private Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        Dim BuchmakroBar As Microsoft.Office.Core.CommandBar = Me.Application.CommandBars.Item("Menu Bar")

        ' The fifth argument of Controls.Add is Temporary, so Word does not keep the button beyond
        ' the session. Shutdown still deletes it explicitly.
        BuchmakroButton = BuchmakroBar.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True)
        BuchmakroButton.Caption = "Buchmakros"
        ' Shutdown finds the button by this tag to remove it.
        BuchmakroButton.Tag = "Buchmakros"
        ' The handler's signature, a button plus ByRef CancelDefault, matches the CommandBarButton
        ' Click event.
        AddHandler BuchmakroButton.Click, AddressOf ShowBuchMakroForm
    End Sub

    ''' <summary>
    ''' Each click builds a new fmMain and shows it modelessly, so repeated clicks open separate
    ''' windows. Only exceptions derived from SystemException are caught here; any others propagate.
    ''' </summary>
    Public Sub ShowBuchMakroForm(ByVal Btn As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            Dim wndMain As New fmMain(Application)
            wndMain.Show()
        Catch ex As SystemException
            ' The second argument of MessageBox.Show is the caption, so the fixed German text
            ' becomes the body and the exception message becomes the window title.
            MessageBox.Show("Formular kann nicht angezeigt werden!", ex.Message)
        End Try


    End Sub

    Private Sub ThisAddIn_Shutdown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        Dim BuchmakroBar As Microsoft.Office.Core.CommandBar
        Dim ctrl As Microsoft.Office.Core.CommandBarControl

        BuchmakroBar = Me.Application.CommandBars.Item("Menu Bar")

        Try
            ' FindControl searches by its third argument, Tag, and only the first match is
            ' deleted. If nothing matches, ctrl is Nothing and Delete raises
            ' NullReferenceException. That exception and COM failures both derive from
            ' SystemException, so shutdown continues silently either way.
            ctrl = BuchmakroBar.FindControl(, , "Buchmakros")
            ctrl.Delete()
        Catch ex As SystemException
        End Try

    End Sub

End Class
