<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rechnungsauswahl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbArtikelNr = New System.Windows.Forms.TextBox()
        Me.bnArtikelAbrufen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbArtikel = New System.Windows.Forms.TextBox()
        Me.tbProduktName = New System.Windows.Forms.TextBox()
        Me.bnSuchen = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.liArtikel = New System.Windows.Forms.ListBox()
        Me.bnArtikelAusListeEinfuegen = New System.Windows.Forms.Button()
        Me.lbStatus = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbProductID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.bnArtikelDirektEinfuegen = New System.Windows.Forms.Button()
        Me.tbProdName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbProductNumber = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Artikel#"
        '
        'tbArtikelNr
        '
        Me.tbArtikelNr.Location = New System.Drawing.Point(85, 21)
        Me.tbArtikelNr.Name = "tbArtikelNr"
        Me.tbArtikelNr.Size = New System.Drawing.Size(109, 20)
        Me.tbArtikelNr.TabIndex = 1
        '
        'bnArtikelAbrufen
        '
        Me.bnArtikelAbrufen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnArtikelAbrufen.Location = New System.Drawing.Point(85, 47)
        Me.bnArtikelAbrufen.Name = "bnArtikelAbrufen"
        Me.bnArtikelAbrufen.Size = New System.Drawing.Size(109, 21)
        Me.bnArtikelAbrufen.TabIndex = 2
        Me.bnArtikelAbrufen.Text = "Artikel &abrufen"
        Me.bnArtikelAbrufen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Produktname:"
        '
        'tbArtikel
        '
        Me.tbArtikel.Location = New System.Drawing.Point(85, 75)
        Me.tbArtikel.Name = "tbArtikel"
        Me.tbArtikel.ReadOnly = True
        Me.tbArtikel.Size = New System.Drawing.Size(109, 20)
        Me.tbArtikel.TabIndex = 4
        '
        'tbProduktName
        '
        Me.tbProduktName.Location = New System.Drawing.Point(85, 150)
        Me.tbProduktName.Name = "tbProduktName"
        Me.tbProduktName.Size = New System.Drawing.Size(109, 20)
        Me.tbProduktName.TabIndex = 5
        '
        'bnSuchen
        '
        Me.bnSuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnSuchen.Location = New System.Drawing.Point(85, 204)
        Me.bnSuchen.Name = "bnSuchen"
        Me.bnSuchen.Size = New System.Drawing.Size(109, 22)
        Me.bnSuchen.TabIndex = 6
        Me.bnSuchen.Text = "&Suchen"
        Me.bnSuchen.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Artikel:"
        '
        'liArtikel
        '
        Me.liArtikel.FormattingEnabled = True
        Me.liArtikel.Location = New System.Drawing.Point(85, 232)
        Me.liArtikel.Name = "liArtikel"
        Me.liArtikel.Size = New System.Drawing.Size(109, 82)
        Me.liArtikel.TabIndex = 8
        '
        'bnArtikelAusListeEinfuegen
        '
        Me.bnArtikelAusListeEinfuegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnArtikelAusListeEinfuegen.Location = New System.Drawing.Point(85, 399)
        Me.bnArtikelAusListeEinfuegen.Name = "bnArtikelAusListeEinfuegen"
        Me.bnArtikelAusListeEinfuegen.Size = New System.Drawing.Size(109, 23)
        Me.bnArtikelAusListeEinfuegen.TabIndex = 9
        Me.bnArtikelAusListeEinfuegen.Text = "Artikel &einfügen"
        Me.bnArtikelAusListeEinfuegen.UseVisualStyleBackColor = True
        '
        'lbStatus
        '
        Me.lbStatus.BackColor = System.Drawing.Color.Black
        Me.lbStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbStatus.ForeColor = System.Drawing.Color.Lime
        Me.lbStatus.Location = New System.Drawing.Point(0, 439)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(224, 13)
        Me.lbStatus.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 421)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Status:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 320)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "ProductID:"
        '
        'tbProductID
        '
        Me.tbProductID.Location = New System.Drawing.Point(85, 320)
        Me.tbProductID.Name = "tbProductID"
        Me.tbProductID.ReadOnly = True
        Me.tbProductID.Size = New System.Drawing.Size(109, 20)
        Me.tbProductID.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(224, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "AdventureWorks-Produktabfrage"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(85, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "(z.B. Mountain)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bnArtikelDirektEinfuegen
        '
        Me.bnArtikelDirektEinfuegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnArtikelDirektEinfuegen.Location = New System.Drawing.Point(85, 101)
        Me.bnArtikelDirektEinfuegen.Name = "bnArtikelDirektEinfuegen"
        Me.bnArtikelDirektEinfuegen.Size = New System.Drawing.Size(109, 23)
        Me.bnArtikelDirektEinfuegen.TabIndex = 16
        Me.bnArtikelDirektEinfuegen.Text = "&Artikel einfügen"
        Me.bnArtikelDirektEinfuegen.UseVisualStyleBackColor = True
        '
        'tbProdName
        '
        Me.tbProdName.Location = New System.Drawing.Point(85, 373)
        Me.tbProdName.Name = "tbProdName"
        Me.tbProdName.ReadOnly = True
        Me.tbProdName.Size = New System.Drawing.Size(109, 20)
        Me.tbProdName.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 373)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Name:"
        '
        'tbProductNumber
        '
        Me.tbProductNumber.Location = New System.Drawing.Point(85, 346)
        Me.tbProductNumber.Name = "tbProductNumber"
        Me.tbProductNumber.ReadOnly = True
        Me.tbProductNumber.Size = New System.Drawing.Size(109, 20)
        Me.tbProductNumber.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 346)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Prod.Number:"
        '
        'Rechnungsauswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbProductNumber)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.tbProdName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.bnArtikelDirektEinfuegen)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbProductID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbStatus)
        Me.Controls.Add(Me.bnArtikelAusListeEinfuegen)
        Me.Controls.Add(Me.liArtikel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.bnSuchen)
        Me.Controls.Add(Me.tbProduktName)
        Me.Controls.Add(Me.tbArtikel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.bnArtikelAbrufen)
        Me.Controls.Add(Me.tbArtikelNr)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Rechnungsauswahl"
        Me.Size = New System.Drawing.Size(224, 452)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbArtikelNr As System.Windows.Forms.TextBox
    Friend WithEvents bnArtikelAbrufen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbArtikel As System.Windows.Forms.TextBox
    Friend WithEvents tbProduktName As System.Windows.Forms.TextBox
    Friend WithEvents bnSuchen As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents liArtikel As System.Windows.Forms.ListBox
    Friend WithEvents bnArtikelAusListeEinfuegen As System.Windows.Forms.Button
    Friend WithEvents lbStatus As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbProductID As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents bnArtikelDirektEinfuegen As System.Windows.Forms.Button
    Friend WithEvents tbProdName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbProductNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
