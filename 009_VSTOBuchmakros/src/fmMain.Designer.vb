<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmMain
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
    Me.Label1 = New System.Windows.Forms.Label
    Me.liAktiveDokumente = New System.Windows.Forms.ListBox
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.bnBilderKopieren = New System.Windows.Forms.Button
    Me.bnBildPfadeInTextdatei = New System.Windows.Forms.Button
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.bnZielverzeichnisAuswahl = New System.Windows.Forms.Button
    Me.tbZielverzeichnis = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.bnQuellverzeichnisAuswahl = New System.Windows.Forms.Button
    Me.tbQuellverzeichnis = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.liStatus = New System.Windows.Forms.ListBox
    Me.bnRefresh = New System.Windows.Forms.Button
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(13, 12)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(127, 16)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Aktive Dokumente:"
    '
    'liAktiveDokumente
    '
    Me.liAktiveDokumente.FormattingEnabled = True
    Me.liAktiveDokumente.ItemHeight = 16
    Me.liAktiveDokumente.Location = New System.Drawing.Point(16, 32)
    Me.liAktiveDokumente.Name = "liAktiveDokumente"
    Me.liAktiveDokumente.Size = New System.Drawing.Size(460, 84)
    Me.liAktiveDokumente.TabIndex = 1
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.bnBilderKopieren)
    Me.GroupBox1.Controls.Add(Me.bnBildPfadeInTextdatei)
    Me.GroupBox1.Location = New System.Drawing.Point(482, 32)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(200, 128)
    Me.GroupBox1.TabIndex = 2
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Kommandos:"
    '
    'bnBilderKopieren
    '
    Me.bnBilderKopieren.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.bnBilderKopieren.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.bnBilderKopieren.FlatAppearance.BorderSize = 2
    Me.bnBilderKopieren.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.bnBilderKopieren.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.bnBilderKopieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.bnBilderKopieren.Location = New System.Drawing.Point(7, 71)
    Me.bnBilderKopieren.Name = "bnBilderKopieren"
    Me.bnBilderKopieren.Size = New System.Drawing.Size(187, 29)
    Me.bnBilderKopieren.TabIndex = 1
    Me.bnBilderKopieren.Text = "Bilder kopieren"
    Me.bnBilderKopieren.UseVisualStyleBackColor = False
    '
    'bnBildPfadeInTextdatei
    '
    Me.bnBildPfadeInTextdatei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.bnBildPfadeInTextdatei.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.bnBildPfadeInTextdatei.FlatAppearance.BorderSize = 2
    Me.bnBildPfadeInTextdatei.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.bnBildPfadeInTextdatei.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.bnBildPfadeInTextdatei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.bnBildPfadeInTextdatei.Location = New System.Drawing.Point(7, 22)
    Me.bnBildPfadeInTextdatei.Name = "bnBildPfadeInTextdatei"
    Me.bnBildPfadeInTextdatei.Size = New System.Drawing.Size(187, 29)
    Me.bnBildPfadeInTextdatei.TabIndex = 0
    Me.bnBildPfadeInTextdatei.Text = "Bildpfade in Textdatei"
    Me.bnBildPfadeInTextdatei.UseVisualStyleBackColor = False
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.bnZielverzeichnisAuswahl)
    Me.GroupBox2.Controls.Add(Me.tbZielverzeichnis)
    Me.GroupBox2.Controls.Add(Me.Label3)
    Me.GroupBox2.Controls.Add(Me.bnQuellverzeichnisAuswahl)
    Me.GroupBox2.Controls.Add(Me.tbQuellverzeichnis)
    Me.GroupBox2.Controls.Add(Me.Label2)
    Me.GroupBox2.Location = New System.Drawing.Point(16, 149)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(460, 119)
    Me.GroupBox2.TabIndex = 3
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Bildaten in Zielverzeichnis kopieren"
    '
    'bnZielverzeichnisAuswahl
    '
    Me.bnZielverzeichnisAuswahl.Location = New System.Drawing.Point(414, 90)
    Me.bnZielverzeichnisAuswahl.Name = "bnZielverzeichnisAuswahl"
    Me.bnZielverzeichnisAuswahl.Size = New System.Drawing.Size(40, 23)
    Me.bnZielverzeichnisAuswahl.TabIndex = 5
    Me.bnZielverzeichnisAuswahl.Text = "..."
    Me.bnZielverzeichnisAuswahl.UseVisualStyleBackColor = True
    '
    'tbZielverzeichnis
    '
    Me.tbZielverzeichnis.Location = New System.Drawing.Point(10, 91)
    Me.tbZielverzeichnis.Name = "tbZielverzeichnis"
    Me.tbZielverzeichnis.Size = New System.Drawing.Size(398, 22)
    Me.tbZielverzeichnis.TabIndex = 4
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(7, 71)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(107, 16)
    Me.Label3.TabIndex = 3
    Me.Label3.Text = "Zielverzeichnis:"
    '
    'bnQuellverzeichnisAuswahl
    '
    Me.bnQuellverzeichnisAuswahl.Location = New System.Drawing.Point(414, 41)
    Me.bnQuellverzeichnisAuswahl.Name = "bnQuellverzeichnisAuswahl"
    Me.bnQuellverzeichnisAuswahl.Size = New System.Drawing.Size(40, 23)
    Me.bnQuellverzeichnisAuswahl.TabIndex = 2
    Me.bnQuellverzeichnisAuswahl.Text = "..."
    Me.bnQuellverzeichnisAuswahl.UseVisualStyleBackColor = True
    '
    'tbQuellverzeichnis
    '
    Me.tbQuellverzeichnis.Location = New System.Drawing.Point(10, 42)
    Me.tbQuellverzeichnis.Name = "tbQuellverzeichnis"
    Me.tbQuellverzeichnis.Size = New System.Drawing.Size(398, 22)
    Me.tbQuellverzeichnis.TabIndex = 1
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(7, 22)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(118, 16)
    Me.Label2.TabIndex = 0
    Me.Label2.Text = "Quellverzeichnis:"
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.liStatus)
    Me.GroupBox3.Location = New System.Drawing.Point(16, 274)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(660, 117)
    Me.GroupBox3.TabIndex = 4
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Status"
    '
    'liStatus
    '
    Me.liStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.liStatus.ForeColor = System.Drawing.Color.Lime
    Me.liStatus.FormattingEnabled = True
    Me.liStatus.ItemHeight = 16
    Me.liStatus.Location = New System.Drawing.Point(10, 22)
    Me.liStatus.Name = "liStatus"
    Me.liStatus.Size = New System.Drawing.Size(634, 84)
    Me.liStatus.TabIndex = 0
    '
    'bnRefresh
    '
    Me.bnRefresh.Location = New System.Drawing.Point(348, 122)
    Me.bnRefresh.Name = "bnRefresh"
    Me.bnRefresh.Size = New System.Drawing.Size(128, 23)
    Me.bnRefresh.TabIndex = 5
    Me.bnRefresh.Text = "Refresh"
    Me.bnRefresh.UseVisualStyleBackColor = True
    '
    'fmMain
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(693, 395)
    Me.Controls.Add(Me.bnRefresh)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.liAktiveDokumente)
    Me.Controls.Add(Me.Label1)
    Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Margin = New System.Windows.Forms.Padding(4)
    Me.Name = "fmMain"
    Me.Text = "Buchmakros"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents liAktiveDokumente As System.Windows.Forms.ListBox
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents bnBilderKopieren As System.Windows.Forms.Button
  Friend WithEvents bnBildPfadeInTextdatei As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents bnZielverzeichnisAuswahl As System.Windows.Forms.Button
  Friend WithEvents tbZielverzeichnis As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents bnQuellverzeichnisAuswahl As System.Windows.Forms.Button
  Friend WithEvents tbQuellverzeichnis As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents liStatus As System.Windows.Forms.ListBox
  Friend WithEvents bnRefresh As System.Windows.Forms.Button

End Class
