''' <summary>
''' Starts the program in the assembly that holds LINQBeispiele.Module1, passing vbLf, and checks
''' its output: expected titles with prices, an author, a sum and the dearest author appear, and a
''' title the queries filter out does not.
''' </summary>
Public Class LINQBeispieleTests

    <Fact>
    Public Sub Main_GibtDieErgebnisseDerVierAbfragenAus()
        Dim ausgabe = Starte(GetType(LINQBeispiele.Module1).Assembly.Location, vbLf)

        Assert.Contains("Titel: Alles über VB9, Preis: 10", ausgabe)
        Assert.Contains("Titel: VB als die neue Mitte, Preis: 125", ausgabe)
        Assert.DoesNotContain("VB9-Geheimnisse", ausgabe)
        Assert.Contains("Autor: Dr. Pia Pessimist", ausgabe)
        Assert.Contains("Alle 2008er-Bücher kosten: 50", ausgabe)
        Assert.Contains("Der teuerste Autor: Guido Dauerwelle", ausgabe)
    End Sub

End Class
