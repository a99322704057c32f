<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.btnCreateEmptyBook = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnCreateEmptyBook
        '
        Me.btnCreateEmptyBook.Location = New System.Drawing.Point(26, 12)
        Me.btnCreateEmptyBook.Name = "btnCreateEmptyBook"
        Me.btnCreateEmptyBook.Size = New System.Drawing.Size(188, 23)
        Me.btnCreateEmptyBook.TabIndex = 0
        Me.btnCreateEmptyBook.Text = "CreateEmptyBook"
        Me.btnCreateEmptyBook.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 264)
        Me.Controls.Add(Me.btnCreateEmptyBook)
        Me.Name = "Form1"
        Me.Text = "Excel-Sample"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCreateEmptyBook As System.Windows.Forms.Button

End Class
