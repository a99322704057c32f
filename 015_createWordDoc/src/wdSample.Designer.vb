<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wdSample
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCreateDoc = New System.Windows.Forms.Button
        Me.txtBody = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnCreateDoc
        '
        Me.btnCreateDoc.Location = New System.Drawing.Point(296, 215)
        Me.btnCreateDoc.Name = "btnCreateDoc"
        Me.btnCreateDoc.Size = New System.Drawing.Size(75, 23)
        Me.btnCreateDoc.TabIndex = 0
        Me.btnCreateDoc.Text = "CreateDoc"
        Me.btnCreateDoc.UseVisualStyleBackColor = True
        '
        'txtBody
        '
        Me.txtBody.Location = New System.Drawing.Point(12, 26)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.Size = New System.Drawing.Size(359, 183)
        Me.txtBody.TabIndex = 2
        '
        'wdSample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 256)
        Me.Controls.Add(Me.txtBody)
        Me.Controls.Add(Me.btnCreateDoc)
        Me.Name = "wdSample"
        Me.Text = "Word-Sample"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCreateDoc As System.Windows.Forms.Button
    Friend WithEvents txtBody As System.Windows.Forms.TextBox

End Class
