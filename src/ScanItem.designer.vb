<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScanItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScanItem))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnAddScan = New System.Windows.Forms.Button
        Me.btnViewScan = New System.Windows.Forms.Button
        Me.btnRemoveScan = New System.Windows.Forms.Button
        Me.btnEditScan = New System.Windows.Forms.Button
        Me.btnBrowseScan = New System.Windows.Forms.Button
        Me.lvScans = New System.Windows.Forms.ListView
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnAddScan)
        Me.GroupBox1.Controls.Add(Me.btnViewScan)
        Me.GroupBox1.Controls.Add(Me.btnRemoveScan)
        Me.GroupBox1.Controls.Add(Me.btnEditScan)
        Me.GroupBox1.Controls.Add(Me.btnBrowseScan)
        Me.GroupBox1.Controls.Add(Me.lvScans)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 368)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Attachments"
        '
        'btnAddScan
        '
        Me.btnAddScan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddScan.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddScan.Location = New System.Drawing.Point(336, 48)
        Me.btnAddScan.Name = "btnAddScan"
        Me.btnAddScan.Size = New System.Drawing.Size(80, 23)
        Me.btnAddScan.TabIndex = 7
        Me.btnAddScan.Text = "Scan..."
        Me.btnAddScan.UseVisualStyleBackColor = True
        '
        'btnViewScan
        '
        Me.btnViewScan.Enabled = False
        Me.btnViewScan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewScan.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewScan.Location = New System.Drawing.Point(336, 336)
        Me.btnViewScan.Name = "btnViewScan"
        Me.btnViewScan.Size = New System.Drawing.Size(80, 23)
        Me.btnViewScan.TabIndex = 6
        Me.btnViewScan.Text = "View/Open"
        Me.btnViewScan.UseVisualStyleBackColor = True
        '
        'btnRemoveScan
        '
        Me.btnRemoveScan.Enabled = False
        Me.btnRemoveScan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveScan.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveScan.Location = New System.Drawing.Point(336, 96)
        Me.btnRemoveScan.Name = "btnRemoveScan"
        Me.btnRemoveScan.Size = New System.Drawing.Size(80, 23)
        Me.btnRemoveScan.TabIndex = 5
        Me.btnRemoveScan.Text = "Remove"
        Me.btnRemoveScan.UseVisualStyleBackColor = True
        '
        'btnEditScan
        '
        Me.btnEditScan.Enabled = False
        Me.btnEditScan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditScan.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditScan.Location = New System.Drawing.Point(336, 72)
        Me.btnEditScan.Name = "btnEditScan"
        Me.btnEditScan.Size = New System.Drawing.Size(80, 23)
        Me.btnEditScan.TabIndex = 4
        Me.btnEditScan.Text = "Edit..."
        Me.btnEditScan.UseVisualStyleBackColor = True
        '
        'btnBrowseScan
        '
        Me.btnBrowseScan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseScan.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseScan.Location = New System.Drawing.Point(336, 24)
        Me.btnBrowseScan.Name = "btnBrowseScan"
        Me.btnBrowseScan.Size = New System.Drawing.Size(80, 23)
        Me.btnBrowseScan.TabIndex = 3
        Me.btnBrowseScan.Text = "Attach..."
        Me.btnBrowseScan.UseVisualStyleBackColor = True
        '
        'lvScans
        '
        Me.lvScans.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lvScans.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvScans.FullRowSelect = True
        Me.lvScans.Location = New System.Drawing.Point(8, 24)
        Me.lvScans.Name = "lvScans"
        Me.lvScans.Size = New System.Drawing.Size(320, 336)
        Me.lvScans.TabIndex = 2
        Me.lvScans.UseCompatibleStateImageBehavior = False
        Me.lvScans.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Description"
        Me.ColumnHeader17.Width = 209
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Date"
        Me.ColumnHeader18.Width = 91
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(344, 384)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ScanItem
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(441, 417)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScanItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Attachments"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnViewScan As System.Windows.Forms.Button
    Friend WithEvents btnRemoveScan As System.Windows.Forms.Button
    Friend WithEvents btnEditScan As System.Windows.Forms.Button
    Friend WithEvents btnBrowseScan As System.Windows.Forms.Button
    Friend WithEvents lvScans As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAddScan As System.Windows.Forms.Button
End Class
