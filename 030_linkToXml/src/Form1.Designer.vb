<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnByTags = New System.Windows.Forms.Button
        Me.btnSelectLevelOne = New System.Windows.Forms.Button
        Me.btnByElements = New System.Windows.Forms.Button
        Me.btnByHierarchy = New System.Windows.Forms.Button
        Me.btnTransform = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnByTags
        '
        Me.btnByTags.Location = New System.Drawing.Point(19, 105)
        Me.btnByTags.Name = "btnByTags"
        Me.btnByTags.Size = New System.Drawing.Size(162, 25)
        Me.btnByTags.TabIndex = 0
        Me.btnByTags.Text = "Create doc by tags"
        Me.btnByTags.UseVisualStyleBackColor = True
        '
        'btnSelectLevelOne
        '
        Me.btnSelectLevelOne.Location = New System.Drawing.Point(20, 152)
        Me.btnSelectLevelOne.Name = "btnSelectLevelOne"
        Me.btnSelectLevelOne.Size = New System.Drawing.Size(161, 25)
        Me.btnSelectLevelOne.TabIndex = 1
        Me.btnSelectLevelOne.Text = "Select level one"
        Me.btnSelectLevelOne.UseVisualStyleBackColor = True
        '
        'btnByElements
        '
        Me.btnByElements.Location = New System.Drawing.Point(20, 21)
        Me.btnByElements.Name = "btnByElements"
        Me.btnByElements.Size = New System.Drawing.Size(161, 24)
        Me.btnByElements.TabIndex = 2
        Me.btnByElements.Text = "Create doc by elements"
        Me.btnByElements.UseVisualStyleBackColor = True
        '
        'btnByHierarchy
        '
        Me.btnByHierarchy.Location = New System.Drawing.Point(20, 63)
        Me.btnByHierarchy.Name = "btnByHierarchy"
        Me.btnByHierarchy.Size = New System.Drawing.Size(160, 24)
        Me.btnByHierarchy.TabIndex = 3
        Me.btnByHierarchy.Text = "Create doc by hierarchy"
        Me.btnByHierarchy.UseVisualStyleBackColor = True
        '
        'btnTransform
        '
        Me.btnTransform.Location = New System.Drawing.Point(23, 196)
        Me.btnTransform.Name = "btnTransform"
        Me.btnTransform.Size = New System.Drawing.Size(156, 28)
        Me.btnTransform.TabIndex = 4
        Me.btnTransform.Text = "Transform to SpreadsheetML"
        Me.btnTransform.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.btnTransform)
        Me.Controls.Add(Me.btnByHierarchy)
        Me.Controls.Add(Me.btnByElements)
        Me.Controls.Add(Me.btnSelectLevelOne)
        Me.Controls.Add(Me.btnByTags)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnByTags As System.Windows.Forms.Button
    Friend WithEvents btnSelectLevelOne As System.Windows.Forms.Button
    Friend WithEvents btnByElements As System.Windows.Forms.Button
    Friend WithEvents btnByHierarchy As System.Windows.Forms.Button
    Friend WithEvents btnTransform As System.Windows.Forms.Button

End Class
