Imports VSTOBindungBeispiel.NwDsTableAdapters

''' <summary>The Products table adapter against the SQL Server stand-in (Northwind, attached as a user instance).</summary>
Public Class VSTOBindungBeispielTests

    ''' <summary>
    ''' Reads the Products table twice: GetData returns a new table, and Fill loads an empty typed
    ''' table. Fill returns the number of rows it added, so that number must equal GetData's row
    ''' count.
    ''' </summary>
    <Fact>
    Public Sub GetDataUndFill_LiefernAlleProdukteTypisiert()
        Dim adapter As New ProductsTableAdapter()
        Dim tabelle = adapter.GetData()
        Dim gefuellt As New NwDs.ProductsDataTable()

        Assert.Equal(tabelle.Count, adapter.Fill(gefuellt))
        ' Single throws if no row or more than one row has ProductID 1, so the lookup itself also
        ' checks that the key is unique.
        Dim chai = tabelle.Single(Function(p) p.ProductID = 1)
        Assert.Equal("Chai", chai.ProductName)
        Assert.Equal(18D, chai.UnitPrice)
        ' UnitsInStock is a Short column, so the expected value is cast to Short; otherwise
        ' Assert.Equal would compare an Integer with a Short.
        Assert.Equal(CShort(39), chai.UnitsInStock)
        Assert.True(tabelle.Single(Function(p) p.ProductID = 5).Discontinued)
    End Sub

    <Fact>
    Public Sub GetProducts_LiefertNurDieDesLieferanten()
        Dim produkte = New ProductsTableAdapter().GetProducts(2)

        Assert.NotEmpty(produkte)
        Assert.All(produkte, Sub(p) Assert.Equal(2, p.SupplierID))
    End Sub

    <Fact>
    Public Sub InsertUpdateDelete_SchreibenInDieDatenbank()
        Dim adapter As New ProductsTableAdapter()
        ' The random eight-character suffix keeps the name unique on every run, so each later
        ' Single lookup finds exactly this inserted row.
        Dim name = "Test " & Guid.NewGuid().ToString("N").Substring(0, 8)

        ' Insert takes the name, price, stock, discontinued flag and supplier, and returns the
        ' number of affected rows.
        Assert.Equal(1, adapter.Insert(name, 12.5D, 7S, False, 1))
        Dim neu = adapter.GetData().Single(Function(p) p.ProductName = name)
        Assert.Equal(12.5D, neu.UnitPrice)

        neu.UnitsInStock = 3S
        Assert.Equal(1, adapter.Update(neu))
        Assert.Equal(CShort(3), adapter.GetData().Single(Function(p) p.ProductName = name).UnitsInStock)
        ' Optimistic concurrency: the old values no longer match, so nothing is deleted.
        Assert.Equal(0, adapter.Delete(neu.ProductID, name, 12.5D, 7S, False, 1))
        ' With the current stock of 3 as the old value, the comparison matches and exactly one row
        ' goes.
        Assert.Equal(1, adapter.Delete(neu.ProductID, name, 12.5D, 3S, False, 1))
        Assert.DoesNotContain(adapter.GetData(), Function(p) p.ProductName = name)
    End Sub

    <Fact>
    Public Sub UpdateDataSet_FuegtNeueZeilenEinUndHoltDieIdentitaet()
        Dim adapter As New ProductsTableAdapter()
        Dim ds As New NwDs()
        adapter.Fill(ds.Products)
        Dim zeile = ds.Products.NewProductsRow()
        zeile.ProductName = "Test " & Guid.NewGuid().ToString("N").Substring(0, 8)
        zeile.Discontinued = False
        ds.Products.Rows.Add(zeile)

        ' Only the added row is pending, so one row is affected; afterwards the row holds the
        ' identity the database assigned (above 5) and counts as Unchanged again.
        Assert.Equal(1, adapter.Update(ds))
        Assert.True(zeile.ProductID > 5)
        Assert.Equal(Data.DataRowState.Unchanged, zeile.RowState)
    End Sub

End Class
