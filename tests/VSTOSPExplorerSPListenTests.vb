Imports System.ServiceModel
Imports System.Xml
Imports VSTO_SPExplorer.SPListen

''' <summary>
''' 025's WCF client of lists.asmx against the SharePoint stand-in, which .ci/run starts on
''' 127.0.0.1:8031: a site's lists and a list's items.
''' </summary>
Public Class VSTOSPExplorerSPListenTests

    <Fact>
    Public Sub ListsSoapClient_ListetDieListenUndDieEintraegeEinerListe()
        Dim client As New ListsSoapClient(New BasicHttpBinding(), New EndpointAddress("http://127.0.0.1:8031/websites/site1/_vti_bin/lists.asmx"))
        Dim listen = client.GetListCollection()
        Assert.Equal({"Aufgaben", "Kontakte", "Freigegebene Dokumente"}, listen.ChildNodes.Cast(Of XmlElement)().Select(Function(l) l.GetAttribute("Title")))

        Dim eintraege = client.GetListItems("Aufgaben", Nothing, Nothing, Nothing, "2", Nothing, Nothing)
        Assert.Equal({"Angebot schreiben", "Kunden anrufen"}, eintraege.GetElementsByTagName("z:row").Cast(Of XmlElement)().Select(Function(z) z.GetAttribute("ows_Title")))
    End Sub
End Class
