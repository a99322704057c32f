<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZitate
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
		Me.cbKategorien = New System.Windows.Forms.CheckedListBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.liZitate = New System.Windows.Forms.ListBox
		Me.bnZitatUebernehmen = New System.Windows.Forms.Button
		Me.bnRefresh = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(12, 6)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(104, 18)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Kategorien:"
		'
		'cbKategorien
		'
		Me.cbKategorien.FormattingEnabled = True
		Me.cbKategorien.IntegralHeight = False
		Me.cbKategorien.Location = New System.Drawing.Point(16, 27)
		Me.cbKategorien.Name = "cbKategorien"
		Me.cbKategorien.Size = New System.Drawing.Size(224, 103)
		Me.cbKategorien.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(246, 9)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(62, 18)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Zitate:"
		'
		'liZitate
		'
		Me.liZitate.FormattingEnabled = True
		Me.liZitate.IntegralHeight = False
		Me.liZitate.ItemHeight = 18
		Me.liZitate.Location = New System.Drawing.Point(249, 27)
		Me.liZitate.Name = "liZitate"
		Me.liZitate.Size = New System.Drawing.Size(384, 103)
		Me.liZitate.TabIndex = 3
		'
		'bnZitatUebernehmen
		'
		Me.bnZitatUebernehmen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.bnZitatUebernehmen.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.bnZitatUebernehmen.FlatAppearance.BorderSize = 2
		Me.bnZitatUebernehmen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.bnZitatUebernehmen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.bnZitatUebernehmen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.bnZitatUebernehmen.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bnZitatUebernehmen.ForeColor = System.Drawing.Color.Blue
		Me.bnZitatUebernehmen.Location = New System.Drawing.Point(249, 134)
		Me.bnZitatUebernehmen.Name = "bnZitatUebernehmen"
		Me.bnZitatUebernehmen.Size = New System.Drawing.Size(384, 29)
		Me.bnZitatUebernehmen.TabIndex = 4
		Me.bnZitatUebernehmen.Text = "&Zitat übernehmen"
		Me.bnZitatUebernehmen.UseVisualStyleBackColor = False
		'
		'bnRefresh
		'
		Me.bnRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.bnRefresh.FlatAppearance.BorderColor = System.Drawing.Color.White
		Me.bnRefresh.FlatAppearance.BorderSize = 2
		Me.bnRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.bnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.bnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.bnRefresh.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.bnRefresh.ForeColor = System.Drawing.Color.Blue
		Me.bnRefresh.Location = New System.Drawing.Point(17, 136)
		Me.bnRefresh.Name = "bnRefresh"
		Me.bnRefresh.Size = New System.Drawing.Size(223, 27)
		Me.bnRefresh.TabIndex = 5
		Me.bnRefresh.Text = "&Refresh"
		Me.bnRefresh.UseVisualStyleBackColor = False
		'
		'frmZitate
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(640, 167)
		Me.Controls.Add(Me.bnRefresh)
		Me.Controls.Add(Me.bnZitatUebernehmen)
		Me.Controls.Add(Me.liZitate)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.cbKategorien)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.Name = "frmZitate"
		Me.Text = "Zitate"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents cbKategorien As System.Windows.Forms.CheckedListBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents liZitate As System.Windows.Forms.ListBox
	Friend WithEvents bnZitatUebernehmen As System.Windows.Forms.Button
	Friend WithEvents bnRefresh As System.Windows.Forms.Button
End Class
