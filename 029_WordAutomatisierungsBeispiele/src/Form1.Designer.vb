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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.bnFeldInTabelleAnlegen = New System.Windows.Forms.Button
        Me.bnTastaturBelegungAnzeigen = New System.Windows.Forms.Button
        Me.bnAlleZeilenHervorheben = New System.Windows.Forms.Button
        Me.bnSpaltenFormelEinfuegen = New System.Windows.Forms.Button
        Me.bnBMPGrafikenEinfuegen = New System.Windows.Forms.Button
        Me.bnVerknuepfteGrafikenAuflisten = New System.Windows.Forms.Button
        Me.bnTabelleAnlegen = New System.Windows.Forms.Button
        Me.bnEigeneBilderInTabelle = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.bnTextmarkeAnlegen = New System.Windows.Forms.Button
        Me.bnSuchenErsetzen = New System.Windows.Forms.Button
        Me.bnWdSuche = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.ZeichenFormateAuflisten = New System.Windows.Forms.Button
        Me.bnAnzahlSaetzeMitKleinbuchstaben = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.bnFussnotenKopieren = New System.Windows.Forms.Button
        Me.bnKopfFusszeilenErstellen = New System.Windows.Forms.Button
        Me.bnSeriendruck = New System.Windows.Forms.Button
        Me.bnFontDialogAnzeigen = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox1.Controls.Add(Me.bnSeriendruck)
        Me.GroupBox1.Controls.Add(Me.bnAnzahlSaetzeMitKleinbuchstaben)
        Me.GroupBox1.Controls.Add(Me.bnVerknuepfteGrafikenAuflisten)
        Me.GroupBox1.Controls.Add(Me.bnBMPGrafikenEinfuegen)
        Me.GroupBox1.Controls.Add(Me.bnAlleZeilenHervorheben)
        Me.GroupBox1.Controls.Add(Me.bnTastaturBelegungAnzeigen)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(278, 274)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Allgemein"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox2.Controls.Add(Me.bnEigeneBilderInTabelle)
        Me.GroupBox2.Controls.Add(Me.bnTabelleAnlegen)
        Me.GroupBox2.Controls.Add(Me.bnSpaltenFormelEinfuegen)
        Me.GroupBox2.Controls.Add(Me.bnFeldInTabelleAnlegen)
        Me.GroupBox2.Location = New System.Drawing.Point(308, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(249, 210)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tabellen"
        '
        'bnFeldInTabelleAnlegen
        '
        Me.bnFeldInTabelleAnlegen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFeldInTabelleAnlegen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnFeldInTabelleAnlegen.FlatAppearance.BorderSize = 2
        Me.bnFeldInTabelleAnlegen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFeldInTabelleAnlegen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFeldInTabelleAnlegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnFeldInTabelleAnlegen.Location = New System.Drawing.Point(6, 60)
        Me.bnFeldInTabelleAnlegen.Name = "bnFeldInTabelleAnlegen"
        Me.bnFeldInTabelleAnlegen.Size = New System.Drawing.Size(212, 33)
        Me.bnFeldInTabelleAnlegen.TabIndex = 0
        Me.bnFeldInTabelleAnlegen.Text = "Feld in Tabelle anlegen"
        Me.bnFeldInTabelleAnlegen.UseVisualStyleBackColor = False
        '
        'bnTastaturBelegungAnzeigen
        '
        Me.bnTastaturBelegungAnzeigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTastaturBelegungAnzeigen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnTastaturBelegungAnzeigen.FlatAppearance.BorderSize = 2
        Me.bnTastaturBelegungAnzeigen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTastaturBelegungAnzeigen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTastaturBelegungAnzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnTastaturBelegungAnzeigen.Location = New System.Drawing.Point(6, 25)
        Me.bnTastaturBelegungAnzeigen.Name = "bnTastaturBelegungAnzeigen"
        Me.bnTastaturBelegungAnzeigen.Size = New System.Drawing.Size(245, 33)
        Me.bnTastaturBelegungAnzeigen.TabIndex = 2
        Me.bnTastaturBelegungAnzeigen.Text = "Tastaturbelegung anzeigen"
        Me.bnTastaturBelegungAnzeigen.UseVisualStyleBackColor = False
        '
        'bnAlleZeilenHervorheben
        '
        Me.bnAlleZeilenHervorheben.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAlleZeilenHervorheben.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnAlleZeilenHervorheben.FlatAppearance.BorderSize = 2
        Me.bnAlleZeilenHervorheben.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAlleZeilenHervorheben.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAlleZeilenHervorheben.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnAlleZeilenHervorheben.Location = New System.Drawing.Point(6, 64)
        Me.bnAlleZeilenHervorheben.Name = "bnAlleZeilenHervorheben"
        Me.bnAlleZeilenHervorheben.Size = New System.Drawing.Size(245, 33)
        Me.bnAlleZeilenHervorheben.TabIndex = 3
        Me.bnAlleZeilenHervorheben.Text = "Alle Zeilen hervorheben"
        Me.bnAlleZeilenHervorheben.UseVisualStyleBackColor = False
        '
        'bnSpaltenFormelEinfuegen
        '
        Me.bnSpaltenFormelEinfuegen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSpaltenFormelEinfuegen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnSpaltenFormelEinfuegen.FlatAppearance.BorderSize = 2
        Me.bnSpaltenFormelEinfuegen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSpaltenFormelEinfuegen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSpaltenFormelEinfuegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnSpaltenFormelEinfuegen.Location = New System.Drawing.Point(6, 99)
        Me.bnSpaltenFormelEinfuegen.Name = "bnSpaltenFormelEinfuegen"
        Me.bnSpaltenFormelEinfuegen.Size = New System.Drawing.Size(212, 33)
        Me.bnSpaltenFormelEinfuegen.TabIndex = 1
        Me.bnSpaltenFormelEinfuegen.Text = "Spaltenformel einfügen"
        Me.bnSpaltenFormelEinfuegen.UseVisualStyleBackColor = False
        '
        'bnBMPGrafikenEinfuegen
        '
        Me.bnBMPGrafikenEinfuegen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnBMPGrafikenEinfuegen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnBMPGrafikenEinfuegen.FlatAppearance.BorderSize = 2
        Me.bnBMPGrafikenEinfuegen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnBMPGrafikenEinfuegen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnBMPGrafikenEinfuegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnBMPGrafikenEinfuegen.Location = New System.Drawing.Point(6, 103)
        Me.bnBMPGrafikenEinfuegen.Name = "bnBMPGrafikenEinfuegen"
        Me.bnBMPGrafikenEinfuegen.Size = New System.Drawing.Size(245, 33)
        Me.bnBMPGrafikenEinfuegen.TabIndex = 4
        Me.bnBMPGrafikenEinfuegen.Text = "Bmp-Grafiken einfügen"
        Me.bnBMPGrafikenEinfuegen.UseVisualStyleBackColor = False
        '
        'bnVerknuepfteGrafikenAuflisten
        '
        Me.bnVerknuepfteGrafikenAuflisten.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnVerknuepfteGrafikenAuflisten.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnVerknuepfteGrafikenAuflisten.FlatAppearance.BorderSize = 2
        Me.bnVerknuepfteGrafikenAuflisten.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnVerknuepfteGrafikenAuflisten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnVerknuepfteGrafikenAuflisten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnVerknuepfteGrafikenAuflisten.Location = New System.Drawing.Point(6, 142)
        Me.bnVerknuepfteGrafikenAuflisten.Name = "bnVerknuepfteGrafikenAuflisten"
        Me.bnVerknuepfteGrafikenAuflisten.Size = New System.Drawing.Size(245, 33)
        Me.bnVerknuepfteGrafikenAuflisten.TabIndex = 5
        Me.bnVerknuepfteGrafikenAuflisten.Text = "Verknüpfte Grafiken auflisten"
        Me.bnVerknuepfteGrafikenAuflisten.UseVisualStyleBackColor = False
        '
        'bnTabelleAnlegen
        '
        Me.bnTabelleAnlegen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTabelleAnlegen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnTabelleAnlegen.FlatAppearance.BorderSize = 2
        Me.bnTabelleAnlegen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTabelleAnlegen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTabelleAnlegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnTabelleAnlegen.Location = New System.Drawing.Point(6, 21)
        Me.bnTabelleAnlegen.Name = "bnTabelleAnlegen"
        Me.bnTabelleAnlegen.Size = New System.Drawing.Size(212, 33)
        Me.bnTabelleAnlegen.TabIndex = 2
        Me.bnTabelleAnlegen.Text = "Tabelle anlegen"
        Me.bnTabelleAnlegen.UseVisualStyleBackColor = False
        '
        'bnEigeneBilderInTabelle
        '
        Me.bnEigeneBilderInTabelle.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnEigeneBilderInTabelle.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnEigeneBilderInTabelle.FlatAppearance.BorderSize = 2
        Me.bnEigeneBilderInTabelle.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnEigeneBilderInTabelle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnEigeneBilderInTabelle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnEigeneBilderInTabelle.Location = New System.Drawing.Point(6, 138)
        Me.bnEigeneBilderInTabelle.Name = "bnEigeneBilderInTabelle"
        Me.bnEigeneBilderInTabelle.Size = New System.Drawing.Size(212, 33)
        Me.bnEigeneBilderInTabelle.TabIndex = 3
        Me.bnEigeneBilderInTabelle.Text = "Eigene Bilder in Tabelle"
        Me.bnEigeneBilderInTabelle.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox3.Controls.Add(Me.bnWdSuche)
        Me.GroupBox3.Controls.Add(Me.bnSuchenErsetzen)
        Me.GroupBox3.Controls.Add(Me.bnTextmarkeAnlegen)
        Me.GroupBox3.Location = New System.Drawing.Point(308, 228)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(249, 178)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Text"
        '
        'bnTextmarkeAnlegen
        '
        Me.bnTextmarkeAnlegen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTextmarkeAnlegen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnTextmarkeAnlegen.FlatAppearance.BorderSize = 2
        Me.bnTextmarkeAnlegen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTextmarkeAnlegen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnTextmarkeAnlegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnTextmarkeAnlegen.Location = New System.Drawing.Point(18, 25)
        Me.bnTextmarkeAnlegen.Name = "bnTextmarkeAnlegen"
        Me.bnTextmarkeAnlegen.Size = New System.Drawing.Size(204, 33)
        Me.bnTextmarkeAnlegen.TabIndex = 1
        Me.bnTextmarkeAnlegen.Text = "Textmarke anlegen"
        Me.bnTextmarkeAnlegen.UseVisualStyleBackColor = False
        '
        'bnSuchenErsetzen
        '
        Me.bnSuchenErsetzen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSuchenErsetzen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnSuchenErsetzen.FlatAppearance.BorderSize = 2
        Me.bnSuchenErsetzen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSuchenErsetzen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSuchenErsetzen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnSuchenErsetzen.Location = New System.Drawing.Point(18, 103)
        Me.bnSuchenErsetzen.Name = "bnSuchenErsetzen"
        Me.bnSuchenErsetzen.Size = New System.Drawing.Size(204, 33)
        Me.bnSuchenErsetzen.TabIndex = 3
        Me.bnSuchenErsetzen.Text = "Suchen und Ersetzen"
        Me.bnSuchenErsetzen.UseVisualStyleBackColor = False
        '
        'bnWdSuche
        '
        Me.bnWdSuche.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnWdSuche.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnWdSuche.FlatAppearance.BorderSize = 2
        Me.bnWdSuche.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnWdSuche.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnWdSuche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnWdSuche.Location = New System.Drawing.Point(18, 64)
        Me.bnWdSuche.Name = "bnWdSuche"
        Me.bnWdSuche.Size = New System.Drawing.Size(204, 33)
        Me.bnWdSuche.TabIndex = 4
        Me.bnWdSuche.Text = "Suche"
        Me.bnWdSuche.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox4.Controls.Add(Me.bnFontDialogAnzeigen)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.ZeichenFormateAuflisten)
        Me.GroupBox4.Location = New System.Drawing.Point(563, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(245, 210)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Formatierung"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderSize = 2
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(18, 64)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(204, 33)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "U3 unterstreichen"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ZeichenFormateAuflisten
        '
        Me.ZeichenFormateAuflisten.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ZeichenFormateAuflisten.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ZeichenFormateAuflisten.FlatAppearance.BorderSize = 2
        Me.ZeichenFormateAuflisten.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ZeichenFormateAuflisten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ZeichenFormateAuflisten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ZeichenFormateAuflisten.Location = New System.Drawing.Point(18, 25)
        Me.ZeichenFormateAuflisten.Name = "ZeichenFormateAuflisten"
        Me.ZeichenFormateAuflisten.Size = New System.Drawing.Size(204, 33)
        Me.ZeichenFormateAuflisten.TabIndex = 1
        Me.ZeichenFormateAuflisten.Text = "Zeichenformate auflisten"
        Me.ZeichenFormateAuflisten.UseVisualStyleBackColor = False
        '
        'bnAnzahlSaetzeMitKleinbuchstaben
        '
        Me.bnAnzahlSaetzeMitKleinbuchstaben.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAnzahlSaetzeMitKleinbuchstaben.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnAnzahlSaetzeMitKleinbuchstaben.FlatAppearance.BorderSize = 2
        Me.bnAnzahlSaetzeMitKleinbuchstaben.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAnzahlSaetzeMitKleinbuchstaben.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAnzahlSaetzeMitKleinbuchstaben.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnAnzahlSaetzeMitKleinbuchstaben.Location = New System.Drawing.Point(6, 181)
        Me.bnAnzahlSaetzeMitKleinbuchstaben.Name = "bnAnzahlSaetzeMitKleinbuchstaben"
        Me.bnAnzahlSaetzeMitKleinbuchstaben.Size = New System.Drawing.Size(245, 33)
        Me.bnAnzahlSaetzeMitKleinbuchstaben.TabIndex = 6
        Me.bnAnzahlSaetzeMitKleinbuchstaben.Text = "Anzahl Sätze mit Kleinbuchstaben"
        Me.bnAnzahlSaetzeMitKleinbuchstaben.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox5.Controls.Add(Me.bnKopfFusszeilenErstellen)
        Me.GroupBox5.Controls.Add(Me.bnFussnotenKopieren)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 292)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(278, 114)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dokument"
        '
        'bnFussnotenKopieren
        '
        Me.bnFussnotenKopieren.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFussnotenKopieren.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnFussnotenKopieren.FlatAppearance.BorderSize = 2
        Me.bnFussnotenKopieren.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFussnotenKopieren.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFussnotenKopieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnFussnotenKopieren.Location = New System.Drawing.Point(22, 25)
        Me.bnFussnotenKopieren.Name = "bnFussnotenKopieren"
        Me.bnFussnotenKopieren.Size = New System.Drawing.Size(226, 33)
        Me.bnFussnotenKopieren.TabIndex = 3
        Me.bnFussnotenKopieren.Text = "Fußnoten kopieren"
        Me.bnFussnotenKopieren.UseVisualStyleBackColor = False
        '
        'bnKopfFusszeilenErstellen
        '
        Me.bnKopfFusszeilenErstellen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnKopfFusszeilenErstellen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnKopfFusszeilenErstellen.FlatAppearance.BorderSize = 2
        Me.bnKopfFusszeilenErstellen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnKopfFusszeilenErstellen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnKopfFusszeilenErstellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnKopfFusszeilenErstellen.Location = New System.Drawing.Point(22, 64)
        Me.bnKopfFusszeilenErstellen.Name = "bnKopfFusszeilenErstellen"
        Me.bnKopfFusszeilenErstellen.Size = New System.Drawing.Size(226, 33)
        Me.bnKopfFusszeilenErstellen.TabIndex = 4
        Me.bnKopfFusszeilenErstellen.Text = "Kopf- /Fußnotenzeilen erstellen"
        Me.bnKopfFusszeilenErstellen.UseVisualStyleBackColor = False
        '
        'bnSeriendruck
        '
        Me.bnSeriendruck.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSeriendruck.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnSeriendruck.FlatAppearance.BorderSize = 2
        Me.bnSeriendruck.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSeriendruck.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnSeriendruck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnSeriendruck.Location = New System.Drawing.Point(6, 220)
        Me.bnSeriendruck.Name = "bnSeriendruck"
        Me.bnSeriendruck.Size = New System.Drawing.Size(245, 33)
        Me.bnSeriendruck.TabIndex = 7
        Me.bnSeriendruck.Text = "Seriendruck"
        Me.bnSeriendruck.UseVisualStyleBackColor = False
        '
        'bnFontDialogAnzeigen
        '
        Me.bnFontDialogAnzeigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFontDialogAnzeigen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnFontDialogAnzeigen.FlatAppearance.BorderSize = 2
        Me.bnFontDialogAnzeigen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFontDialogAnzeigen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnFontDialogAnzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnFontDialogAnzeigen.Location = New System.Drawing.Point(18, 103)
        Me.bnFontDialogAnzeigen.Name = "bnFontDialogAnzeigen"
        Me.bnFontDialogAnzeigen.Size = New System.Drawing.Size(204, 33)
        Me.bnFontDialogAnzeigen.TabIndex = 3
        Me.bnFontDialogAnzeigen.Text = "Font-Dialog anzeigen"
        Me.bnFontDialogAnzeigen.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(815, 413)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "Kapitel 7 - Word-Automatisierungsbeispiele"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents bnFeldInTabelleAnlegen As System.Windows.Forms.Button
    Friend WithEvents bnTastaturBelegungAnzeigen As System.Windows.Forms.Button
    Friend WithEvents bnAlleZeilenHervorheben As System.Windows.Forms.Button
    Friend WithEvents bnSpaltenFormelEinfuegen As System.Windows.Forms.Button
    Friend WithEvents bnBMPGrafikenEinfuegen As System.Windows.Forms.Button
    Friend WithEvents bnVerknuepfteGrafikenAuflisten As System.Windows.Forms.Button
    Friend WithEvents bnTabelleAnlegen As System.Windows.Forms.Button
    Friend WithEvents bnEigeneBilderInTabelle As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents bnTextmarkeAnlegen As System.Windows.Forms.Button
    Friend WithEvents bnSuchenErsetzen As System.Windows.Forms.Button
    Friend WithEvents bnWdSuche As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ZeichenFormateAuflisten As System.Windows.Forms.Button
    Friend WithEvents bnAnzahlSaetzeMitKleinbuchstaben As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents bnFussnotenKopieren As System.Windows.Forms.Button
    Friend WithEvents bnKopfFusszeilenErstellen As System.Windows.Forms.Button
    Friend WithEvents bnSeriendruck As System.Windows.Forms.Button
    Friend WithEvents bnFontDialogAnzeigen As System.Windows.Forms.Button

End Class
