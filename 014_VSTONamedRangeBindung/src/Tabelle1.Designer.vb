<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(1), _
 System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Partial Class Tabelle1
    Inherits Microsoft.Office.Tools.Excel.Worksheet

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New()
        MyBase.New("Tabelle1", "Tabelle1")
    End Sub

#Region "VSTO Designer generated code"


    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        Globals.Tabelle1 = Me
        System.Windows.Forms.Application.EnableVisualStyles()
        Me.InitializeCachedData()
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub FinishInitialization()
        Me.OnStartup()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Protected Overrides Sub InitializeDataBindings()
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeCachedData()
        If (Not (Me.DataHost) Is Nothing) Then
            If Me.DataHost.IsCacheInitialized Then
                Me.DataHost.FillCachedData(Me)
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub BindToData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub StartCaching(ByVal MemberName As String)
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub BeginInitialization()
        Me.BeginInit()
        Me.Vorname.BeginInit()
        Me.Nachname.BeginInit()
        Me.GebDatum.BeginInit()
        Me.Stadt.BeginInit()
        Me.CityNamedRange.BeginInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub EndInitialization()
        Me.CityNamedRange.EndInit()
        Me.Stadt.EndInit()
        Me.GebDatum.EndInit()
        Me.Nachname.EndInit()
        Me.Vorname.EndInit()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeControls()
        Me.Vorname = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Vorname", Me, "Vorname")
        Me.Nachname = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Nachname", Me, "Nachname")
        Me.GebDatum = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "GebDatum", Me, "GebDatum")
        Me.Stadt = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "Stadt", Me, "Stadt")
        Me.CityNamedRange = New Microsoft.Office.Tools.Excel.NamedRange(Me.ItemProvider, Me.HostContext, "CityNamedRange", Me, "CityNamedRange")
        Me.bnMovePrev = New Microsoft.Office.Tools.Excel.Controls.Button(Me.ItemProvider, Me.HostContext, "1B91B8C521AB1C144501AE0B15566F8BA1B701", "1B91B8C521AB1C144501AE0B15566F8BA1B701", Me, "bnMovePrev")
        Me.bnNext = New Microsoft.Office.Tools.Excel.Controls.Button(Me.ItemProvider, Me.HostContext, "23E1635EB21198242AF2B54B206EFE70D68FE2", "23E1635EB21198242AF2B54B206EFE70D68FE2", Me, "bnNext")
        Me.bnUpdate = New Microsoft.Office.Tools.Excel.Controls.Button(Me.ItemProvider, Me.HostContext, "37CCB26B03183A342EC3A3D8325039D2911553", "37CCB26B03183A342EC3A3D8325039D2911553", Me, "bnUpdate")
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Sub InitializeComponents()
        CType(Me.Vorname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nachname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GebDatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stadt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CityNamedRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'bnMovePrev
        '
        Me.bnMovePrev.BackColor = System.Drawing.SystemColors.Control
        Me.bnMovePrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bnMovePrev.Name = "bnMovePrev"
        Me.bnMovePrev.Text = "<"
        Me.bnMovePrev.UseVisualStyleBackColor = False
        '
        'bnNext
        '
        Me.bnNext.BackColor = System.Drawing.SystemColors.Control
        Me.bnNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bnNext.Name = "bnNext"
        Me.bnNext.Text = ">"
        Me.bnNext.UseVisualStyleBackColor = False
        '
        'bnUpdate
        '
        Me.bnUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.bnUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bnUpdate.Name = "bnUpdate"
        Me.bnUpdate.Text = "Update"
        Me.bnUpdate.UseVisualStyleBackColor = False
        CType(Me.Vorname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nachname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GebDatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stadt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CityNamedRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bnMovePrev.BindingContext = Me.BindingContext
        Me.bnNext.BindingContext = Me.BindingContext
        Me.bnUpdate.BindingContext = Me.BindingContext
    End Sub

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.Diagnostics.DebuggerNonUserCode(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
     System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        CType(Me.CityNamedRange, System.IDisposable).Dispose()
        CType(Me.Stadt, System.IDisposable).Dispose()
        CType(Me.GebDatum, System.IDisposable).Dispose()
        CType(Me.Nachname, System.IDisposable).Dispose()
        CType(Me.Vorname, System.IDisposable).Dispose()
        MyBase.OnShutdown()
    End Sub

    Friend WithEvents Vorname As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents Nachname As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents GebDatum As Microsoft.Office.Tools.Excel.NamedRange
    Public WithEvents Stadt As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents CityNamedRange As Microsoft.Office.Tools.Excel.NamedRange
    Friend WithEvents bnMovePrev As Microsoft.Office.Tools.Excel.Controls.Button
    Friend WithEvents bnNext As Microsoft.Office.Tools.Excel.Controls.Button
    Friend WithEvents bnUpdate As Microsoft.Office.Tools.Excel.Controls.Button

#End Region
End Class
