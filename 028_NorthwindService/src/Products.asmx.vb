' Loads products joined with their category names into a typed dataset and returns the dataset
' with its row count. The constructor builds the designer components and then replaces their
' connection string with the application setting.
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Configuration

Imports System.Data
Imports System.Data.Sql
Imports System.Data.Common

<System.Web.Services.WebService(Namespace:="http://devhost.example/webservice")> _
<WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)> _
<ToolboxItem(False)> _
Public Class Products
    Inherits System.Web.Services.WebService

    <WebMethod()> _
    Public Function GetActualData() As ActualData
        Dim DA As New ActualData
        Try
            ' The connection is opened here so that the Finally block's Close pairs with it.
            SqlConnection1.Open()
            SqlDataAdapter1.Fill(dsProducts1, "MyProducts")

            DA.intRecords = dsProducts1.MyProducts.Rows.Count

            DA.xmlInfo = dsProducts1
        Catch ex As Exception
            ' On any failure the caller gets zero records and no dataset instead of a SOAP fault.
            DA.intRecords = 0
            DA.xmlInfo = Nothing
        Finally
            ' This runs on both paths, so the connection is released even when Fill throws.
            SqlConnection1.Close()
        End Try
        Return DA
    End Function

#Region " Component Designer generated code "

    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents dsProducts1 As NorthwindService.dsProducts

    ' NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.dsProducts1 = New NorthwindService.dsProducts
        CType(Me.dsProducts1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "SELECT Products.ProductID, Products.ProductName,  Categories.CategoryName" & vbCrLf & "FROM    Products " & _
            "     INNER JOIN" & vbCrLf & "                   Categories    ON  Products.CategoryID = Catego" & _
            "ries.CategoryID"
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "Data Source=dbserver.example;Initial Catalog=Northwind;User ID=sa;Password=<pass" & _
            "word>"
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Categories", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("CategoryName", "CategoryName"), New System.Data.Common.DataColumnMapping("ProductID", "ProductID"), New System.Data.Common.DataColumnMapping("ProductName", "ProductName")})})
        '
        'dsProducts1
        '
        Me.dsProducts1.DataSetName = "dsProducts"
        Me.dsProducts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        CType(Me.dsProducts1, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

    ''' <summary>
    ''' InitializeComponent must run first because it creates SqlConnection1, and the assignment
    ''' after it overrides the designer's connection string.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add your own initialization code after the InitializeComponent() call

        SqlConnection1.ConnectionString = ConfigurationManager.AppSettings.Item("ConnectionString")
    End Sub

    ''' <summary>
    ''' Return value pairing the row count with the filled dataset.
    ''' </summary>
    Public Structure ActualData
        Dim intRecords As Integer
        Dim xmlInfo As DataSet
End Structure
End Class
