<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SPExplorer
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbKennwort = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbBenutzername = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.bnVerbinden = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.liListen = New System.Windows.Forms.ListBox
        Me.bnUebernehmen = New System.Windows.Forms.Button
        Me.tbURL = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.liViews = New System.Windows.Forms.ListBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbURL)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.tbKennwort)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tbBenutzername)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.bnVerbinden)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(192, 202)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Anmeldung"
        '
        'tbKennwort
        '
        Me.tbKennwort.AcceptsReturn = True
        Me.tbKennwort.Location = New System.Drawing.Point(12, 87)
        Me.tbKennwort.Margin = New System.Windows.Forms.Padding(4)
        Me.tbKennwort.Name = "tbKennwort"
        Me.tbKennwort.Size = New System.Drawing.Size(171, 22)
        Me.tbKennwort.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 66)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Kennwort:"
        '
        'tbBenutzername
        '
        Me.tbBenutzername.Location = New System.Drawing.Point(13, 39)
        Me.tbBenutzername.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBenutzername.Name = "tbBenutzername"
        Me.tbBenutzername.Size = New System.Drawing.Size(169, 22)
        Me.tbBenutzername.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Benutzername:"
        '
        'bnVerbinden
        '
        Me.bnVerbinden.Location = New System.Drawing.Point(8, 166)
        Me.bnVerbinden.Margin = New System.Windows.Forms.Padding(4)
        Me.bnVerbinden.Name = "bnVerbinden"
        Me.bnVerbinden.Size = New System.Drawing.Size(176, 28)
        Me.bnVerbinden.TabIndex = 0
        Me.bnVerbinden.Text = "&Verbinden"
        Me.bnVerbinden.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.liListen)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 215)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(183, 176)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Listen:"
        '
        'liListen
        '
        Me.liListen.FormattingEnabled = True
        Me.liListen.ItemHeight = 16
        Me.liListen.Location = New System.Drawing.Point(12, 25)
        Me.liListen.Margin = New System.Windows.Forms.Padding(4)
        Me.liListen.Name = "liListen"
        Me.liListen.Size = New System.Drawing.Size(159, 148)
        Me.liListen.TabIndex = 0
        '
        'bnUebernehmen
        '
        Me.bnUebernehmen.Location = New System.Drawing.Point(12, 588)
        Me.bnUebernehmen.Margin = New System.Windows.Forms.Padding(4)
        Me.bnUebernehmen.Name = "bnUebernehmen"
        Me.bnUebernehmen.Size = New System.Drawing.Size(174, 28)
        Me.bnUebernehmen.TabIndex = 2
        Me.bnUebernehmen.Text = "&Übernehmen"
        Me.bnUebernehmen.UseVisualStyleBackColor = True
        '
        'tbURL
        '
        Me.tbURL.AcceptsReturn = True
        Me.tbURL.Location = New System.Drawing.Point(12, 136)
        Me.tbURL.Margin = New System.Windows.Forms.Padding(4)
        Me.tbURL.Name = "tbURL"
        Me.tbURL.Size = New System.Drawing.Size(171, 22)
        Me.tbURL.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 115)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "URL:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.liViews)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 396)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(183, 184)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ansichten:"
        '
        'liViews
        '
        Me.liViews.FormattingEnabled = True
        Me.liViews.ItemHeight = 16
        Me.liViews.Location = New System.Drawing.Point(12, 25)
        Me.liViews.Margin = New System.Windows.Forms.Padding(4)
        Me.liViews.Name = "liViews"
        Me.liViews.Size = New System.Drawing.Size(159, 148)
        Me.liViews.TabIndex = 0
        '
        'SPExplorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.bnUebernehmen)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "SPExplorer"
        Me.Size = New System.Drawing.Size(202, 626)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbBenutzername As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bnVerbinden As System.Windows.Forms.Button
    Friend WithEvents tbKennwort As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents liListen As System.Windows.Forms.ListBox
    Friend WithEvents bnUebernehmen As System.Windows.Forms.Button
    Friend WithEvents tbURL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents liViews As System.Windows.Forms.ListBox

End Class
