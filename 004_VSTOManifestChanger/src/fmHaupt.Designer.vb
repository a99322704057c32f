<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmHaupt
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbAssembly = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.bnAnpassen = New System.Windows.Forms.Button
        Me.tbAssNeuPfad = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.bnChooseAssPfad = New System.Windows.Forms.Button
        Me.lbIsCustomized = New System.Windows.Forms.Label
        Me.tbAssPfad = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbDocPfad = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.bnChooseDok = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tbStatus = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TsStatusFeld = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbAssembly)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.bnAnpassen)
        Me.GroupBox1.Controls.Add(Me.tbAssNeuPfad)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.bnChooseAssPfad)
        Me.GroupBox1.Controls.Add(Me.lbIsCustomized)
        Me.GroupBox1.Controls.Add(Me.tbAssPfad)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tbDocPfad)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.bnChooseDok)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(347, 348)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Office 2003/2007-Dokument"
        '
        'lbAssembly
        '
        Me.lbAssembly.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lbAssembly.Location = New System.Drawing.Point(107, 102)
        Me.lbAssembly.Name = "lbAssembly"
        Me.lbAssembly.Size = New System.Drawing.Size(232, 16)
        Me.lbAssembly.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Assembly:"
        '
        'bnAnpassen
        '
        Me.bnAnpassen.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAnpassen.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bnAnpassen.FlatAppearance.BorderSize = 2
        Me.bnAnpassen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAnpassen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.bnAnpassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnAnpassen.Location = New System.Drawing.Point(100, 308)
        Me.bnAnpassen.Name = "bnAnpassen"
        Me.bnAnpassen.Size = New System.Drawing.Size(126, 34)
        Me.bnAnpassen.TabIndex = 9
        Me.bnAnpassen.Text = "Anpassen"
        Me.bnAnpassen.UseVisualStyleBackColor = False
        '
        'tbAssNeuPfad
        '
        Me.tbAssNeuPfad.Location = New System.Drawing.Point(10, 257)
        Me.tbAssNeuPfad.Multiline = True
        Me.tbAssNeuPfad.Name = "tbAssNeuPfad"
        Me.tbAssNeuPfad.Size = New System.Drawing.Size(331, 45)
        Me.tbAssNeuPfad.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Neuer Ass-Pfad:"
        '
        'bnChooseAssPfad
        '
        Me.bnChooseAssPfad.Location = New System.Drawing.Point(306, 228)
        Me.bnChooseAssPfad.Name = "bnChooseAssPfad"
        Me.bnChooseAssPfad.Size = New System.Drawing.Size(35, 23)
        Me.bnChooseAssPfad.TabIndex = 6
        Me.bnChooseAssPfad.Text = "..."
        Me.bnChooseAssPfad.UseVisualStyleBackColor = True
        '
        'lbIsCustomized
        '
        Me.lbIsCustomized.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbIsCustomized.ForeColor = System.Drawing.Color.Lime
        Me.lbIsCustomized.Location = New System.Drawing.Point(108, 149)
        Me.lbIsCustomized.Name = "lbIsCustomized"
        Me.lbIsCustomized.Size = New System.Drawing.Size(39, 16)
        Me.lbIsCustomized.TabIndex = 5
        '
        'tbAssPfad
        '
        Me.tbAssPfad.Location = New System.Drawing.Point(10, 177)
        Me.tbAssPfad.Multiline = True
        Me.tbAssPfad.Name = "tbAssPfad"
        Me.tbAssPfad.ReadOnly = True
        Me.tbAssPfad.Size = New System.Drawing.Size(331, 45)
        Me.tbAssPfad.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Customized:"
        '
        'tbDocPfad
        '
        Me.tbDocPfad.Location = New System.Drawing.Point(10, 50)
        Me.tbDocPfad.Multiline = True
        Me.tbDocPfad.Name = "tbDocPfad"
        Me.tbDocPfad.ReadOnly = True
        Me.tbDocPfad.Size = New System.Drawing.Size(331, 45)
        Me.tbDocPfad.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Doc-Pfad:"
        '
        'bnChooseDok
        '
        Me.bnChooseDok.Location = New System.Drawing.Point(306, 21)
        Me.bnChooseDok.Name = "bnChooseDok"
        Me.bnChooseDok.Size = New System.Drawing.Size(35, 23)
        Me.bnChooseDok.TabIndex = 0
        Me.bnChooseDok.Text = "..."
        Me.bnChooseDok.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbStatus)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 367)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 93)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Status"
        '
        'tbStatus
        '
        Me.tbStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tbStatus.ForeColor = System.Drawing.Color.Lime
        Me.tbStatus.Location = New System.Drawing.Point(8, 17)
        Me.tbStatus.Multiline = True
        Me.tbStatus.Name = "tbStatus"
        Me.tbStatus.ReadOnly = True
        Me.tbStatus.Size = New System.Drawing.Size(331, 57)
        Me.tbStatus.TabIndex = 3
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsStatusFeld})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 477)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(372, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TsStatusFeld
        '
        Me.TsStatusFeld.Name = "TsStatusFeld"
        Me.TsStatusFeld.Size = New System.Drawing.Size(0, 17)
        '
        'fmHaupt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 499)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "fmHaupt"
        Me.Text = "VSTO-Assembly-Pfad-Changer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents bnChooseDok As System.Windows.Forms.Button
    Friend WithEvents tbAssPfad As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbDocPfad As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbIsCustomized As System.Windows.Forms.Label
    Friend WithEvents tbAssNeuPfad As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bnChooseAssPfad As System.Windows.Forms.Button
    Friend WithEvents bnAnpassen As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tbStatus As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TsStatusFeld As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbAssembly As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
