' Stand-in for the VSTO 2005 runtime (Microsoft.VisualStudio.Tools.Applications.Runtime): the IStartup
' entry points and the runtime that creates a customization's host items with itself as their
' IRuntimeServiceProvider. It serves their Excel objects by cookie; it has no data cache.
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    Public Interface IStartup
        Sub Initialize()
        Sub InitializeDataBindings()
        Sub FinishInitialization()
    End Interface

    Public Interface IRuntimeServiceProvider
        Inherits IServiceProvider
    End Interface

    Public Class VstoLaufzeit2005
        Implements IRuntimeServiceProvider, IHostItemProvider

        ReadOnly Mappe As Excel.Workbook

        Public Sub New(mappe As Excel.Workbook)
            Me.Mappe = mappe
        End Sub

        Public Function GetService(serviceType As Type) As Object Implements IServiceProvider.GetService
            Return If(serviceType.IsInstanceOfType(Me), Me, Nothing)
        End Function

        Public Function GetHostObject(primaryType As Type, primaryCookie As String) As Object Implements IHostItemProvider.GetHostObject
            Return Hostobjekte.Suchen(Mappe, primaryType, primaryCookie)
        End Function

        ''' <summary>
        ''' Creates the host items of the customization (StartupObjectAttribute, in index order) with
        ''' the runtime and runs on all of them Initialize, InitializeDataBindings, FinishInitialization.
        ''' </summary>
        Public Shared Function Laden(mappe As Excel.Workbook, bauteil As Assembly) As List(Of Object)
            Dim laufzeit As New VstoLaufzeit2005(mappe)
            Dim elemente = bauteil.GetTypes().Where(Function(t) t.IsDefined(GetType(StartupObjectAttribute), False)).
                OrderBy(Function(t) t.GetCustomAttribute(Of StartupObjectAttribute)().Index).
                Select(Function(t) Activator.CreateInstance(t, laufzeit)).ToList()
            Dim einstiege = elemente.Cast(Of IStartup)().ToList()
            einstiege.ForEach(Sub(e) e.Initialize())
            einstiege.ForEach(Sub(e) e.InitializeDataBindings())
            einstiege.ForEach(Sub(e) e.FinishInitialization())
            Return elemente
        End Function
    End Class
End Namespace
