' Lets the user pick a quotation from Zitate.xml in the user profile folder and insert it, with
' its source, into the host document. Loading fills the checked list with category names. The
' refresh button queries the loaded document for quotations of the checked categories and lists
' them as Zitat objects. The insert button finds the selected quotation's source by number and
' writes both according to the host name given to the constructor.
Imports Microsoft.Office.Interop

Public Class frmZitate
    ''' <summary>
    ''' Loaded once in frmZitate_Load and afterwards only read, so changes to the file appear only
    ''' in a newly opened window.
    ''' </summary>
    Dim XDoc As New Xml.XmlDocument
    Dim AppName As String
    Dim AppObjekt As Object

    Sub New(ByVal AppName As String, ByVal AppObjekt As Object)
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Me.AppName = AppName
        Me.AppObjekt = AppObjekt
    End Sub

	Private Sub frmZitate_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		' If loading or querying fails, a message is shown and the category list is not filled.
		Dim strFilename As String = IO.Path.Combine(Environment.GetEnvironmentVariable("userprofile"), "Zitate.xml")
		Try
			XDoc.Load(strFilename)

			Dim xNodes As Xml.XmlNodeList = XDoc.SelectNodes("//Kategorien/Kategorie")
			cbKategorien.Items.Clear()
			For Each xnode As Xml.XmlNode In xNodes
				cbKategorien.Items.Add(xnode.InnerText)
			Next
		Catch ex As SystemException
			MessageBox.Show("Exception - " & ex.Message, ex.TargetSite.Name)
		End Try

		' Spruch 
		liZitate.DisplayMember = "Spruch"
	End Sub

	Private Sub cbKategorien_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles cbKategorien.ItemCheck
	End Sub

    Private Sub bnZitatUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnZitatUebernehmen.Click
        ' Because DisplayMember is Spruch, Text is the selected quotation's Spruch.
        Dim strZitat As String = liZitate.Text

        If liZitate.SelectedIndex = -1 Then
            MessageBox.Show("Bitte ein Zitat auswählen!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The number is an integer, so it needs no quoting. A quotation without a Quelle child
        ' gets an empty source.
        Dim XPath As String = "//Zitate/Zitat[@Nr='" & CType(liZitate.SelectedItem, Zitat).ZitatNr & "']"
        Dim xQuelleNode As Xml.XmlNode = XDoc.SelectSingleNode(XPath).SelectSingleNode("Quelle")
        Dim xQuelle As String = If(xQuelleNode Is Nothing, "", xQuelleNode.InnerText)

        Select Case AppName
            ' The quotation goes into the active cell and the source into the cell one row below,
            ' without moving the selection.
            Case "Excel"
                ' In aktive Zelle eintragen
                CType(AppObjekt, Microsoft.Office.Interop.Excel.Application).ActiveCell.Value2 = strZitat

                ' Eine Zeile nach unten gehen,
                CType(AppObjekt, Microsoft.Office.Interop.Excel.Application).ActiveCell.Offset(1).Value2 = xQuelle
            Case "Word"
                CType(AppObjekt, Microsoft.Office.Interop.Word.Application).Selection.TypeText(strZitat & vbCrLf)
                CType(AppObjekt, Microsoft.Office.Interop.Word.Application).Selection.TypeText(xQuelle)
            Case "Outlook"
                Dim Ol As Outlook.Application = CType(AppObjekt, Microsoft.Office.Interop.Outlook.Application)
                ' Only a mail item open in the active inspector is changed. The text is appended
                ' to its plain-text body.
                If TypeOf Ol.ActiveInspector.CurrentItem Is Microsoft.Office.Interop.Outlook.MailItem Then
                    Dim MItem As Microsoft.Office.Interop.Outlook.MailItem = CType(Ol.ActiveInspector.CurrentItem, Microsoft.Office.Interop.Outlook.MailItem)
                    MItem.Body &= strZitat & vbCrLf
                    MItem.Body &= xQuelle
                End If
            Case "PowerPoint"
                Dim oPP As PowerPoint.Application = CType(AppObjekt, PowerPoint.Application)
                If oPP.ActivePresentation IsNot Nothing Then
                    ' Adds a 200 by 32 point label at 10,10 on the last slide and puts the
                    ' quotation in it, with the source on a second line after "Quelle: ".
                    Dim oPPShape As PowerPoint.Shape = oPP.ActivePresentation.Slides(oPP.ActivePresentation.Slides.Count).Shapes.AddLabel(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, 10, 10, 200, 32)
                    oPPShape.TextFrame.TextRange.Text = strZitat & vbCrLf
                    oPPShape.TextFrame.TextRange.Text &= "Quelle: " & xQuelle
                End If
        End Select

    End Sub


    Private Sub bnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRefresh.Click
        ' With no category checked, the list is emptied and no query runs. Otherwise, trimming the
        ' trailing " or " would cut into the bare path.
        If cbKategorien.CheckedItems.Count = 0 Then
            liZitate.Items.Clear()
            Exit Sub
        End If

        ' Liste gewählter Kategorien erstellen und abfragen
        Dim XPath As String = "//Zitate/Zitat["
        ' For the checked categories Natur and O'Neil, the loop and the trim give
        ' //Zitate/Zitat[@Kategorie='Natur' or @Kategorie="O'Neil"].
        For Each item As String In cbKategorien.CheckedItems
            XPath &= "@Kategorie=" & XPathLiteral(item) & " or "
        Next
        XPath = XPath.Substring(0, XPath.Length - 4)
        XPath &= "]"
        Dim xNodes As Xml.XmlNodeList
        xNodes = XDoc.SelectNodes(XPath)
        liZitate.Items.Clear()


        For Each xnode As Xml.XmlNode In xNodes
            Dim Zit As New Zitat
            ' Each matching node needs an Nr attribute and a Spruch child. The number is kept so
            ' the insert button can find the node again.
            Dim xNr As Integer = CInt(xnode.Attributes("Nr").InnerText)
            Zit.Spruch = xnode.SelectSingleNode("Spruch").InnerText
            Zit.ZitatNr = xNr
            liZitate.Items.Add(Zit)
        Next

    End Sub

    ''' <summary>
    ''' Puts the string in single quotes if it contains none, otherwise in double quotes if it
    ''' contains none, otherwise builds it with concat, so a'b"c becomes concat('a', "'", 'b"c').
    ''' </summary>
    Private Function XPathLiteral(ByVal s As String) As String
        If Not s.Contains("'") Then Return "'" & s & "'"
        If Not s.Contains("""") Then Return """" & s & """"
        Return "concat('" & s.Replace("'", "', ""'"", '") & "')"
    End Function


End Class

''' <summary>
''' One list entry: the quotation text shown in the list and the number that links it to its Zitat
''' node.
''' </summary>
Friend Class Zitat
    Private mSpruch As String
    Private mZitatNr As Integer
    Property Spruch() As String
        Get
            Return mSpruch
        End Get
        Set(ByVal value As String)
            mSpruch = value
        End Set
    End Property
    Property ZitatNr() As Integer
        Get
            Return mZitatNr
        End Get
        Set(value As Integer)
            mZitatNr = value
        End Set
    End Property

End Class
