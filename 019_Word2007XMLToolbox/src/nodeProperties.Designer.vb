Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class nodeProperties
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblBaseName = New System.Windows.Forms.Label()
        Me.lblNamespaceURI = New System.Windows.Forms.Label()
        Me.lblText = New System.Windows.Forms.Label()
        Me.lblValidationStatus = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnApplyAttributes = New System.Windows.Forms.Button()
        Me.lblLevel = New System.Windows.Forms.Label()
        Me.lblXPath = New System.Windows.Forms.Label()
        Me.txtPlaceholderText = New System.Windows.Forms.TextBox()
        Me.txtValidationErrorText = New System.Windows.Forms.TextBox()
        Me.btnApplyPlaceholderText = New System.Windows.Forms.Button()
        Me.btnApplyValdationErrortext = New System.Windows.Forms.Button()
        Me.btnCopyXPath = New System.Windows.Forms.Button()
        Me.btnPreviousNode = New System.Windows.Forms.Button()
        Me.btnNextNode = New System.Windows.Forms.Button()
        Me.btnParentNode = New System.Windows.Forms.Button()
        Me.btnCildNode = New System.Windows.Forms.Button()
        Me.colAttribute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ValidationErrorText:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Text:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "ValidationStatus:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "NamespaceURI:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "PlaceholderText:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "BaseName:"
        '
        'lblBaseName
        '
        Me.lblBaseName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBaseName.Location = New System.Drawing.Point(118, 9)
        Me.lblBaseName.Name = "lblBaseName"
        Me.lblBaseName.Size = New System.Drawing.Size(200, 15)
        Me.lblBaseName.TabIndex = 1
        '
        'lblNamespaceURI
        '
        Me.lblNamespaceURI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNamespaceURI.Location = New System.Drawing.Point(118, 39)
        Me.lblNamespaceURI.Name = "lblNamespaceURI"
        Me.lblNamespaceURI.Size = New System.Drawing.Size(200, 15)
        Me.lblNamespaceURI.TabIndex = 1
        '
        'lblText
        '
        Me.lblText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblText.Location = New System.Drawing.Point(118, 103)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(200, 15)
        Me.lblText.TabIndex = 1
        '
        'lblValidationStatus
        '
        Me.lblValidationStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValidationStatus.Location = New System.Drawing.Point(118, 167)
        Me.lblValidationStatus.Name = "lblValidationStatus"
        Me.lblValidationStatus.Size = New System.Drawing.Size(200, 15)
        Me.lblValidationStatus.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 199)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Level:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 231)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "XPath:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Attributes:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAttribute, Me.colValue})
        Me.DataGridView1.Location = New System.Drawing.Point(15, 282)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(303, 79)
        Me.DataGridView1.TabIndex = 2
        '
        'btnApplyAttributes
        '
        Me.btnApplyAttributes.Location = New System.Drawing.Point(343, 337)
        Me.btnApplyAttributes.Name = "btnApplyAttributes"
        Me.btnApplyAttributes.Size = New System.Drawing.Size(70, 24)
        Me.btnApplyAttributes.TabIndex = 3
        Me.btnApplyAttributes.Text = "Apply"
        Me.btnApplyAttributes.UseVisualStyleBackColor = True
        '
        'lblLevel
        '
        Me.lblLevel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLevel.Location = New System.Drawing.Point(118, 199)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(200, 15)
        Me.lblLevel.TabIndex = 1
        '
        'lblXPath
        '
        Me.lblXPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblXPath.Location = New System.Drawing.Point(118, 231)
        Me.lblXPath.Name = "lblXPath"
        Me.lblXPath.Size = New System.Drawing.Size(200, 15)
        Me.lblXPath.TabIndex = 1
        '
        'txtPlaceholderText
        '
        Me.txtPlaceholderText.Location = New System.Drawing.Point(118, 68)
        Me.txtPlaceholderText.Name = "txtPlaceholderText"
        Me.txtPlaceholderText.Size = New System.Drawing.Size(200, 20)
        Me.txtPlaceholderText.TabIndex = 4
        '
        'txtValidationErrorText
        '
        Me.txtValidationErrorText.Location = New System.Drawing.Point(118, 132)
        Me.txtValidationErrorText.Name = "txtValidationErrorText"
        Me.txtValidationErrorText.Size = New System.Drawing.Size(200, 20)
        Me.txtValidationErrorText.TabIndex = 5
        '
        'btnApplyPlaceholderText
        '
        Me.btnApplyPlaceholderText.Location = New System.Drawing.Point(343, 67)
        Me.btnApplyPlaceholderText.Name = "btnApplyPlaceholderText"
        Me.btnApplyPlaceholderText.Size = New System.Drawing.Size(70, 24)
        Me.btnApplyPlaceholderText.TabIndex = 6
        Me.btnApplyPlaceholderText.Text = "Apply"
        Me.btnApplyPlaceholderText.UseVisualStyleBackColor = True
        '
        'btnApplyValdationErrortext
        '
        Me.btnApplyValdationErrortext.Location = New System.Drawing.Point(343, 127)
        Me.btnApplyValdationErrortext.Name = "btnApplyValdationErrortext"
        Me.btnApplyValdationErrortext.Size = New System.Drawing.Size(70, 24)
        Me.btnApplyValdationErrortext.TabIndex = 6
        Me.btnApplyValdationErrortext.Text = "Apply"
        Me.btnApplyValdationErrortext.UseVisualStyleBackColor = True
        '
        'btnCopyXPath
        '
        Me.btnCopyXPath.Location = New System.Drawing.Point(343, 223)
        Me.btnCopyXPath.Name = "btnCopyXPath"
        Me.btnCopyXPath.Size = New System.Drawing.Size(70, 24)
        Me.btnCopyXPath.TabIndex = 6
        Me.btnCopyXPath.Text = "Copy"
        Me.btnCopyXPath.UseVisualStyleBackColor = True
        '
        'btnPreviousNode
        '
        Me.btnPreviousNode.Location = New System.Drawing.Point(127, 388)
        Me.btnPreviousNode.Name = "btnPreviousNode"
        Me.btnPreviousNode.Size = New System.Drawing.Size(90, 24)
        Me.btnPreviousNode.TabIndex = 6
        Me.btnPreviousNode.Text = "Previous Node"
        Me.btnPreviousNode.UseVisualStyleBackColor = True
        '
        'btnNextNode
        '
        Me.btnNextNode.Location = New System.Drawing.Point(225, 388)
        Me.btnNextNode.Name = "btnNextNode"
        Me.btnNextNode.Size = New System.Drawing.Size(90, 24)
        Me.btnNextNode.TabIndex = 6
        Me.btnNextNode.Text = "Next Node"
        Me.btnNextNode.UseVisualStyleBackColor = True
        '
        'btnParentNode
        '
        Me.btnParentNode.Location = New System.Drawing.Point(29, 388)
        Me.btnParentNode.Name = "btnParentNode"
        Me.btnParentNode.Size = New System.Drawing.Size(90, 24)
        Me.btnParentNode.TabIndex = 6
        Me.btnParentNode.Text = "Parent"
        Me.btnParentNode.UseVisualStyleBackColor = True
        '
        'btnCildNode
        '
        Me.btnCildNode.Location = New System.Drawing.Point(323, 388)
        Me.btnCildNode.Name = "btnCildNode"
        Me.btnCildNode.Size = New System.Drawing.Size(90, 24)
        Me.btnCildNode.TabIndex = 6
        Me.btnCildNode.Text = "Child"
        Me.btnCildNode.UseVisualStyleBackColor = True
        '
        'colAttribute
        '
        Me.colAttribute.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colAttribute.HeaderText = "Attribute"
        Me.colAttribute.Name = "colAttribute"
        Me.colAttribute.ReadOnly = True
        Me.colAttribute.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAttribute.Width = 52
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colValue.HeaderText = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colValue.Width = 40
        '
        'nodeProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 430)
        Me.Controls.Add(Me.btnCildNode)
        Me.Controls.Add(Me.btnNextNode)
        Me.Controls.Add(Me.btnParentNode)
        Me.Controls.Add(Me.btnPreviousNode)
        Me.Controls.Add(Me.btnCopyXPath)
        Me.Controls.Add(Me.btnApplyValdationErrortext)
        Me.Controls.Add(Me.btnApplyPlaceholderText)
        Me.Controls.Add(Me.txtValidationErrorText)
        Me.Controls.Add(Me.txtPlaceholderText)
        Me.Controls.Add(Me.btnApplyAttributes)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblXPath)
        Me.Controls.Add(Me.lblLevel)
        Me.Controls.Add(Me.lblValidationStatus)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.lblNamespaceURI)
        Me.Controls.Add(Me.lblBaseName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "nodeProperties"
        Me.Text = "Node Properties"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblBaseName As System.Windows.Forms.Label
    Friend WithEvents lblNamespaceURI As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lblValidationStatus As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnApplyAttributes As System.Windows.Forms.Button
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents lblXPath As System.Windows.Forms.Label
    Friend WithEvents txtPlaceholderText As System.Windows.Forms.TextBox
    Friend WithEvents txtValidationErrorText As System.Windows.Forms.TextBox
    Friend WithEvents btnApplyPlaceholderText As System.Windows.Forms.Button
    Friend WithEvents btnApplyValdationErrortext As System.Windows.Forms.Button
    Friend WithEvents btnCopyXPath As System.Windows.Forms.Button
    Friend WithEvents btnPreviousNode As System.Windows.Forms.Button
    Friend WithEvents btnNextNode As System.Windows.Forms.Button
    Friend WithEvents btnParentNode As System.Windows.Forms.Button
    Friend WithEvents btnCildNode As System.Windows.Forms.Button
    Friend WithEvents colAttribute As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
