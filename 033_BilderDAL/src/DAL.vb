''' <summary>
''' Loads picture data from an XML file embedded in the assembly and answers lookups on it: the
''' category list, the pictures in one category, and a picture's path looked up by title or by ID.
''' Every public method calls ReadXml again and queries a fresh document, so no state is kept
''' between calls. Lists come back as anonymous objects, and paths come back as strings or Nothing.
''' </summary>
Public Class DAL

    Private Shared Function ReadXml() As XDocument
        Dim Asm As System.Reflection.Assembly
        Dim stream As System.IO.Stream
        Dim XML As XDocument

        Asm = System.Reflection.Assembly.GetExecutingAssembly()

        Try

            ' The name must match the embedded resource exactly. Otherwise no stream is found, and
            ' the failure is caught below.
            stream = Asm.GetManifestResourceStream("BilderDAL.Bilddaten.xml")

            Using stream
                Using reader As New System.IO.StreamReader(stream)
                    XML = XDocument.Load(reader)
                End Using
            End Using

            Return XML

        Catch ex As SystemException

            ' Any SystemException raised while reading or parsing ends up as this one generic
            ' exception.
            Throw New SystemException("Fehler in ReadXml - XML konnte aus Ressource nicht gelesen werden.")

        End Try

    End Function

    Public Shared Function GetKategorien()

        Dim XmlKat As XDocument

        ' XML lesen
        XmlKat = ReadXml()

        ' Titel (Kategorie) und ID der Kategorien auslesen
        Dim Kategorien = From K In XmlKat.Elements("BilderDaten").Elements("Kategorien").Elements("Kategorie")
                         Select New With {.Kategorie = K.Value, .ID = K.Attribute("ID").Value}

        ' The return type is undeclared, so callers receive the list as Object.
        Return Kategorien.ToList

    End Function

    Public Shared Function GetBilderByKatID(ByVal KatID As Integer)

        Dim XMLBilder As XDocument

        ' XML lesen
        XMLBilder = ReadXml()

        ' Comparing the string attribute with an Integer makes VB convert the values, so an
        ' attribute of "3" matches a KatID of 3.
        Dim Bilder = From B In XMLBilder.Elements("BilderDaten").Elements("BilderListe").Elements("Bild")
                     Where B.Attribute("KategorieID").Value = KatID
                     Select New With {.Titel = B.Element("Titel").Value, .BildID = B.Attribute("BildID").Value}

        Return Bilder.ToList

    End Function

    ''' <summary>
    ''' SingleOrDefault throws if two pictures share the same title.
    ''' </summary>
    Public Shared Function GetBildPfad(ByVal BildTitel As String) As String

        Dim XMLBilder As XDocument
        Dim Bilder As IEnumerable(Of String)

        ' XML lesen
        XMLBilder = ReadXml()

        ' Pfad zum Bild ermitteln und in Bilder speichern
        Bilder = From B In XMLBilder.Elements("BilderDaten").Elements("BilderListe").Elements("Bild")
                 Where B.Element("Titel").Value = BildTitel
                 Select B.Element("BildPfad").Value

        ' Bildpfadstring zurückgeben (oder Nothing wenn nichts vorhanden ist)
        Return Bilder.SingleOrDefault

    End Function

    ''' <summary>
    ''' If the same BildID appears twice, SingleOrDefault throws.
    ''' </summary>
    Public Shared Function GetBildPfadByID(ByVal BildID As Integer) As String

        Dim XMLBilder As XDocument
        Dim Bilder As IEnumerable(Of String)

        ' XML lesen
        XMLBilder = ReadXml()

        ' Pfad zum Bild ermitteln und in Bilder speichern
        Bilder = From B In XMLBilder.Elements("BilderDaten").Elements("BilderListe").Elements("Bild")
                 Where B.Attribute("BildID").Value = BildID
                 Select B.Element("BildPfad").Value

        ' Bildpfadstring zurückgeben (oder Nothing wenn nichts vorhanden ist)
        Return Bilder.SingleOrDefault

    End Function

End Class
