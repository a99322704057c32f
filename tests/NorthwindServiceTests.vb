Imports System.Data
Imports VSTOClient.localhost

''' <summary>
''' 028's web service in the ASP.NET host stand-in, which .ci/run starts on 127.0.0.1:8028 over the
''' SQL Server stand-in, called through 023's proxy.
''' </summary>
Public Class NorthwindServiceTests

    Private Shared Function Dienst() As Products
        Return New Products() With {.Url = "http://127.0.0.1:8028/Products.asmx"}
    End Function

    <Fact>
    Public Sub GetActualData_LiefertDieProdukteMitIhrerKategorie()
        Dim daten = Dienst().GetActualData()

        Assert.Equal(5, daten.intRecords)
        Dim zeilen = daten.xmlInfo.Tables("MyProducts").Rows.Cast(Of DataRow)()
        Assert.Equal(daten.intRecords, zeilen.Count())
        Assert.Equal("Condiments", zeilen.Single(Function(r) CInt(r("ProductID")) = 3)("CategoryName"))
    End Sub

    <Fact>
    Public Sub Testformular_RuftDieMethodeAufUndZeigtDieProdukte()
        Using browser As New Net.WebClient()
            ' The test form of the service's browser page calls the method at the URL it names.
            Dim seite = browser.DownloadString("http://127.0.0.1:8028/Products.asmx?page=op&tab=test&op=GetActualData&bnd=ProductsSoap&ext=testform")
            Dim adresse = Text.RegularExpressions.Regex.Match(seite, "getXML \(""GET"", ""([^""]+)""").Groups(1).Value
            Assert.Equal("http://127.0.0.1:8028/Products.asmx/GetActualData", adresse)
            Assert.Contains("<intRecords>5</intRecords>", browser.DownloadString(adresse))
        End Using
    End Sub

    <Fact>
    Public Sub GetActualDataAsync_MeldetDasErgebnisMitDemEreignis()
        Dim proxy = Dienst()
        Dim fertig As New Threading.ManualResetEvent(False)
        Dim ergebnis As ActualData = Nothing
        AddHandler proxy.GetActualDataCompleted, Sub(s, e)
                                                      ergebnis = e.Result
                                                      fertig.Set()
                                                  End Sub

        proxy.GetActualDataAsync()

        Assert.True(fertig.WaitOne(30000))
        Assert.Equal(5, ergebnis.intRecords)
    End Sub

End Class
