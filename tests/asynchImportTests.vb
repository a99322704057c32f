Imports asynchImport

Public Class asynchImportTests

    <Fact>
    Public Sub ReadXml_LiestDenAccessExportInDieTypisiertenTabellen()
        Dim ds As New NewDataSet()
        ' Products.xml lies next to the assembly and fills the typed tables.
        ds.ReadXml(Path.Combine(Path.GetDirectoryName(GetType(NewDataSet).Assembly.Location), "Products.xml"))

        Assert.Equal(1, ds.dataroot.Count)
        Assert.Equal(New Date(2008, 3, 14, 10, 21, 42), ds.dataroot(0).generated)
        Assert.Equal(3, ds.dataroot(0).Getdbo_ProductsRows().Length)
        Dim gumbo = ds.dbo_Products(2)
        Assert.Equal("Chef Anton's Gumbo Mix", gumbo.ProductName)
        ' UnitPrice is compared as an exact value.
        Assert.Equal(21.35, gumbo.UnitPrice)
        Assert.True(gumbo.Discontinued)
        Assert.False(ds.dbo_Products(0).Discontinued)
    End Sub

End Class
