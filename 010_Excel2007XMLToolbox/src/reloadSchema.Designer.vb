<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class reloadSchema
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.lblNamespace = New System.Windows.Forms.Label()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(27, 29)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(326, 134)
        Me.ListBox1.TabIndex = 0
        '
        'lblNamespace
        '
        Me.lblNamespace.AutoSize = True
        Me.lblNamespace.Location = New System.Drawing.Point(27, 189)
        Me.lblNamespace.Name = "lblNamespace"
        Me.lblNamespace.Size = New System.Drawing.Size(39, 13)
        Me.lblNamespace.TabIndex = 1
        Me.lblNamespace.Text = "Label1"
        '
        'btnReload
        '
        Me.btnReload.Location = New System.Drawing.Point(212, 225)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(140, 25)
        Me.btnReload.TabIndex = 2
        Me.btnReload.Text = "Reload"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(65, 227)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(123, 22)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.Text = "Neues Schema"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'reloadSchema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 266)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnReload)
        Me.Controls.Add(Me.lblNamespace)
        Me.Controls.Add(Me.ListBox1)
        Me.Name = "reloadSchema"
        Me.Text = "Load/Reload Schema"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents lblNamespace As System.Windows.Forms.Label
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
End Class
