' Stand-in for Extensibility.dll (IDTExtensibility2, through which Office talks to a COM add-in) and
' for office.dll's document inspector interface (part of the stand-in for office.dll).
Namespace Global.Extensibility

    Public Enum ext_ConnectMode
        ext_cm_AfterStartup = 0
        ext_cm_Startup = 1
    End Enum

    Public Enum ext_DisconnectMode
        ext_dm_HostShutdown = 0
        ext_dm_UserClosed = 1
    End Enum

    ''' <summary>What the Office host calls on a COM add-in: connect, startup complete, shutdown, disconnect.</summary>
    Public Interface IDTExtensibility2
        Sub OnConnection(Application As Object, ConnectMode As ext_ConnectMode, AddInInst As Object, ByRef custom As Array)
        Sub OnDisconnection(RemoveMode As ext_DisconnectMode, ByRef custom As Array)
        Sub OnAddInsUpdate(ByRef custom As Array)
        Sub OnStartupComplete(ByRef custom As Array)
        Sub OnBeginShutdown(ByRef custom As Array)
    End Interface
End Namespace

Namespace Global.Microsoft.Office.Core

    ''' <summary>The states of an inspection, by the names the inspectors use.</summary>
    Public Enum MsoDocInspectorStatus
        msoDocInspectorStatusClean = 0
        msoDocInspectorStatusIssueNeedsFixing = 1
        msoDocInspectorStatusError = 2
    End Enum

    ''' <summary>A module of the Document Inspector: its name, the inspection and the fix.</summary>
    Public Interface IDocumentInspector
        Sub GetInfo(ByRef Name As String, ByRef Desc As String)
        Sub Inspect(Doc As Object, ByRef Status As MsoDocInspectorStatus, ByRef Result As String, ByRef Action As String)
        Sub Fix(Doc As Object, Hwnd As Integer, ByRef Status As MsoDocInspectorStatus, ByRef Result As String)
    End Interface

    Public Enum MsoBarPosition
        msoBarTop = 1
    End Enum
End Namespace
