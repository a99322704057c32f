<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listAllMappings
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
        Me.cboMaps = New System.Windows.Forms.ComboBox
        Me.lblMapInfo = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Address = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.XPath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cboListObjects = New System.Windows.Forms.ComboBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.lblListObjectInfo = New System.Windows.Forms.Label
        Me.ListAddress = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ListXPath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboMaps
        '
        Me.cboMaps.FormattingEnabled = True
        Me.cboMaps.Location = New System.Drawing.Point(12, 25)
        Me.cboMaps.Name = "cboMaps"
        Me.cboMaps.Size = New System.Drawing.Size(178, 21)
        Me.cboMaps.TabIndex = 0
        '
        'lblMapInfo
        '
        Me.lblMapInfo.AutoSize = True
        Me.lblMapInfo.Location = New System.Drawing.Point(208, 28)
        Me.lblMapInfo.Name = "lblMapInfo"
        Me.lblMapInfo.Size = New System.Drawing.Size(33, 13)
        Me.lblMapInfo.TabIndex = 1
        Me.lblMapInfo.Text = "Label"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Address, Me.XPath})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 52)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(540, 119)
        Me.DataGridView1.TabIndex = 2
        '
        'Address
        '
        Me.Address.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Address.HeaderText = "Address"
        Me.Address.Name = "Address"
        Me.Address.ReadOnly = True
        Me.Address.Width = 70
        '
        'XPath
        '
        Me.XPath.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.XPath.HeaderText = "XPath"
        Me.XPath.Name = "XPath"
        Me.XPath.ReadOnly = True
        Me.XPath.Width = 61
        '
        'cboListObjects
        '
        Me.cboListObjects.FormattingEnabled = True
        Me.cboListObjects.Location = New System.Drawing.Point(12, 206)
        Me.cboListObjects.Name = "cboListObjects"
        Me.cboListObjects.Size = New System.Drawing.Size(178, 21)
        Me.cboListObjects.TabIndex = 3
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ListAddress, Me.ListXPath})
        Me.DataGridView2.Location = New System.Drawing.Point(12, 233)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.Size = New System.Drawing.Size(540, 112)
        Me.DataGridView2.TabIndex = 4
        '
        'lblListObjectInfo
        '
        Me.lblListObjectInfo.AutoSize = True
        Me.lblListObjectInfo.Location = New System.Drawing.Point(208, 209)
        Me.lblListObjectInfo.Name = "lblListObjectInfo"
        Me.lblListObjectInfo.Size = New System.Drawing.Size(33, 13)
        Me.lblListObjectInfo.TabIndex = 5
        Me.lblListObjectInfo.Text = "Label"
        '
        'ListAddress
        '
        Me.ListAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ListAddress.HeaderText = "Address"
        Me.ListAddress.Name = "ListAddress"
        Me.ListAddress.ReadOnly = True
        Me.ListAddress.Width = 70
        '
        'ListXPath
        '
        Me.ListXPath.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ListXPath.HeaderText = "XPath"
        Me.ListXPath.Name = "ListXPath"
        Me.ListXPath.ReadOnly = True
        Me.ListXPath.Width = 61
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "XMLMaps:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 189)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "ListObjects:"
        '
        'listAllMappings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 363)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblListObjectInfo)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.cboListObjects)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblMapInfo)
        Me.Controls.Add(Me.cboMaps)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "listAllMappings"
        Me.Text = "List All Mappings"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboMaps As System.Windows.Forms.ComboBox
    Friend WithEvents lblMapInfo As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Address As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents XPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboListObjects As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ListAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ListXPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblListObjectInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
