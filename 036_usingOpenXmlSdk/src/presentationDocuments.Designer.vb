<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class presentationDocuments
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
        Me.btnSimplest = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnSimplest
        '
        Me.btnSimplest.Location = New System.Drawing.Point(19, 25)
        Me.btnSimplest.Name = "btnSimplest"
        Me.btnSimplest.Size = New System.Drawing.Size(179, 30)
        Me.btnSimplest.TabIndex = 0
        Me.btnSimplest.Text = "Create Simplest Presentation"
        Me.btnSimplest.UseVisualStyleBackColor = True
        '
        'presentationDocuments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.btnSimplest)
        Me.Name = "presentationDocuments"
        Me.Text = "presentations"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSimplest As System.Windows.Forms.Button
End Class
