<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class insertXml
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
        Me.txtXml = New System.Windows.Forms.TextBox()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtXml
        '
        Me.txtXml.Location = New System.Drawing.Point(12, 12)
        Me.txtXml.Multiline = True
        Me.txtXml.Name = "txtXml"
        Me.txtXml.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtXml.Size = New System.Drawing.Size(560, 280)
        Me.txtXml.TabIndex = 0
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(472, 304)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(100, 25)
        Me.btnInsert.TabIndex = 1
        Me.btnInsert.Text = "Einfügen"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'insertXml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 341)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.txtXml)
        Me.Name = "insertXml"
        Me.Text = "XML einfügen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtXml As System.Windows.Forms.TextBox
    Friend WithEvents btnInsert As System.Windows.Forms.Button
End Class
