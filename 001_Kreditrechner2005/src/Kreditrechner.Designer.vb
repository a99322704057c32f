<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kreditrechner
    Inherits System.Windows.Forms.UserControl

    'UserControl leitet Dispose aus, um die Komponentenliste zu bereinigen.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpKreditsumme = New System.Windows.Forms.GroupBox
        Me.btnNext1 = New System.Windows.Forms.Button
        Me.txtKreditsumme = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.grpLaufzeit = New System.Windows.Forms.GroupBox
        Me.opt15 = New System.Windows.Forms.RadioButton
        Me.opt10 = New System.Windows.Forms.RadioButton
        Me.opt5 = New System.Windows.Forms.RadioButton
        Me.btnBack2 = New System.Windows.Forms.Button
        Me.btnNext2 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.grpTilgungssatz = New System.Windows.Forms.GroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.btBack3 = New System.Windows.Forms.Button
        Me.btnNext3 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.grpExport = New System.Windows.Forms.GroupBox
        Me.btnBack4 = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpKreditsumme.SuspendLayout()
        Me.grpLaufzeit.SuspendLayout()
        Me.grpTilgungssatz.SuspendLayout()
        Me.grpExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kreditrechner"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(19, 87)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(56, 13)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "HomePage"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 40)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Klicken Sie in eine der zugeordneten Zellen."
        '
        'grpKreditsumme
        '
        Me.grpKreditsumme.Controls.Add(Me.btnNext1)
        Me.grpKreditsumme.Controls.Add(Me.txtKreditsumme)
        Me.grpKreditsumme.Controls.Add(Me.Label3)
        Me.grpKreditsumme.Location = New System.Drawing.Point(20, 118)
        Me.grpKreditsumme.Name = "grpKreditsumme"
        Me.grpKreditsumme.Size = New System.Drawing.Size(123, 110)
        Me.grpKreditsumme.TabIndex = 3
        Me.grpKreditsumme.TabStop = False
        Me.grpKreditsumme.Text = "Kreditsumme"
        '
        'btnNext1
        '
        Me.btnNext1.Location = New System.Drawing.Point(8, 81)
        Me.btnNext1.Name = "btnNext1"
        Me.btnNext1.Size = New System.Drawing.Size(75, 20)
        Me.btnNext1.TabIndex = 7
        Me.btnNext1.Text = "&Weiter"
        '
        'txtKreditsumme
        '
        Me.txtKreditsumme.Location = New System.Drawing.Point(8, 50)
        Me.txtKreditsumme.Name = "txtKreditsumme"
        Me.txtKreditsumme.Size = New System.Drawing.Size(102, 20)
        Me.txtKreditsumme.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 30)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Achten Sie auf die Formatierung."
        '
        'grpLaufzeit
        '
        Me.grpLaufzeit.Controls.Add(Me.opt15)
        Me.grpLaufzeit.Controls.Add(Me.opt10)
        Me.grpLaufzeit.Controls.Add(Me.opt5)
        Me.grpLaufzeit.Controls.Add(Me.btnBack2)
        Me.grpLaufzeit.Controls.Add(Me.btnNext2)
        Me.grpLaufzeit.Controls.Add(Me.Label4)
        Me.grpLaufzeit.Location = New System.Drawing.Point(175, 118)
        Me.grpLaufzeit.Name = "grpLaufzeit"
        Me.grpLaufzeit.Size = New System.Drawing.Size(123, 180)
        Me.grpLaufzeit.TabIndex = 4
        Me.grpLaufzeit.TabStop = False
        Me.grpLaufzeit.Text = "Laufzeit"
        '
        'opt15
        '
        Me.opt15.AutoSize = True
        Me.opt15.Location = New System.Drawing.Point(7, 99)
        Me.opt15.Name = "opt15"
        Me.opt15.Size = New System.Drawing.Size(33, 17)
        Me.opt15.TabIndex = 11
        Me.opt15.Text = "15"
        '
        'opt10
        '
        Me.opt10.AutoSize = True
        Me.opt10.Location = New System.Drawing.Point(8, 76)
        Me.opt10.Name = "opt10"
        Me.opt10.Size = New System.Drawing.Size(33, 17)
        Me.opt10.TabIndex = 10
        Me.opt10.Text = "10"
        '
        'opt5
        '
        Me.opt5.AutoSize = True
        Me.opt5.Location = New System.Drawing.Point(8, 53)
        Me.opt5.Name = "opt5"
        Me.opt5.Size = New System.Drawing.Size(30, 17)
        Me.opt5.TabIndex = 9
        Me.opt5.Text = " 5"
        '
        'btnBack2
        '
        Me.btnBack2.Location = New System.Drawing.Point(8, 126)
        Me.btnBack2.Name = "btnBack2"
        Me.btnBack2.Size = New System.Drawing.Size(75, 20)
        Me.btnBack2.TabIndex = 8
        Me.btnBack2.Text = "&Zurück"
        '
        'btnNext2
        '
        Me.btnNext2.Location = New System.Drawing.Point(8, 152)
        Me.btnNext2.Name = "btnNext2"
        Me.btnNext2.Size = New System.Drawing.Size(75, 20)
        Me.btnNext2.TabIndex = 7
        Me.btnNext2.Text = "&Weiter"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 30)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Treffen Sie Ihre Wahl."
        '
        'grpTilgungssatz
        '
        Me.grpTilgungssatz.Controls.Add(Me.ListBox1)
        Me.grpTilgungssatz.Controls.Add(Me.btBack3)
        Me.grpTilgungssatz.Controls.Add(Me.btnNext3)
        Me.grpTilgungssatz.Controls.Add(Me.Label5)
        Me.grpTilgungssatz.Location = New System.Drawing.Point(324, 118)
        Me.grpTilgungssatz.Name = "grpTilgungssatz"
        Me.grpTilgungssatz.Size = New System.Drawing.Size(123, 180)
        Me.grpTilgungssatz.TabIndex = 5
        Me.grpTilgungssatz.TabStop = False
        Me.grpTilgungssatz.Text = "Tilgungssatz"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"1%", "2%", "3%", "4%"})
        Me.ListBox1.Location = New System.Drawing.Point(5, 58)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(75, 56)
        Me.ListBox1.TabIndex = 9
        '
        'btBack3
        '
        Me.btBack3.Location = New System.Drawing.Point(5, 125)
        Me.btBack3.Name = "btBack3"
        Me.btBack3.Size = New System.Drawing.Size(75, 20)
        Me.btBack3.TabIndex = 8
        Me.btBack3.Text = "&Zurück"
        '
        'btnNext3
        '
        Me.btnNext3.Location = New System.Drawing.Point(7, 152)
        Me.btnNext3.Name = "btnNext3"
        Me.btnNext3.Size = New System.Drawing.Size(75, 20)
        Me.btnNext3.TabIndex = 7
        Me.btnNext3.Text = "&Weiter"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 30)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Treffen Sie Ihre Wahl."
        '
        'grpExport
        '
        Me.grpExport.Controls.Add(Me.btnBack4)
        Me.grpExport.Controls.Add(Me.btnExport)
        Me.grpExport.Controls.Add(Me.Label6)
        Me.grpExport.Location = New System.Drawing.Point(475, 118)
        Me.grpExport.Name = "grpExport"
        Me.grpExport.Size = New System.Drawing.Size(123, 132)
        Me.grpExport.TabIndex = 6
        Me.grpExport.TabStop = False
        Me.grpExport.Text = "XML-Export"
        '
        'btnBack4
        '
        Me.btnBack4.Location = New System.Drawing.Point(6, 77)
        Me.btnBack4.Name = "btnBack4"
        Me.btnBack4.Size = New System.Drawing.Size(75, 20)
        Me.btnBack4.TabIndex = 8
        Me.btnBack4.Text = "&Zurück"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(6, 106)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 20)
        Me.btnExport.TabIndex = 7
        Me.btnExport.Text = "&Export"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 66)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Dieser Export erfolgt im Gegensatz zum Excel-Export validiert."
        '
        'Kreditrechner
        '
        Me.Controls.Add(Me.grpExport)
        Me.Controls.Add(Me.grpTilgungssatz)
        Me.Controls.Add(Me.grpLaufzeit)
        Me.Controls.Add(Me.grpKreditsumme)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Kreditrechner"
        Me.Size = New System.Drawing.Size(630, 331)
        Me.grpKreditsumme.ResumeLayout(False)
        Me.grpKreditsumme.PerformLayout()
        Me.grpLaufzeit.ResumeLayout(False)
        Me.grpLaufzeit.PerformLayout()
        Me.grpTilgungssatz.ResumeLayout(False)
        Me.grpExport.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpKreditsumme As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtKreditsumme As System.Windows.Forms.TextBox
    Friend WithEvents btnNext1 As System.Windows.Forms.Button
    Friend WithEvents grpLaufzeit As System.Windows.Forms.GroupBox
    Friend WithEvents btnNext2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents opt15 As System.Windows.Forms.RadioButton
    Friend WithEvents opt10 As System.Windows.Forms.RadioButton
    Friend WithEvents opt5 As System.Windows.Forms.RadioButton
    Friend WithEvents btnBack2 As System.Windows.Forms.Button
    Friend WithEvents grpTilgungssatz As System.Windows.Forms.GroupBox
    Friend WithEvents btBack3 As System.Windows.Forms.Button
    Friend WithEvents btnNext3 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents grpExport As System.Windows.Forms.GroupBox
    Friend WithEvents btnBack4 As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
