' Registers a .NET code access security code group during setup and removes it on uninstall. The
' group grants full trust to every file under the folder in the "AssInstallPfad" installer
' parameter. Install and Uninstall call SetupCAS and RemoveCAS. Both look up the "User" policy
' level through GetPolLevel, then find the group by name through GetCodeGroup. Progress and errors
' go to the event log under the assembly title.
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Policy
Imports System.Diagnostics
Imports System.Windows.Forms

<RunInstaller(True)> Public Class Installer

  Inherits System.Configuration.Install.Installer

  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' Matched against each policy level's Label to pick the level that receives the code group.
  ''' </summary>
  Private ReadOnly PolLevel_Install As String = "User"
  Private ReadOnly Permset_Install As String = "FullTrust"
  Private ReadOnly CodeGroupDesc_Install As String = "VSTO_CASTest_2003-Group"
  Private ReadOnly ProduktName As String = "VSTO_CASTest_2003"
  Private ReadOnly AppName As String = My.Application.Info.Title
  ''' <summary>
  ''' Exact name used both to detect an existing group and to find it again on uninstall.
  ''' </summary>
  Private mCodeGroupName_Install As String = "VSTO_CASTest_2003"

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso Not (components Is Nothing) Then
        components.Dispose()
      End If
    Finally
      ' The Finally makes the base disposal run even if disposing the container throws.
      MyBase.Dispose(disposing)
    End Try
  End Sub

'Erforderlich für den Komponenten-Designer
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    components = New System.ComponentModel.Container()
  End Sub

  Public Sub New()
    MyBase.New()

' Dieser Aufruf ist für den Komponenten-Designer erforderlich.
    InitializeComponent()

  End Sub

  Public Overrides Sub Commit(ByVal savedState As System.Collections.IDictionary)
    MyBase.Commit(savedState)

  End Sub

  ''' <summary>
  ''' The CAS setup runs before the base install. Wrapping a failure in InstallException makes the
  ''' installer treat the install as failed.
  ''' </summary>
  Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)
    Try
      SetupCAS()
      MyBase.Install(stateSaver)
    Catch Ex As SystemException
      LogError("Install", Ex)
      Throw New InstallException(Ex.Message, Ex)
    End Try
  End Sub

  ''' <summary>
  ''' A failed removal is only logged, so the base uninstall still runs.
  ''' </summary>
  Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)
    Try
      RemoveCAS()
    Catch Ex As SystemException
      LogError("UnInstall", Ex)
    End Try
    MyBase.Uninstall(savedState)
  End Sub


  Private ReadOnly Property InstallDirectory() As String
    'Ermittelt unter Verwendung der Ersetzungsparameter, die beim Aufruf zur Verfügung gestellt werden, den Installationsordner der Anwendung
    Get
      Dim InstallPfad As String = Context.Parameters("AssInstallPfad")
      ' The path must contain a backslash. For example, "C:\App\Addin.dll" gives "C:\App", and the
      ' next lines turn that into "C:\App\*".
      Dim mInstallDirectory As String = InstallPfad.Substring(0, InstallPfad.LastIndexOf("\"))
      EventLog.WriteEntry(AppName, "InstallDirectory=" & mInstallDirectory, EventLogEntryType.Information)
      EventLog.WriteEntry(AppName, "Install-Directory: " & InstallPfad, EventLogEntryType.Information)
      If Not mInstallDirectory.EndsWith("\") Then mInstallDirectory &= "\"
      mInstallDirectory &= "*"
      Return mInstallDirectory
    End Get
  End Property

  Private Function GetCodeGroup(ByVal PolLevel As PolicyLevel) As CodeGroup
    Try
      EventLog.WriteEntry(AppName, "GetCodeGroup wird ausgeführt.", EventLogEntryType.Information)
      ' Only direct children of the root group are searched, so a group with this name nested
      ' deeper is not found.
      For Each PolCode As CodeGroup In PolLevel.RootCodeGroup.Children
        If PolCode.Name.CompareTo(mCodeGroupName_Install) = 0 Then Return PolCode
      Next
      Return Nothing
    Catch Ex As SystemException
      LogError("GetCodeGroup", Ex)
      Return Nothing
    End Try
  End Function

  Public Sub SetupCAS()
    ' Ermittle "User"-Policies-Element
    Try
      EventLog.WriteEntry(AppName, "SetupCAS wird ausgeführt", EventLogEntryType.Information)
      Dim PolLevel As PolicyLevel = GetPolLevel()

      ' The group is created only when missing, so repeated installs add no duplicates.
      If GetCodeGroup(PolLevel) Is Nothing Then
        Dim PS As PermissionSet = New NamedPermissionSet(Permset_Install, PermissionState.Unrestricted)
        ' The trailing "*" makes the URL condition match every assembly in and below the install
        ' folder.
        Dim MeC As IMembershipCondition = New UrlMembershipCondition(InstallDirectory)
        Dim PState As PolicyStatement = New PolicyStatement(PS)
        Dim PCode As CodeGroup = New UnionCodeGroup(MeC, PState)
        PCode.Description = CodeGroupDesc_Install
        ' The added group only takes effect on disk once SavePolicy has run.
        PCode.Name = mCodeGroupName_Install
        ' Neue Codegruppe zum Policy Level hinzufügen.
        PolLevel.RootCodeGroup.AddChild(PCode)
        'Dokumentieren
        SecurityManager.SavePolicy()
      End If
    Catch Ex As SystemException
      LogError("SetupCAS", Ex)
      ' Rethrows the original exception, which Install then wraps.
      Throw
    End Try
  End Sub

  Private Function GetPolLevel() As PolicyLevel
    Try
      EventLog.WriteEntry(AppName, "GetPolLevel wird ausgeführt", EventLogEntryType.Information)
      Dim mPolLevel As PolicyLevel = Nothing
      Dim PolEnum As IEnumerator = SecurityManager.PolicyHierarchy()
      While PolEnum.MoveNext()
        Dim mPL As PolicyLevel = CType(PolEnum.Current, PolicyLevel)
        If mPL.Label.CompareTo(PolLevel_Install) = 0 Then
          mPolLevel = mPL
          Exit While
        End If
      End While
      ' ApplicationException does not derive from SystemException, so the Catch below does not
      ' handle it and it reaches the caller.
      If mPolLevel Is Nothing Then Throw New ApplicationException("User-Gruppe nicht gefunden - Probleme mit CAS-Konfiguration auf diesem Computer")
      Return mPolLevel
    Catch Ex As SystemException
      LogError("GetPolLevel", Ex)
      Return Nothing
    End Try
  End Function

  Public Sub RemoveCAS()
    Try
      EventLog.WriteEntry(AppName, "RemoveCAS wird ausgeführt", EventLogEntryType.Information)
      Dim PolLevel As PolicyLevel = GetPolLevel()
      Dim PolCode As CodeGroup = GetCodeGroup(PolLevel)

      ' Nothing to remove when the group is absent, so the policy is saved only after an actual
      ' removal.
      If PolCode IsNot Nothing Then
        PolLevel.RootCodeGroup.RemoveChild(PolCode)
        SecurityManager.SavePolicy()
      End If

    Catch Ex As SystemException
      LogError("RemoveCAS", Ex)
    End Try
  End Sub

  Sub LogError(ByVal QUelle As String, ByVal Ex As SystemException)
    ' Uses the assembly title as the event source, like the other log entries.
    EventLog.WriteEntry(My.Application.Info.Title, "Error in " & QUelle & "Error-Message: " & Ex.Message, EventLogEntryType.Error)
  End Sub

End Class
