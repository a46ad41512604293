<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstrogenChart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstrogenChart))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.udMinimum = New System.Windows.Forms.NumericUpDown
        Me.udMaximum = New System.Windows.Forms.NumericUpDown
        Me.udSections = New System.Windows.Forms.NumericUpDown
        Me.Button3 = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.udGoal = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpStart = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkBarGraph = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.udMinimum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMaximum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udGoal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 344)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Estrogen Chart"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 324)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(536, 360)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(456, 360)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Print"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(8, 364)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Min."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(96, 364)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Max."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(182, 364)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Sections"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'udMinimum
        '
        Me.udMinimum.Location = New System.Drawing.Point(38, 360)
        Me.udMinimum.Maximum = New Decimal(New Integer() {799, 0, 0, 0})
        Me.udMinimum.Name = "udMinimum"
        Me.udMinimum.Size = New System.Drawing.Size(58, 21)
        Me.udMinimum.TabIndex = 1
        '
        'udMaximum
        '
        Me.udMaximum.Location = New System.Drawing.Point(128, 360)
        Me.udMaximum.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.udMaximum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udMaximum.Name = "udMaximum"
        Me.udMaximum.Size = New System.Drawing.Size(56, 21)
        Me.udMaximum.TabIndex = 2
        Me.udMaximum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udSections
        '
        Me.udSections.Location = New System.Drawing.Point(232, 360)
        Me.udSections.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udSections.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.udSections.Name = "udSections"
        Me.udSections.Size = New System.Drawing.Size(40, 21)
        Me.udSections.TabIndex = 3
        Me.udSections.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.refresh
        Me.Button3.Location = New System.Drawing.Point(400, 358)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 8
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'udGoal
        '
        Me.udGoal.Location = New System.Drawing.Point(344, 360)
        Me.udGoal.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udGoal.Name = "udGoal"
        Me.udGoal.Size = New System.Drawing.Size(48, 21)
        Me.udGoal.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(280, 364)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Goal Level"
        '
        'dtpEnd
        '
        Me.dtpEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEnd.Location = New System.Drawing.Point(179, 384)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(88, 21)
        Me.dtpEnd.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(163, 389)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "To:"
        '
        'dtpStart
        '
        Me.dtpStart.CustomFormat = "MM/dd/yyyy"
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStart.Location = New System.Drawing.Point(67, 384)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(88, 21)
        Me.dtpStart.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(11, 389)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Date From:"
        '
        'chkBarGraph
        '
        Me.chkBarGraph.AutoSize = True
        Me.chkBarGraph.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkBarGraph.Location = New System.Drawing.Point(280, 386)
        Me.chkBarGraph.Name = "chkBarGraph"
        Me.chkBarGraph.Size = New System.Drawing.Size(109, 18)
        Me.chkBarGraph.TabIndex = 7
        Me.chkBarGraph.Text = "Show Bar Graph"
        Me.chkBarGraph.UseVisualStyleBackColor = True
        '
        'EstrogenChart
        '
        Me.AcceptButton = Me.Button3
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(624, 409)
        Me.Controls.Add(Me.chkBarGraph)
        Me.Controls.Add(Me.dtpEnd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtpStart)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.udGoal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.udSections)
        Me.Controls.Add(Me.udMaximum)
        Me.Controls.Add(Me.udMinimum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(632, 443)
        Me.Name = "EstrogenChart"
        Me.Text = "Estrogen Chart"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.udMinimum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMaximum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udGoal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udMinimum As System.Windows.Forms.NumericUpDown
    Friend WithEvents udMaximum As System.Windows.Forms.NumericUpDown
    Friend WithEvents udSections As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents udGoal As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkBarGraph As System.Windows.Forms.CheckBox
End Class
