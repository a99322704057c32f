<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wordprocessingDocuments
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Me.btnCreateSimpleWordDoc = New System.Windows.Forms.Button
    Me.btnCreateWordDocWithPic = New System.Windows.Forms.Button
    Me.btnHeader = New System.Windows.Forms.Button
    Me.btnChangePicture = New System.Windows.Forms.Button
    Me.btnGetProps = New System.Windows.Forms.Button
    Me.btnCustomXml = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'btnCreateSimpleWordDoc
    '
    Me.btnCreateSimpleWordDoc.Location = New System.Drawing.Point(51, 21)
    Me.btnCreateSimpleWordDoc.Name = "btnCreateSimpleWordDoc"
    Me.btnCreateSimpleWordDoc.Size = New System.Drawing.Size(165, 23)
    Me.btnCreateSimpleWordDoc.TabIndex = 0
    Me.btnCreateSimpleWordDoc.Text = "Create Simple WordDoc"
    Me.btnCreateSimpleWordDoc.UseVisualStyleBackColor = True
    '
    'btnCreateWordDocWithPic
    '
    Me.btnCreateWordDocWithPic.Location = New System.Drawing.Point(51, 50)
    Me.btnCreateWordDocWithPic.Name = "btnCreateWordDocWithPic"
    Me.btnCreateWordDocWithPic.Size = New System.Drawing.Size(165, 23)
    Me.btnCreateWordDocWithPic.TabIndex = 1
    Me.btnCreateWordDocWithPic.Text = "Create Doc with Picture"
    Me.btnCreateWordDocWithPic.UseVisualStyleBackColor = True
    '
    'btnHeader
    '
    Me.btnHeader.Location = New System.Drawing.Point(431, 21)
    Me.btnHeader.Name = "btnHeader"
    Me.btnHeader.Size = New System.Drawing.Size(165, 23)
    Me.btnHeader.TabIndex = 2
    Me.btnHeader.Text = "Header and Footer"
    Me.btnHeader.UseVisualStyleBackColor = True
    '
    'btnChangePicture
    '
    Me.btnChangePicture.Location = New System.Drawing.Point(241, 50)
    Me.btnChangePicture.Name = "btnChangePicture"
    Me.btnChangePicture.Size = New System.Drawing.Size(165, 23)
    Me.btnChangePicture.TabIndex = 3
    Me.btnChangePicture.Text = "Change Picture"
    Me.btnChangePicture.UseVisualStyleBackColor = True
    '
    'btnGetProps
    '
    Me.btnGetProps.Location = New System.Drawing.Point(241, 21)
    Me.btnGetProps.Name = "btnGetProps"
    Me.btnGetProps.Size = New System.Drawing.Size(165, 23)
    Me.btnGetProps.TabIndex = 4
    Me.btnGetProps.Text = "Get DocProps"
    Me.btnGetProps.UseVisualStyleBackColor = True
    '
    'btnCustomXml
    '
    Me.btnCustomXml.Location = New System.Drawing.Point(431, 50)
    Me.btnCustomXml.Name = "btnCustomXml"
    Me.btnCustomXml.Size = New System.Drawing.Size(165, 23)
    Me.btnCustomXml.TabIndex = 5
    Me.btnCustomXml.Text = "Use Custom XML"
    Me.btnCustomXml.UseVisualStyleBackColor = True
    '
    'wordprocessingDocuments
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(641, 103)
    Me.Controls.Add(Me.btnCustomXml)
    Me.Controls.Add(Me.btnGetProps)
    Me.Controls.Add(Me.btnChangePicture)
    Me.Controls.Add(Me.btnHeader)
    Me.Controls.Add(Me.btnCreateWordDocWithPic)
    Me.Controls.Add(Me.btnCreateSimpleWordDoc)
    Me.Name = "wordprocessingDocuments"
    Me.Text = "Form1"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btnCreateSimpleWordDoc As System.Windows.Forms.Button
  Friend WithEvents btnCreateWordDocWithPic As System.Windows.Forms.Button
  Friend WithEvents btnHeader As System.Windows.Forms.Button
  Friend WithEvents btnChangePicture As System.Windows.Forms.Button
  Friend WithEvents btnGetProps As System.Windows.Forms.Button
  Friend WithEvents btnCustomXml As System.Windows.Forms.Button
End Class
