Imports BilderDAL

''' <summary>
''' GetKategorien returns its categories in a fixed order, so index 0 and 1 can be checked directly;
''' the ID is compared as the text "2", not as a number.
''' </summary>
Public Class BilderDALTests

    <Fact>
    Public Sub GetKategorien_LiefertNameUndIDJederKategorie()
        Dim kategorien = DAL.GetKategorien()

        Assert.Equal(3, kategorien.Count)
        Assert.Equal("Landschaften", kategorien(0).Kategorie)
        Assert.Equal("2", kategorien(1).ID)
    End Sub

    <Fact>
    Public Sub GetBilderByKatID_LiefertNurDieBilderDerKategorie()
        Dim bilder = DAL.GetBilderByKatID(1)

        Assert.Equal(3, bilder.Count)
        Assert.Equal("Sonnenuntergang", bilder(0).Titel)
        Assert.Equal("3", bilder(2).BildID)
        ' A category ID that has no pictures, such as 9, gives an empty list rather than Nothing
        ' or an exception.
        Assert.Equal(0, DAL.GetBilderByKatID(9).Count)
    End Sub

    <Fact>
    Public Sub GetBildPfad_FindetDenPfadZumTitelOderNothing()
        Dim pfad = DAL.GetBildPfad("Winter")

        Assert.Equal("Bilder\Winter.png", pfad)
        ' The stored path uses backslashes, which are turned into slashes before joining it to the
        ' assembly folder, so File.Exists finds the picture on a file system that separates with
        ' '/'.
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(GetType(DAL).Assembly.Location), pfad.Replace("\"c, "/"c))))
        Assert.Null(DAL.GetBildPfad("Unbekannt"))
    End Sub

    <Fact>
    Public Sub GetBildPfadByID_FindetDenPfadZurID()
        Assert.Equal("Bilder\Wasserlilien.png", DAL.GetBildPfadByID(5))
        Assert.Null(DAL.GetBildPfadByID(42))
    End Sub

End Class
