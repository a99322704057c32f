' Stand-in for Excel's "Open XML" question: how an XML file without a mode is opened.
Friend Class XmlOeffnenDialog
    Inherits Form

    ReadOnly Liste As New RadioButton() With {.Text = "Als XML-Tabelle", .Checked = True, .AutoSize = True}
    ReadOnly Flach As New RadioButton() With {.Text = "Als schreibgeschützte Arbeitsmappe", .AutoSize = True}
    ReadOnly Quelle As New RadioButton() With {.Text = "Aufgabenbereich 'XML-Quelle' verwenden", .AutoSize = True}

    Public Sub New()
        Text = "XML öffnen"
        FormBorderStyle = FormBorderStyle.FixedDialog
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK}
        Dim abbrechen As New Button() With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel}
        Dim fluss As New FlowLayoutPanel() With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False}
        fluss.Controls.AddRange({Liste, Flach, Quelle, ok, abbrechen})
        Controls.Add(fluss)
        AcceptButton = ok
        CancelButton = abbrechen
    End Sub

    Public ReadOnly Property Modus As XlXmlLoadOption
        Get
            Return If(Liste.Checked, XlXmlLoadOption.xlXmlLoadImportToList, If(Flach.Checked, XlXmlLoadOption.xlXmlLoadOpenXml, XlXmlLoadOption.xlXmlLoadMapXml))
        End Get
    End Property
End Class
