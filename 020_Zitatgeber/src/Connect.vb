' Connects a COM add-in to Excel, Word, PowerPoint or Outlook, recognising the host by its
' application name. It adds a temporary "Zitatgeber" command bar whose "Zitate" button opens the
' quotations window. OnConnection stores the host objects, sets HostAppName and then calls
' SetupCommandbar, while OnDisconnection removes the bar through DeleteCommandBar. The host name
' is passed to frmZitate, which uses it to decide where a quotation goes. Option Strict Off lets
' the calls on the Object-typed applicationObject be bound at run time.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

<GuidAttribute("00E92FD1-015C-4926-8EC1-6399C533423C"), ProgIdAttribute("Zitatgeber.Connect")> _
Partial Public Class Connect

	Implements Extensibility.IDTExtensibility2
	Private AppEx As Excel.Application
	Private AppWd As Word.Application
	Private AppPP As PowerPoint.Application
	Private AppOut As Outlook.Application
	Private HostAppName As String
	''' <summary>
	''' Holds the button that the Click handler is attached to, for as long as the add-in stays
	''' connected.
	''' </summary>
	Private CbCn1 As Microsoft.Office.Core.CommandBarButton


	Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
	End Sub

	Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
	End Sub

	Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
	End Sub


	Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
		DeleteCommandBar()
	End Sub

	Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
		applicationObject = application
		addInInstance = addInInst

		' Only these four names set HostAppName. Any other host leaves it empty, so the form later
		' inserts nothing, although the bar is still built through applicationObject.
		Select Case applicationObject.name
			Case "Microsoft Excel"
				AppEx = applicationObject
				HostAppName = "Excel"
			Case "Microsoft Word"
				AppWd = applicationObject
				HostAppName = "Word"
			Case "Microsoft PowerPoint"
				AppPP = applicationObject
				HostAppName = "PowerPoint"
			Case "Outlook"
				AppOut = applicationObject
				HostAppName = "Outlook"
		End Select
		SetupCommandbar()
	End Sub

	Public Sub DeleteCommandBar()
		Dim cb As CommandBar
		Dim ex As SystemException
		Try
			' Looks the bar up by its name. When it is absent, the lookup throws and the exception
			' is swallowed, so disconnecting also works when no bar was added.
			cb = applicationObject.Commandbars.Item("Zitatgeber")
			cb.Delete()
		Catch ex
		End Try
	End Sub

	''' <summary>
	''' Builds the temporary command bar "Zitatgeber", the one DeleteCommandBar removes, with the
	''' button that opens the quotations window. Outlook keeps its command bars with its explorer.
	''' </summary>
	Private Sub SetupCommandbar()
		Dim cb As CommandBar
		If HostAppName = "Outlook" Then
			cb = AppOut.ActiveExplorer.CommandBars.Add("Zitatgeber", MsoBarPosition.msoBarTop, False, True)
		Else
			cb = applicationObject.CommandBars.Add("Zitatgeber", MsoBarPosition.msoBarTop, False, True)
		End If
		CbCn1 = cb.Controls.Add(MsoControlType.msoControlButton, , , , True)
		CbCn1.Caption = "Zitate"
		AddHandler CbCn1.Click, AddressOf CbCn1_ClickHandler
		cb.Visible = True
	End Sub

	Public Sub CbCn1_ClickHandler(ByVal Btn As CommandBarButton, ByRef CancelDefault As Boolean)
		' Each click opens a new, non-modal window that receives the host name and object it needs
		' for inserting text.
		Dim frmZitate As New frmZitate(HostAppName, applicationObject)
		frmZitate.Show()
	End Sub

	Private applicationObject As Object
	Private addInInstance As Object
End Class
