<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class spreadsheetDocuments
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
        Me.btnCreateSimpleWb = New System.Windows.Forms.Button()
        Me.btnSharedStrings = New System.Windows.Forms.Button()
        Me.btnWithTable = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCreateSimpleWb
        '
        Me.btnCreateSimpleWb.Location = New System.Drawing.Point(35, 25)
        Me.btnCreateSimpleWb.Name = "btnCreateSimpleWb"
        Me.btnCreateSimpleWb.Size = New System.Drawing.Size(122, 25)
        Me.btnCreateSimpleWb.TabIndex = 0
        Me.btnCreateSimpleWb.Text = "Create Simple Wb"
        Me.btnCreateSimpleWb.UseVisualStyleBackColor = True
        '
        'btnSharedStrings
        '
        Me.btnSharedStrings.Location = New System.Drawing.Point(35, 68)
        Me.btnSharedStrings.Name = "btnSharedStrings"
        Me.btnSharedStrings.Size = New System.Drawing.Size(122, 25)
        Me.btnSharedStrings.TabIndex = 1
        Me.btnSharedStrings.Text = "Shared Strings"
        Me.btnSharedStrings.UseVisualStyleBackColor = True
        '
        'btnWithTable
        '
        Me.btnWithTable.Location = New System.Drawing.Point(35, 111)
        Me.btnWithTable.Name = "btnWithTable"
        Me.btnWithTable.Size = New System.Drawing.Size(122, 25)
        Me.btnWithTable.TabIndex = 2
        Me.btnWithTable.Text = "Create Table"
        Me.btnWithTable.UseVisualStyleBackColor = True
        '
        'spreadsheetDocuments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(196, 172)
        Me.Controls.Add(Me.btnWithTable)
        Me.Controls.Add(Me.btnSharedStrings)
        Me.Controls.Add(Me.btnCreateSimpleWb)
        Me.Name = "spreadsheetDocuments"
        Me.Text = "spreadsheets"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCreateSimpleWb As System.Windows.Forms.Button
    Friend WithEvents btnSharedStrings As System.Windows.Forms.Button
    Friend WithEvents btnWithTable As System.Windows.Forms.Button
End Class
