<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.bnDiagrammPlatzieren = New System.Windows.Forms.Button
        Me.bnBereichInListe = New System.Windows.Forms.Button
        Me.bnLiniendiagrammMitBitmap = New System.Windows.Forms.Button
        Me.bnLiniendiagrammMarkierungen = New System.Windows.Forms.Button
        Me.bnLinienDiagramm = New System.Windows.Forms.Button
        Me.bnKuchendiagramm2 = New System.Windows.Forms.Button
        Me.bnBalkendiagram1 = New System.Windows.Forms.Button
        Me.bnBildEinfuegen = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.bnZellenFormat = New System.Windows.Forms.Button
        Me.bnExcelFormel = New System.Windows.Forms.Button
        Me.bnBereichDurchsuchen = New System.Windows.Forms.Button
        Me.bnBereicheKombinieren = New System.Windows.Forms.Button
        Me.bnArrayListInRangeKopieren = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.bnTextboxShape2 = New System.Windows.Forms.Button
        Me.bnTextboxShape1 = New System.Windows.Forms.Button
        Me.bnXMLImport = New System.Windows.Forms.Button
        Me.bnCSVImport = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.bnDiagrammPlatzieren)
        Me.GroupBox3.Controls.Add(Me.bnBereichInListe)
        Me.GroupBox1.Controls.Add(Me.bnLiniendiagrammMitBitmap)
        Me.GroupBox1.Controls.Add(Me.bnLiniendiagrammMarkierungen)
        Me.GroupBox1.Controls.Add(Me.bnLinienDiagramm)
        Me.GroupBox1.Controls.Add(Me.bnKuchendiagramm2)
        Me.GroupBox1.Controls.Add(Me.bnBalkendiagram1)
        Me.GroupBox1.Location = New System.Drawing.Point(314, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(302, 243)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Chart-Beispiele"
        '
        'bnDiagrammPlatzieren
        '
        Me.bnDiagrammPlatzieren.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnDiagrammPlatzieren.Location = New System.Drawing.Point(50, 97)
        Me.bnDiagrammPlatzieren.Name = "bnDiagrammPlatzieren"
        Me.bnDiagrammPlatzieren.Size = New System.Drawing.Size(217, 29)
        Me.bnDiagrammPlatzieren.TabIndex = 17
        Me.bnDiagrammPlatzieren.Text = "Diagramm platzieren"
        Me.bnDiagrammPlatzieren.UseVisualStyleBackColor = True
        '
        'bnBereichInListe
        '
        Me.bnBereichInListe.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnBereichInListe.Location = New System.Drawing.Point(351, 95)
        Me.bnBereichInListe.Name = "bnBereichInListe"
        Me.bnBereichInListe.Size = New System.Drawing.Size(217, 30)
        Me.bnBereichInListe.TabIndex = 16
        Me.bnBereichInListe.Text = "Bereich > Liste"
        Me.bnBereichInListe.UseVisualStyleBackColor = True
        '
        'bnLiniendiagrammMitBitmap
        '
        Me.bnLiniendiagrammMitBitmap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnLiniendiagrammMitBitmap.Location = New System.Drawing.Point(50, 205)
        Me.bnLiniendiagrammMitBitmap.Name = "bnLiniendiagrammMitBitmap"
        Me.bnLiniendiagrammMitBitmap.Size = New System.Drawing.Size(217, 30)
        Me.bnLiniendiagrammMitBitmap.TabIndex = 13
        Me.bnLiniendiagrammMitBitmap.Text = "Liniendiagramm mit Bitmap"
        Me.bnLiniendiagrammMitBitmap.UseVisualStyleBackColor = True
        '
        'bnLiniendiagrammMarkierungen
        '
        Me.bnLiniendiagrammMarkierungen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnLiniendiagrammMarkierungen.Location = New System.Drawing.Point(50, 169)
        Me.bnLiniendiagrammMarkierungen.Name = "bnLiniendiagrammMarkierungen"
        Me.bnLiniendiagrammMarkierungen.Size = New System.Drawing.Size(217, 29)
        Me.bnLiniendiagrammMarkierungen.TabIndex = 12
        Me.bnLiniendiagrammMarkierungen.Text = "Liniendiagramm mit Markierungen"
        Me.bnLiniendiagrammMarkierungen.UseVisualStyleBackColor = True
        '
        'bnLinienDiagramm
        '
        Me.bnLinienDiagramm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnLinienDiagramm.Location = New System.Drawing.Point(50, 133)
        Me.bnLinienDiagramm.Name = "bnLinienDiagramm"
        Me.bnLinienDiagramm.Size = New System.Drawing.Size(217, 29)
        Me.bnLinienDiagramm.TabIndex = 8
        Me.bnLinienDiagramm.Text = "Liniendiagramm"
        Me.bnLinienDiagramm.UseVisualStyleBackColor = True
        '
        'bnKuchendiagramm2
        '
        Me.bnKuchendiagramm2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnKuchendiagramm2.Location = New System.Drawing.Point(50, 61)
        Me.bnKuchendiagramm2.Name = "bnKuchendiagramm2"
        Me.bnKuchendiagramm2.Size = New System.Drawing.Size(217, 29)
        Me.bnKuchendiagramm2.TabIndex = 7
        Me.bnKuchendiagramm2.Text = "Balkendiagramm (2)"
        Me.bnKuchendiagramm2.UseVisualStyleBackColor = True
        '
        'bnBalkendiagram1
        '
        Me.bnBalkendiagram1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnBalkendiagram1.Location = New System.Drawing.Point(50, 25)
        Me.bnBalkendiagram1.Name = "bnBalkendiagram1"
        Me.bnBalkendiagram1.Size = New System.Drawing.Size(217, 29)
        Me.bnBalkendiagram1.TabIndex = 6
        Me.bnBalkendiagram1.Text = "Balkendiagramm (1)"
        Me.bnBalkendiagram1.UseVisualStyleBackColor = True
        '
        'bnBildEinfuegen
        '
        Me.bnBildEinfuegen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnBildEinfuegen.Location = New System.Drawing.Point(15, 96)
        Me.bnBildEinfuegen.Name = "bnBildEinfuegen"
        Me.bnBildEinfuegen.Size = New System.Drawing.Size(217, 29)
        Me.bnBildEinfuegen.TabIndex = 11
        Me.bnBildEinfuegen.Text = "Bild einfügen"
        Me.bnBildEinfuegen.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.bnZellenFormat)
        Me.GroupBox2.Controls.Add(Me.bnExcelFormel)
        Me.GroupBox2.Controls.Add(Me.bnBereichDurchsuchen)
        Me.GroupBox2.Controls.Add(Me.bnBereicheKombinieren)
        Me.GroupBox2.Controls.Add(Me.bnArrayListInRangeKopieren)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 236)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Range-Beispiele"
        '
        'bnZellenFormat
        '
        Me.bnZellenFormat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnZellenFormat.Location = New System.Drawing.Point(9, 165)
        Me.bnZellenFormat.Name = "bnZellenFormat"
        Me.bnZellenFormat.Size = New System.Drawing.Size(217, 29)
        Me.bnZellenFormat.TabIndex = 8
        Me.bnZellenFormat.Text = "Zellenformat"
        Me.bnZellenFormat.UseVisualStyleBackColor = True
        '
        'bnExcelFormel
        '
        Me.bnExcelFormel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnExcelFormel.Location = New System.Drawing.Point(9, 130)
        Me.bnExcelFormel.Name = "bnExcelFormel"
        Me.bnExcelFormel.Size = New System.Drawing.Size(217, 29)
        Me.bnExcelFormel.TabIndex = 7
        Me.bnExcelFormel.Text = "Excel-Formel"
        Me.bnExcelFormel.UseVisualStyleBackColor = True
        '
        'bnBereichDurchsuchen
        '
        Me.bnBereichDurchsuchen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnBereichDurchsuchen.Location = New System.Drawing.Point(9, 95)
        Me.bnBereichDurchsuchen.Name = "bnBereichDurchsuchen"
        Me.bnBereichDurchsuchen.Size = New System.Drawing.Size(216, 29)
        Me.bnBereichDurchsuchen.TabIndex = 6
        Me.bnBereichDurchsuchen.Text = "Bereich durchsuchen"
        Me.bnBereichDurchsuchen.UseVisualStyleBackColor = True
        '
        'bnBereicheKombinieren
        '
        Me.bnBereicheKombinieren.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnBereicheKombinieren.Location = New System.Drawing.Point(9, 60)
        Me.bnBereicheKombinieren.Name = "bnBereicheKombinieren"
        Me.bnBereicheKombinieren.Size = New System.Drawing.Size(216, 29)
        Me.bnBereicheKombinieren.TabIndex = 5
        Me.bnBereicheKombinieren.Text = "Bereiche kombinieren"
        Me.bnBereicheKombinieren.UseVisualStyleBackColor = True
        '
        'bnArrayListInRangeKopieren
        '
        Me.bnArrayListInRangeKopieren.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnArrayListInRangeKopieren.Location = New System.Drawing.Point(8, 24)
        Me.bnArrayListInRangeKopieren.Name = "bnArrayListInRangeKopieren"
        Me.bnArrayListInRangeKopieren.Size = New System.Drawing.Size(217, 29)
        Me.bnArrayListInRangeKopieren.TabIndex = 4
        Me.bnArrayListInRangeKopieren.Text = "ArrayListInRangeKopieren"
        Me.bnArrayListInRangeKopieren.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.bnTextboxShape2)
        Me.GroupBox3.Controls.Add(Me.bnTextboxShape1)
        Me.GroupBox3.Controls.Add(Me.bnXMLImport)
        Me.GroupBox3.Controls.Add(Me.bnCSVImport)
        Me.GroupBox3.Controls.Add(Me.bnBildEinfuegen)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 254)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(603, 160)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sonstiges"
        '
        'bnTextboxShape2
        '
        Me.bnTextboxShape2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnTextboxShape2.Location = New System.Drawing.Point(351, 59)
        Me.bnTextboxShape2.Name = "bnTextboxShape2"
        Me.bnTextboxShape2.Size = New System.Drawing.Size(217, 29)
        Me.bnTextboxShape2.TabIndex = 19
        Me.bnTextboxShape2.Text = "Textbox als Shape (2)"
        Me.bnTextboxShape2.UseVisualStyleBackColor = True
        '
        'bnTextboxShape1
        '
        Me.bnTextboxShape1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnTextboxShape1.Location = New System.Drawing.Point(351, 24)
        Me.bnTextboxShape1.Name = "bnTextboxShape1"
        Me.bnTextboxShape1.Size = New System.Drawing.Size(217, 29)
        Me.bnTextboxShape1.TabIndex = 18
        Me.bnTextboxShape1.Text = "Textbox als Shape (1)"
        Me.bnTextboxShape1.UseVisualStyleBackColor = True
        '
        'bnXMLImport
        '
        Me.bnXMLImport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnXMLImport.Location = New System.Drawing.Point(15, 60)
        Me.bnXMLImport.Name = "bnXMLImport"
        Me.bnXMLImport.Size = New System.Drawing.Size(217, 30)
        Me.bnXMLImport.TabIndex = 17
        Me.bnXMLImport.Text = "XML-Import"
        Me.bnXMLImport.UseVisualStyleBackColor = True
        '
        'bnCSVImport
        '
        Me.bnCSVImport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnCSVImport.Location = New System.Drawing.Point(15, 24)
        Me.bnCSVImport.Name = "bnCSVImport"
        Me.bnCSVImport.Size = New System.Drawing.Size(217, 30)
        Me.bnCSVImport.TabIndex = 16
        Me.bnCSVImport.Text = "CSV-Import"
        Me.bnCSVImport.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 436)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "Kapitel  6 - Automatisierungsbeispiele"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bnBalkendiagram1 As System.Windows.Forms.Button
    Friend WithEvents bnKuchendiagramm2 As System.Windows.Forms.Button
    Friend WithEvents bnLinienDiagramm As System.Windows.Forms.Button
    Friend WithEvents bnBildEinfuegen As System.Windows.Forms.Button
    Friend WithEvents bnLiniendiagrammMarkierungen As System.Windows.Forms.Button
    Friend WithEvents bnLiniendiagrammMitBitmap As System.Windows.Forms.Button
    Friend WithEvents bnBereichInListe As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents bnZellenFormat As System.Windows.Forms.Button
    Friend WithEvents bnExcelFormel As System.Windows.Forms.Button
    Friend WithEvents bnBereichDurchsuchen As System.Windows.Forms.Button
    Friend WithEvents bnBereicheKombinieren As System.Windows.Forms.Button
    Friend WithEvents bnArrayListInRangeKopieren As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents bnXMLImport As System.Windows.Forms.Button
    Friend WithEvents bnCSVImport As System.Windows.Forms.Button
    Friend WithEvents bnTextboxShape2 As System.Windows.Forms.Button
    Friend WithEvents bnTextboxShape1 As System.Windows.Forms.Button
    Friend WithEvents bnDiagrammPlatzieren As System.Windows.Forms.Button

End Class
