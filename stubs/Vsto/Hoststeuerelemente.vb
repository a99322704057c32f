' Stand-in for the host controls of the VSTO runtimes (3.0 and 2005): NamedRange (bindable),
' XmlMappedRange, ListObject, the sheet's Button and the ActionsPane, each on the Excel object its
' cookie names. Compiled into both runtime stand-ins.
Imports System.ComponentModel
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports ExcelInterop = Microsoft.Office.Interop.Excel

Namespace Microsoft.Office.Tools.Excel

    ''' <summary>What the host controls share: the Excel object they stand on, found by cookie.</summary>
    Public MustInherit Class Hoststeuerelement
        Inherits Component
        Implements ISupportInitialize

        Protected ReadOnly ItemProvider As IHostItemProvider
        Protected ReadOnly PrimaryCookie As String

        Protected Sub New(itemProvider As IHostItemProvider, primaryCookie As String)
            Me.ItemProvider = itemProvider
            Me.PrimaryCookie = primaryCookie
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A defined name of the workbook, with the events of selecting and changing its cells.</summary>
    Public Class NamedRange
        Inherits Hoststeuerelement
        Implements IBindableComponent

        ReadOnly Bereich As ExcelInterop.Range
        Dim Gewaehlt As Boolean

        Private _BindingContext As BindingContext
        Private _DataBindings As ControlBindingsCollection

        ''' <summary>Raised when the cell's value changes, so that a Binding takes the new Value2.</summary>
        Public Event Value2Changed As EventHandler

        Public Property BindingContext As BindingContext Implements IBindableComponent.BindingContext
            Get
                If _BindingContext Is Nothing Then _BindingContext = New BindingContext()
                Return _BindingContext
            End Get
            Set(value As BindingContext)
                _BindingContext = value
            End Set
        End Property

        Public ReadOnly Property DataBindings As ControlBindingsCollection Implements IBindableComponent.DataBindings
            Get
                If _DataBindings Is Nothing Then _DataBindings = New ControlBindingsCollection(Me)
                Return _DataBindings
            End Get
        End Property

        Public Event Change(Target As ExcelInterop.Range)
        Public Event Selected(Target As ExcelInterop.Range)
        Public Event Deselected(Target As ExcelInterop.Range)

        Public Sub New(itemProvider As IHostItemProvider, hostContext As IServiceProvider, primaryCookie As String, container As Object, identifier As String)
            MyBase.New(itemProvider, primaryCookie)
            Bereich = CType(itemProvider.GetHostObject(GetType(ExcelInterop.Range), primaryCookie), ExcelInterop.Range)
            AddHandler Bereich.Worksheet.SelectionChange, AddressOf Auswahl
            AddHandler Bereich.Worksheet.Change, AddressOf Aenderung
        End Sub

        Private Sub Auswahl(Target As ExcelInterop.Range)
            Dim jetzt = Bereich.Schneidet(Target)
            If jetzt Then
                Gewaehlt = True
                RaiseEvent Selected(Target)
            ElseIf Gewaehlt Then
                Gewaehlt = False
                RaiseEvent Deselected(Target)
            End If
        End Sub

        ''' <summary>A change of the cell, not made by a binding's own push, goes into the bound
        ''' data at once, as a left cell counts as validated.</summary>
        Private Sub Aenderung(Target As ExcelInterop.Range)
            If Not Bereich.Schneidet(Target) Then Return
            RaiseEvent Change(Target)
            RaiseEvent Value2Changed(Me, EventArgs.Empty)
            If Schreibend OrElse _DataBindings Is Nothing Then Return
            For Each b As Binding In _DataBindings
                b.WriteValue()
                b.BindingManagerBase?.EndCurrentEdit()
            Next
        End Sub

        Dim Schreibend As Boolean

        Public Property Value As Object
            Get
                Return Bereich.Value
            End Get
            Set(value As Object)
                Bereich.Value = value
            End Set
        End Property

        Public Property Value2 As Object
            Get
                Return Bereich.Value2
            End Get
            Set(value As Object)
                Schreibend = True
                Try
                    Bereich.Value2 = value
                Finally
                    Schreibend = False
                End Try
            End Set
        End Property

        Public ReadOnly Property Address(Optional RowAbsolute As Object = Nothing, Optional ColumnAbsolute As Object = Nothing,
                                         Optional ReferenceStyle As ExcelInterop.XlReferenceStyle = ExcelInterop.XlReferenceStyle.xlA1,
                                         Optional External As Object = Nothing, Optional RelativeTo As Object = Nothing) As String
            Get
                Return Bereich.Address(RowAbsolute, ColumnAbsolute, ReferenceStyle, External, RelativeTo)
            End Get
        End Property

        Public Function [Select]() As Object
            Return Bereich.Select()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            RemoveHandler Bereich.Worksheet.SelectionChange, AddressOf Auswahl
            RemoveHandler Bereich.Worksheet.Change, AddressOf Aenderung
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A cell mapped to an element of an XML map (cookie "map:xpath").</summary>
    Public Class XmlMappedRange
        Inherits Hoststeuerelement

        Public Sub New(itemProvider As IHostItemProvider, hostContext As IServiceProvider, primaryCookie As String, container As Object, identifier As String)
            MyBase.New(itemProvider, primaryCookie)
        End Sub
    End Class

    ''' <summary>A table of the sheet (cookie "sheet:table") that can show a DataTable.</summary>
    Public Class ListObject
        Inherits Hoststeuerelement

        ReadOnly Liste As ExcelInterop.ListObject
        Private _DataSource As Object

        Public Property AutoSetDataBoundColumnHeaders As Boolean

        Public Sub New(itemProvider As IHostItemProvider, hostContext As IServiceProvider, primaryCookie As String, container As Object, identifier As String)
            MyBase.New(itemProvider, primaryCookie)
            Liste = CType(itemProvider.GetHostObject(GetType(ExcelInterop.ListObject), primaryCookie), ExcelInterop.ListObject)
        End Sub

        ''' <summary>A DataTable: its rows go into the table's cells below the header row, which takes
        ''' the column names when AutoSetDataBoundColumnHeaders is set; a cell typed later goes back.</summary>
        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value
                Dim tabelle = CType(value, DataTable)
                Dim kopf = Liste.HeaderRowRange
                Dim neu = kopf.Worksheet.Range(kopf.Cells(1, 1), kopf.Cells(tabelle.Rows.Count + 1, tabelle.Columns.Count))
                For s = 0 To tabelle.Columns.Count - 1
                    If AutoSetDataBoundColumnHeaders Then kopf.Cells(1, s + 1).Value = tabelle.Columns(s).ColumnName
                    For z = 0 To tabelle.Rows.Count - 1
                        kopf.Cells(z + 2, s + 1).Value = tabelle.Rows(z)(s)
                    Next
                Next
                Liste.Resize(neu)
                RemoveHandler kopf.Worksheet.Change, AddressOf Aenderung
                AddHandler kopf.Worksheet.Change, AddressOf Aenderung
            End Set
        End Property

        ''' <summary>A changed cell of the list's rows goes into its row of the bound DataTable.</summary>
        Private Sub Aenderung(Target As ExcelInterop.Range)
            Dim tabelle = CType(_DataSource, DataTable)
            Dim kopf = Liste.HeaderRowRange
            For Each zelle As ExcelInterop.Range In Target
                Dim z = zelle.Row - kopf.Row - 1, s = zelle.Column - kopf.Column
                If z >= 0 AndAlso z < tabelle.Rows.Count AndAlso s >= 0 AndAlso s < tabelle.Columns.Count Then tabelle.Rows(z)(s) = If(zelle.Value, DBNull.Value)
            Next
        End Sub

        Public ReadOnly Property ListRows As ExcelInterop.ListRows
            Get
                Return Liste.ListRows
            End Get
        End Property

        Public Property ShowAutoFilter As Boolean
            Get
                Return Liste.ShowAutoFilter
            End Get
            Set(value As Boolean)
                Liste.ShowAutoFilter = value
            End Set
        End Property

        Public Property ShowTotals As Boolean
            Get
                Return Liste.ShowTotals
            End Get
            Set(value As Boolean)
                Liste.ShowTotals = value
            End Set
        End Property
    End Class
End Namespace

Namespace Microsoft.Office.Tools

    ''' <summary>The document's task pane: once it holds a control, it shows on the right of the host window.</summary>
    Public Class ActionsPane
        Inherits UserControl

        Public Sub New(itemProvider As IHostItemProvider, hostContext As IServiceProvider, primaryCookie As String, container As Object, identifier As String)
            Dock = DockStyle.Fill
            AutoScroll = True
            Dim bereich = CType(itemProvider.GetHostObject(GetType(Control), primaryCookie), Control)
            AddHandler ControlAdded, Sub() If Parent Is Nothing Then bereich.Controls.Add(Me)
        End Sub

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Excel.Controls

    ''' <summary>A button on the sheet; the host window shows it in its tool strip.</summary>
    Public Class Button
        Inherits System.Windows.Forms.Button

        Public Sub New(itemProvider As IHostItemProvider, hostContext As IServiceProvider, primaryCookie As String, extenderCookie As String, container As Object, identifier As String)
            AutoSize = True
            CType(itemProvider.GetHostObject(GetType(ToolStrip), primaryCookie), ToolStrip).Items.Add(New ToolStripControlHost(Me))
        End Sub
    End Class
End Namespace
