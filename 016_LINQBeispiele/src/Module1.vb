''' <summary>
''' Builds small in-memory lists of books and authors and runs several LINQ queries over them,
''' printing each result to the console in its own colour. InitDaten must run before any query,
''' because the queries read the shared module-level lists Buecher and Autoren. Books link to
''' authors through matching AutorID values. Main filters by publication year, joins books to
''' authors, sums prices and finds the author of the most expensive book, then waits for Enter.
''' </summary>
Module Module1

    ''' <summary>
    ''' Both lists start empty and are filled only by InitDaten; without that call every query below
    ''' would print nothing.
    ''' </summary>
    Dim Buecher As New List(Of Buch)
    Dim Autoren As New List(Of Autor)

    Sub Main()
        InitDaten()

        ' The query is deferred and runs in the For Each below; with the sample data it yields the
        ' three 2007 books priced 10, 40 and 125.
        Dim Neueste = From B In Buecher _
                      Where B.ErschJahr = 2007 _
                      Select B

        Console.ForegroundColor = ConsoleColor.Green
        Console.WriteLine("2007-Bücher:")
        For Each b In Neueste
            Console.WriteLine("Titel: {0}, Preis: {1}", b.Titel, b.Preis)
        Next b


        'Und wer hat sie geschrieben?
        Console.ForegroundColor = ConsoleColor.Magenta
        Console.WriteLine("2007-Autoren:")


        ' The join yields one author per matching 2007 book, so an author with two 2007 books
        ' would be printed twice; here Otto, Pia and Guido each appear once.
        Dim AutorenNeueBuecher = From B In Buecher _
                                 Join A In Autoren _
                                        On B.AutorID Equals A.AutorID _
                                        Where B.ErschJahr = 2007 _
                                        Select A

        For Each a In AutorenNeueBuecher
            Console.WriteLine("Autor: {0}", a.Name)
        Next

        ' Anderes Beispiel: Summe aller 2008-Bücher
        Console.ForegroundColor = ConsoleColor.Gray
        ' Aggregate runs at once rather than deferred; the 2008 books cost 20 + 30, so Summe is
        ' 50, typed Single like Preis.
        Dim Summe = Aggregate B In Buecher _
                Where B.ErschJahr = 2008 _
                Into Sum(B.Preis)
        Console.WriteLine("Alle 2008er-Bücher kosten: " & Summe)

        'Wer ist der teuerste Autor?
        Dim TeuersterAutor = ( _
            From B In Buecher _
            Join A In Autoren _
                On B.AutorID Equals A.AutorID _
                Where B.Preis = _
                    ( _
                        From B1 In Buecher _
                        Select B1.Preis _
                    ).Max _
            Select A.Name _
        ).First

        ' TeuersterAutor keeps books whose price equals the overall maximum, 125, and so yields
        ' Guido Dauerwelle; Max and First both throw on an empty sequence.
        Console.WriteLine("Der teuerste Autor: " & TeuersterAutor)
        ' Keeps the console window open until Enter is pressed.
        Console.ReadLine()
    End Sub

    '
    ' Erstellen einiger Beispieldaten.
    '
    Sub InitDaten()
        'Bücher:
        Buecher.Add(New Buch() With { _
                                .AutorID = 1, _
                                 .ErschJahr = 2007, _
                                 .Preis = 10, _
                                 .Titel = "Alles über VB9" _
                            })

        ' Each AutorID must match an Autor entry, or the join silently drops the book.
        Buecher.Add(New Buch() With { _
                                .AutorID = 1, _
                                 .ErschJahr = 2008, _
                                 .Preis = 20, _
                                 .Titel = "VB9-Geheimnisse" _
                            })

        Buecher.Add(New Buch() With { _
                                .AutorID = 2, _
                                 .ErschJahr = 2008, _
                                 .Preis = 30, _
                                 .Titel = "Der große Bluff - VB9" _
                            })

        Buecher.Add(New Buch() With { _
                                .AutorID = 2, _
                                 .ErschJahr = 2007, _
                                 .Preis = 40, _
                                 .Titel = "C# als Offenbarung" _
                            })

        Buecher.Add(New Buch() With { _
                                .AutorID = 3, _
                                 .ErschJahr = 2007, _
                                 .Preis = 125, _
                                 .Titel = "VB als die neue Mitte" _
                            })
        'Autoren:
        Autoren.Add(New Autor() With { _
                                .AutorID = 1, _
                                 .Name = "Otto Optimist" _
                            })

        Autoren.Add(New Autor() With { _
                                .AutorID = 2, _
                                 .Name = "Dr. Pia Pessimist" _
                            })

        Autoren.Add(New Autor() With { _
                                .AutorID = 3, _
                                 .Name = "Guido Dauerwelle" _
                            })

    End Sub

End Module

Class Buch
    Friend Titel As String
    Friend ErschJahr As Integer
    Friend Preis As Single
    Friend AutorID As Integer
End Class

''' <summary>
''' AutorID is the join key; duplicate IDs would multiply joined rows.
''' </summary>
Class Autor
    Friend AutorID As Integer
    Friend Name As String
End Class
