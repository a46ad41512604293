Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.btnPrintBPressure.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintBPressure.Location = New System.Drawing.Point(328, 280)
        Me.btnPrintBPressure.Name = "btnPrintBPressure"
        Me.btnPrintBPressure.Size = New System.Drawing.Size(88, 23)
        Me.btnPrintBPressure.TabIndex = 7
        Me.btnPrintBPressure.Text = "Print Data..."
        Me.btnPrintBPressure.UseVisualStyleBackColor = True
        '
        'btnEditBPressure
        '
        Me.btnEditBPressure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditBPressure.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditBPressure.Location = New System.Drawing.Point(328, 48)
        Me.btnEditBPressure.Name = "btnEditBPressure"
        Me.btnEditBPressure.Size = New System.Drawing.Size(88, 23)
        Me.btnEditBPressure.TabIndex = 4
        Me.btnEditBPressure.Text = "Edit"
        Me.btnEditBPressure.UseVisualStyleBackColor = True
        '
        'btnRemoveBPressure
        '
        Me.btnRemoveBPressure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveBPressure.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveBPressure.Location = New System.Drawing.Point(328, 72)
        Me.btnRemoveBPressure.Name = "btnRemoveBPressure"
        Me.btnRemoveBPressure.Size = New System.Drawing.Size(88, 23)
        Me.btnRemoveBPressure.TabIndex = 5
        Me.btnRemoveBPressure.Text = "Remove"
        Me.btnRemoveBPressure.UseVisualStyleBackColor = True
        '
        'btnAddBPressure
        '
        Me.btnAddBPressure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddBPressure.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddBPressure.Location = New System.Drawing.Point(328, 24)
        Me.btnAddBPressure.Name = "btnAddBPressure"
        Me.btnAddBPressure.Size = New System.Drawing.Size(88, 23)
        Me.btnAddBPressure.TabIndex = 3
        Me.btnAddBPressure.Text = "Add"
        Me.btnAddBPressure.UseVisualStyleBackColor = True
        '
        'btnViewBPressure
        '
        Me.btnViewBPressure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewBPressure.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewBPressure.Location = New System.Drawing.Point(328, 304)
        Me.btnViewBPressure.Name = "btnViewBPressure"
        Me.btnViewBPressure.Size = New System.Drawing.Size(88, 23)
        Me.btnViewBPressure.TabIndex = 6
        Me.btnViewBPressure.Text = "View Chart..."
        Me.btnViewBPressure.UseVisualStyleBackColor = True
        '
        'lvBPressure
        '
        Me.lvBPressure.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader12, Me.ColumnHeader5})
        Me.lvBPressure.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvBPressure.FullRowSelect = True
        Me.lvBPressure.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvBPressure.HideSelection = False
        Me.lvBPressure.Location = New System.Drawing.Point(8, 24)
        Me.lvBPressure.Name = "lvBPressure"
        Me.lvBPressure.Size = New System.Drawing.Size(312, 304)
        Me.lvBPressure.TabIndex = 2
        Me.lvBPressure.UseCompatibleStateImageBehavior = False
        Me.lvBPressure.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Systolic"
        Me.ColumnHeader3.Width = 99
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Diastolic"
        Me.ColumnHeader4.Width = 118
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Pulse"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Date"
        Me.ColumnHeader5.Width = 53
        '
        'grpFatigue
        '
        Me.grpFatigue.Controls.Add(Me.lvFatigue)
        Me.grpFatigue.Controls.Add(Me.btnViewFatigue)
        Me.grpFatigue.Controls.Add(Me.btnEditFatigue)
        Me.grpFatigue.Controls.Add(Me.btnRemoveFatigue)
        Me.grpFatigue.Controls.Add(Me.btnAddFatigue)
        Me.grpFatigue.Enabled = False
        Me.grpFatigue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpFatigue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFatigue.Location = New System.Drawing.Point(49, 482)
        Me.grpFatigue.Name = "grpFatigue"
        Me.grpFatigue.Size = New System.Drawing.Size(424, 336)
        Me.grpFatigue.TabIndex = 48
        Me.grpFatigue.TabStop = False
        Me.grpFatigue.Text = "Fatigue"
        Me.grpFatigue.Visible = False
        '
        'lvFatigue
        '
        Me.lvFatigue.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader47, Me.ColumnHeader48})
        Me.lvFatigue.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvFatigue.FullRowSelect = True
        Me.lvFatigue.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFatigue.HideSelection = False
        Me.lvFatigue.Location = New System.Drawing.Point(8, 18)
        Me.lvFatigue.Name = "lvFatigue"
        Me.lvFatigue.Size = New System.Drawing.Size(312, 310)
        Me.lvFatigue.TabIndex = 6
        Me.lvFatigue.UseCompatibleStateImageBehavior = False
        Me.lvFatigue.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "Fatigue Level"
        Me.ColumnHeader47.Width = 118
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Date/Time"
        Me.ColumnHeader48.Width = 150
        '
        'btnViewFatigue
        '
        Me.btnViewFatigue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewFatigue.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewFatigue.Location = New System.Drawing.Point(328, 304)
        Me.btnViewFatigue.Name = "btnViewFatigue"
        Me.btnViewFatigue.Size = New System.Drawing.Size(85, 23)
        Me.btnViewFatigue.TabIndex = 10
        Me.btnViewFatigue.Text = "View Chart..."
        Me.btnViewFatigue.UseVisualStyleBackColor = True
        '
        'btnEditFatigue
        '
        Me.btnEditFatigue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditFatigue.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditFatigue.Location = New System.Drawing.Point(329, 42)
        Me.btnEditFatigue.Name = "btnEditFatigue"
        Me.btnEditFatigue.Size = New System.Drawing.Size(85, 23)
        Me.btnEditFatigue.TabIndex = 8
        Me.btnEditFatigue.Text = "Edit"
        Me.btnEditFatigue.UseVisualStyleBackColor = True
        '
        'btnRemoveFatigue
        '
        Me.btnRemoveFatigue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveFatigue.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveFatigue.Location = New System.Drawing.Point(329, 66)
        Me.btnRemoveFatigue.Name = "btnRemoveFatigue"
        Me.btnRemoveFatigue.Size = New System.Drawing.Size(85, 23)
        Me.btnRemoveFatigue.TabIndex = 9
        Me.btnRemoveFatigue.Text = "Remove"
        Me.btnRemoveFatigue.UseVisualStyleBackColor = True
        '
        'btnAddFatigue
        '
        Me.btnAddFatigue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddFatigue.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddFatigue.Location = New System.Drawing.Point(329, 18)
        Me.btnAddFatigue.Name = "btnAddFatigue"
        Me.btnAddFatigue.Size = New System.Drawing.Size(85, 23)
        Me.btnAddFatigue.TabIndex = 7
        Me.btnAddFatigue.Text = "Add"
        Me.btnAddFatigue.UseVisualStyleBackColor = True
        '
        'grpPainLevel
        '
        Me.grpPainLevel.Controls.Add(Me.btnPrintPainData)
        Me.grpPainLevel.Controls.Add(Me.btnEditPainTopic)
        Me.grpPainLevel.Controls.Add(Me.btnRemovePainTopic)
        Me.grpPainLevel.Controls.Add(Me.btnAddPainTopic)
        Me.grpPainLevel.Controls.Add(Me.cbPainTopic)
        Me.grpPainLevel.Controls.Add(Me.lvPainLevel)
        Me.grpPainLevel.Controls.Add(Me.btnViewPainChart)
        Me.grpPainLevel.Controls.Add(Me.btnEditPain)
        Me.grpPainLevel.Controls.Add(Me.btnRemovePain)
        Me.grpPainLevel.Controls.Add(Me.btnAddPain)
        Me.grpPainLevel.Enabled = False
        Me.grpPainLevel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpPainLevel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPainLevel.Location = New System.Drawing.Point(289, 284)
        Me.grpPainLevel.Name = "grpPainLevel"
        Me.grpPainLevel.Size = New System.Drawing.Size(424, 336)
        Me.grpPainLevel.TabIndex = 40
        Me.grpPainLevel.TabStop = False
        Me.grpPainLevel.Text = "Pain Level"
        Me.grpPainLevel.Visible = False
        '
        'btnPrintPainData
        '
        Me.btnPrintPainData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintPainData.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintPainData.Location = New System.Drawing.Point(328, 278)
        Me.btnPrintPainData.Name = "btnPrintPainData"
        Me.btnPrintPainData.Size = New System.Drawing.Size(85, 23)
        Me.btnPrintPainData.TabIndex = 11
        Me.btnPrintPainData.Text = "Print Data..."
        Me.btnPrintPainData.UseVisualStyleBackColor = True
        '
        'btnEditPainTopic
        '
        Me.btnEditPainTopic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditPainTopic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditPainTopic.Location = New System.Drawing.Point(256, 64)
        Me.btnEditPainTopic.Name = "btnEditPainTopic"
        Me.btnEditPainTopic.Size = New System.Drawing.Size(77, 23)
        Me.btnEditPainTopic.TabIndex = 4
        Me.btnEditPainTopic.Text = "Rename"
        Me.btnEditPainTopic.UseVisualStyleBackColor = True
        '
        'btnRemovePainTopic
        '
        Me.btnRemovePainTopic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemovePainTopic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemovePainTopic.Location = New System.Drawing.Point(336, 64)
        Me.btnRemovePainTopic.Name = "btnRemovePainTopic"
        Me.btnRemovePainTopic.Size = New System.Drawing.Size(77, 23)
        Me.btnRemovePainTopic.TabIndex = 5
        Me.btnRemovePainTopic.Text = "Remove"
        Me.btnRemovePainTopic.UseVisualStyleBackColor = True
        '
        'btnAddPainTopic
        '
        Me.btnAddPainTopic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddPainTopic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPainTopic.Location = New System.Drawing.Point(176, 64)
        Me.btnAddPainTopic.Name = "btnAddPainTopic"
        Me.btnAddPainTopic.Size = New System.Drawing.Size(77, 23)
        Me.btnAddPainTopic.TabIndex = 3
        Me.btnAddPainTopic.Text = "New Topic"
        Me.btnAddPainTopic.UseVisualStyleBackColor = True
        '
        'cbPainTopic
        '
        Me.cbPainTopic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPainTopic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbPainTopic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPainTopic.FormattingEnabled = True
        Me.cbPainTopic.Location = New System.Drawing.Point(8, 32)
        Me.cbPainTopic.Name = "cbPainTopic"
        Me.cbPainTopic.Size = New System.Drawing.Size(408, 24)
        Me.cbPainTopic.TabIndex = 2
        '
        'lvPainLevel
        '
        Me.lvPainLevel.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader46})
        Me.lvPainLevel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvPainLevel.FullRowSelect = True
        Me.lvPainLevel.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPainLevel.HideSelection = False
        Me.lvPainLevel.Location = New System.Drawing.Point(8, 120)
        Me.lvPainLevel.Name = "lvPainLevel"
        Me.lvPainLevel.Size = New System.Drawing.Size(312, 208)
        Me.lvPainLevel.TabIndex = 6
        Me.lvPainLevel.UseCompatibleStateImageBehavior = False
        Me.lvPainLevel.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Pain Level"
        Me.ColumnHeader23.Width = 118
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Date/Time"
        Me.ColumnHeader24.Width = 150
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "Action Taken"
        '
        'btnViewPainChart
        '
        Me.btnViewPainChart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewPainChart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewPainChart.Location = New System.Drawing.Point(328, 304)
        Me.btnViewPainChart.Name = "btnViewPainChart"
        Me.btnViewPainChart.Size = New System.Drawing.Size(85, 23)
        Me.btnViewPainChart.TabIndex = 10
        Me.btnViewPainChart.Text = "View Chart..."
        Me.btnViewPainChart.UseVisualStyleBackColor = True
        '
        'btnEditPain
        '
        Me.btnEditPain.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditPain.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditPain.Location = New System.Drawing.Point(328, 144)
        Me.btnEditPain.Name = "btnEditPain"
        Me.btnEditPain.Size = New System.Drawing.Size(85, 23)
        Me.btnEditPain.TabIndex = 8
        Me.btnEditPain.Text = "Edit"
        Me.btnEditPain.UseVisualStyleBackColor = True
        '
        'btnRemovePain
        '
        Me.btnRemovePain.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemovePain.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemovePain.Location = New System.Drawing.Point(328, 168)
        Me.btnRemovePain.Name = "btnRemovePain"
        Me.btnRemovePain.Size = New System.Drawing.Size(85, 23)
        Me.btnRemovePain.TabIndex = 9
        Me.btnRemovePain.Text = "Remove"
        Me.btnRemovePain.UseVisualStyleBackColor = True
        '
        'btnAddPain
        '
        Me.btnAddPain.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddPain.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPain.Location = New System.Drawing.Point(328, 120)
        Me.btnAddPain.Name = "btnAddPain"
        Me.btnAddPain.Size = New System.Drawing.Size(85, 23)
        Me.btnAddPain.TabIndex = 7
        Me.btnAddPain.Text = "Add"
        Me.btnAddPain.UseVisualStyleBackColor = True
        '
        'grpEstrogen
        '
        Me.grpEstrogen.Controls.Add(Me.btnEditEstrogen)
        Me.grpEstrogen.Controls.Add(Me.btnRemoveEstrogen)
        Me.grpEstrogen.Controls.Add(Me.btnAddEstrogen)
        Me.grpEstrogen.Controls.Add(Me.lvEstrogen)
        Me.grpEstrogen.Controls.Add(Me.btnViewEstrogen)
        Me.grpEstrogen.Enabled = False
        Me.grpEstrogen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpEstrogen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEstrogen.Location = New System.Drawing.Point(72, 455)
        Me.grpEstrogen.Name = "grpEstrogen"
        Me.grpEstrogen.Size = New System.Drawing.Size(424, 336)
        Me.grpEstrogen.TabIndex = 47
        Me.grpEstrogen.TabStop = False
        Me.grpEstrogen.Text = "Estrogen"
        Me.grpEstrogen.Visible = False
        '
        'btnEditEstrogen
        '
        Me.btnEditEstrogen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditEstrogen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditEstrogen.Location = New System.Drawing.Point(328, 48)
        Me.btnEditEstrogen.Name = "btnEditEstrogen"
        Me.btnEditEstrogen.Size = New System.Drawing.Size(88, 23)
        Me.btnEditEstrogen.TabIndex = 4
        Me.btnEditEstrogen.Text = "Edit"
        Me.btnEditEstrogen.UseVisualStyleBackColor = True
        '
        'btnRemoveEstrogen
        '
        Me.btnRemoveEstrogen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveEstrogen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEstrogen.Location = New System.Drawing.Point(328, 72)
        Me.btnRemoveEstrogen.Name = "btnRemoveEstrogen"
        Me.btnRemoveEstrogen.Size = New System.Drawing.Size(88, 23)
        Me.btnRemoveEstrogen.TabIndex = 5
        Me.btnRemoveEstrogen.Text = "Remove"
        Me.btnRemoveEstrogen.UseVisualStyleBackColor = True
        '
        'btnAddEstrogen
        '
        Me.btnAddEstrogen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddEstrogen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEstrogen.Location = New System.Drawing.Point(328, 24)
        Me.btnAddEstrogen.Name = "btnAddEstrogen"
        Me.btnAddEstrogen.Size = New System.Drawing.Size(88, 23)
        Me.btnAddEstrogen.TabIndex = 3
        Me.btnAddEstrogen.Text = "Add"
        Me.btnAddEstrogen.UseVisualStyleBackColor = True
        '
        'lvEstrogen
        '
        Me.lvEstrogen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader44, Me.ColumnHeader45})
        Me.lvEstrogen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvEstrogen.FullRowSelect = True
        Me.lvEstrogen.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvEstrogen.HideSelection = False
        Me.lvEstrogen.Location = New System.Drawing.Point(8, 24)
        Me.lvEstrogen.Name = "lvEstrogen"
        Me.lvEstrogen.Size = New System.Drawing.Size(312, 304)
        Me.lvEstrogen.TabIndex = 2
        Me.lvEstrogen.UseCompatibleStateImageBehavior = False
        Me.lvEstrogen.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "Estrogen (pg/mL)"
        Me.ColumnHeader44.Width = 128
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "Date"
        Me.ColumnHeader45.Width = 132
        '
        'btnViewEstrogen
        '
        Me.btnViewEstrogen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewEstrogen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewEstrogen.Location = New System.Drawing.Point(328, 304)
        Me.btnViewEstrogen.Name = "btnViewEstrogen"
        Me.btnViewEstrogen.Size = New System.Drawing.Size(88, 23)
        Me.btnViewEstrogen.TabIndex = 6
        Me.btnViewEstrogen.Text = "View Chart..."
        Me.btnViewEstrogen.UseVisualStyleBackColor = True
        '
        'grpInfantWeight
        '
        Me.grpInfantWeight.Controls.Add(Me.btnEditInfantWeight)
        Me.grpInfantWeight.Controls.Add(Me.btnRemoveInfantWeight)
        Me.grpInfantWeight.Controls.Add(Me.btnAddInfantWeight)
        Me.grpInfantWeight.Controls.Add(Me.lvInfantWeight)
        Me.grpInfantWeight.Controls.Add(Me.btnViewInfantWeight)
        Me.grpInfantWeight.Enabled = False
        Me.grpInfantWeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpInfantWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpInfantWeight.Location = New System.Drawing.Point(96, 436)
        Me.grpInfantWeight.Name = "grpInfantWeight"
        Me.grpInfantWeight.Size = New System.Drawing.Size(424, 336)
        Me.grpInfantWeight.TabIndex = 46
        Me.grpInfantWeight.TabStop = False
        Me.grpInfantWeight.Text = "Infant Weight Chart"
        Me.grpInfantWeight.Visible = False
        '
        'btnEditInfantWeight
        '
        Me.btnEditInfantWeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditInfantWeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditInfantWeight.Location = New System.Drawing.Point(328, 48)
        Me.btnEditInfantWeight.Name = "btnEditInfantWeight"
        Me.btnEditInfantWeight.Size = New System.Drawing.Size(88, 23)
        Me.btnEditInfantWeight.TabIndex = 4
        Me.btnEditInfantWeight.Text = "Edit"
        Me.btnEditInfantWeight.UseVisualStyleBackColor = True
        '
        'btnRemoveInfantWeight
        '
        Me.btnRemoveInfantWeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveInfantWeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveInfantWeight.Location = New System.Drawing.Point(328, 72)
        Me.btnRemoveInfantWeight.Name = "btnRemoveInfantWeight"
        Me.btnRemoveInfantWeight.Size = New System.Drawing.Size(88, 23)
        Me.btnRemoveInfantWeight.TabIndex = 5
        Me.btnRemoveInfantWeight.Text = "Remove"
        Me.btnRemoveInfantWeight.UseVisualStyleBackColor = True
        '
        'btnAddInfantWeight
        '
        Me.btnAddInfantWeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddInfantWeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddInfantWeight.Location = New System.Drawing.Point(328, 24)
        Me.btnAddInfantWeight.Name = "btnAddInfantWeight"
        Me.btnAddInfantWeight.Size = New System.Drawing.Size(88, 23)
        Me.btnAddInfantWeight.TabIndex = 3
        Me.btnAddInfantWeight.Text = "Add"
        Me.btnAddInfantWeight.UseVisualStyleBackColor = True
        '
        'lvInfantWeight
        '
        Me.lvInfantWeight.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader40})
        Me.lvInfantWeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvInfantWeight.FullRowSelect = True
        Me.lvInfantWeight.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvInfantWeight.HideSelection = False
        Me.lvInfantWeight.Location = New System.Drawing.Point(8, 24)
        Me.lvInfantWeight.Name = "lvInfantWeight"
        Me.lvInfantWeight.Size = New System.Drawing.Size(312, 304)
        Me.lvInfantWeight.TabIndex = 2
        Me.lvInfantWeight.UseCompatibleStateImageBehavior = False
        Me.lvInfantWeight.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Weight"
        Me.ColumnHeader21.Width = 118
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Age"
        Me.ColumnHeader22.Width = 118
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "Date"
        '
        'btnViewInfantWeight
        '
        Me.btnViewInfantWeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewInfantWeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewInfantWeight.Location = New System.Drawing.Point(328, 304)
        Me.btnViewInfantWeight.Name = "btnViewInfantWeight"
        Me.btnViewInfantWeight.Size = New System.Drawing.Size(88, 23)
        Me.btnViewInfantWeight.TabIndex = 6
        Me.btnViewInfantWeight.Text = "View Chart..."
        Me.btnViewInfantWeight.UseVisualStyleBackColor = True
        '
        'grpInfantLength
        '
        Me.grpInfantLength.Controls.Add(Me.btnEditInfantLength)
        Me.grpInfantLength.Controls.Add(Me.btnRemoveInfantLength)
        Me.grpInfantLength.Controls.Add(Me.btnAddInfantLength)
        Me.grpInfantLength.Controls.Add(Me.lvInfantLength)
        Me.grpInfantLength.Controls.Add(Me.btnViewInfantLength)
        Me.grpInfantLength.Enabled = False
        Me.grpInfantLength.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpInfantLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpInfantLength.Location = New System.Drawing.Point(120, 417)
        Me.grpInfantLength.Name = "grpInfantLength"
        Me.grpInfantLength.Size = New System.Drawing.Size(424, 336)
        Me.grpInfantLength.TabIndex = 45
        Me.grpInfantLength.TabStop = False
        Me.grpInfantLength.Text = "Infant Length Chart"
        Me.grpInfantLength.Visible = False
        '
        'btnEditInfantLength
        '
        Me.btnEditInfantLength.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditInfantLength.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditInfantLength.Location = New System.Drawing.Point(328, 48)
        Me.btnEditInfantLength.Name = "btnEditInfantLength"
        Me.btnEditInfantLength.Size = New System.Drawing.Size(88, 23)
        Me.btnEditInfantLength.TabIndex = 4
        Me.btnEditInfantLength.Text = "Edit"
        Me.btnEditInfantLength.UseVisualStyleBackColor = True
        '
        'btnRemoveInfantLength
        '
        Me.btnRemoveInfantLength.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveInfantLength.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveInfantLength.Location = New System.Drawing.Point(328, 72)
        Me.btnRemoveInfantLength.Name = "btnRemoveInfantLength"
        Me.btnRemoveInfantLength.Size = New System.Drawing.Size(88, 23)
        Me.btnRemoveInfantLength.TabIndex = 5
        Me.btnRemoveInfantLength.Text = "Remove"
        Me.btnRemoveInfantLength.UseVisualStyleBackColor = True
        '
        'btnAddInfantLength
        '
        Me.btnAddInfantLength.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddInfantLength.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddInfantLength.Location = New System.Drawing.Point(328, 24)
        Me.btnAddInfantLength.Name = "btnAddInfantLength"
        Me.btnAddInfantLength.Size = New System.Drawing.Size(88, 23)
        Me.btnAddInfantLength.TabIndex = 3
        Me.btnAddInfantLength.Text = "Add"
        Me.btnAddInfantLength.UseVisualStyleBackColor = True
        '
        'lvInfantLength
        '
        Me.lvInfantLength.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader41})
        Me.lvInfantLength.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvInfantLength.FullRowSelect = True
        Me.lvInfantLength.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvInfantLength.HideSelection = False
        Me.lvInfantLength.Location = New System.Drawing.Point(8, 24)
        Me.lvInfantLength.Name = "lvInfantLength"
        Me.lvInfantLength.Size = New System.Drawing.Size(312, 304)
        Me.lvInfantLength.TabIndex = 2
        Me.lvInfantLength.UseCompatibleStateImageBehavior = False
        Me.lvInfantLength.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Length"
        Me.ColumnHeader19.Width = 118
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Age"
        Me.ColumnHeader20.Width = 118
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "Date"
        '
        'btnViewInfantLength
        '
        Me.btnViewInfantLength.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewInfantLength.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewInfantLength.Location = New System.Drawing.Point(328, 304)
        Me.btnViewInfantLength.Name = "btnViewInfantLength"
        Me.btnViewInfantLength.Size = New System.Drawing.Size(88, 23)
        Me.btnViewInfantLength.TabIndex = 6
        Me.btnViewInfantLength.Text = "View Chart..."
        Me.btnViewInfantLength.UseVisualStyleBackColor = True
        '
        'grpHeight
        '
        Me.grpHeight.Controls.Add(Me.btnEditHeight)
        Me.grpHeight.Controls.Add(Me.btnRemoveHeight)
        Me.grpHeight.Controls.Add(Me.btnAddHeight)
        Me.grpHeight.Controls.Add(Me.lvHeight)
        Me.grpHeight.Controls.Add(Me.btnViewHeight)
        Me.grpHeight.Enabled = False
        Me.grpHeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHeight.Location = New System.Drawing.Point(144, 398)
        Me.grpHeight.Name = "grpHeight"
        Me.grpHeight.Size = New System.Drawing.Size(424, 336)
        Me.grpHeight.TabIndex = 7
        Me.grpHeight.TabStop = False
        Me.grpHeight.Text = "Height"
        Me.grpHeight.Visible = False
        '
        'btnEditHeight
        '
        Me.btnEditHeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditHeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditHeight.Location = New System.Drawing.Point(328, 48)
        Me.btnEditHeight.Name = "btnEditHeight"
        Me.btnEditHeight.Size = New System.Drawing.Size(88, 23)
        Me.btnEditHeight.TabIndex = 4
        Me.btnEditHeight.Text = "Edit"
        Me.btnEditHeight.UseVisualStyleBackColor = True
        '
        'btnRemoveHeight
        '
        Me.btnRemoveHeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveHeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveHeight.Location = New System.Drawing.Point(328, 72)
        Me.btnRemoveHeight.Name = "btnRemoveHeight"
        Me.btnRemoveHeight.Size = New System.Drawing.Size(88, 23)
        Me.btnRemoveHeight.TabIndex = 5
        Me.btnRemoveHeight.Text = "Remove"
        Me.btnRemoveHeight.UseVisualStyleBackColor = True
        '
        'btnAddHeight
        '
        Me.btnAddHeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddHeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddHeight.Location = New System.Drawing.Point(328, 24)
        Me.btnAddHeight.Name = "btnAddHeight"
        Me.btnAddHeight.Size = New System.Drawing.Size(88, 23)
        Me.btnAddHeight.TabIndex = 3
        Me.btnAddHeight.Text = "Add"
        Me.btnAddHeight.UseVisualStyleBackColor = True
        '
        'lvHeight
        '
        Me.lvHeight.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lvHeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvHeight.FullRowSelect = True
        Me.lvHeight.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvHeight.HideSelection = False
        Me.lvHeight.Location = New System.Drawing.Point(8, 24)
        Me.lvHeight.Name = "lvHeight"
        Me.lvHeight.Size = New System.Drawing.Size(312, 304)
        Me.lvHeight.TabIndex = 2
        Me.lvHeight.UseCompatibleStateImageBehavior = False
        Me.lvHeight.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Height"
        Me.ColumnHeader17.Width = 118
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Date"
        Me.ColumnHeader18.Width = 118
        '
        'btnViewHeight
        '
        Me.btnViewHeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewHeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewHeight.Location = New System.Drawing.Point(328, 304)
        Me.btnViewHeight.Name = "btnViewHeight"
        Me.btnViewHeight.Size = New System.Drawing.Size(88, 23)
        Me.btnViewHeight.TabIndex = 6
        Me.btnViewHeight.Text = "View Chart..."
        Me.btnViewHeight.UseVisualStyleBackColor = True
        '
        'grpWeight
        '
        Me.grpWeight.Controls.Add(Me.btnEditWeightItem)
        Me.grpWeight.Controls.Add(Me.btnRemoveWeightItem)
        Me.grpWeight.Controls.Add(Me.btnAddWeightItem)
        Me.grpWeight.Controls.Add(Me.lvWeight)
        Me.grpWeight.Controls.Add(Me.btnViewWeightChart)
        Me.grpWeight.Enabled = False
        Me.grpWeight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWeight.Location = New System.Drawing.Point(384, 208)
        Me.grpWeight.Name = "grpWeight"
        Me.grpWeight.Size = New System.Drawing.Size(424, 336)
        Me.grpWeight.TabIndex = 0
        Me.grpWeight.TabStop = False
        Me.grpWeight.Text = "Weight"
        Me.grpWeight.Visible = False
        '
        'btnEditWeightItem
        '
        Me.btnEditWeightItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditWeightItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditWeightItem.Location = New System.Drawing.Point(328, 48)
        Me.btnEditWeightItem.Name = "btnEditWeightItem"
        Me.btnEditWeightItem.Size = New System.Drawing.Size(88, 23)
        Me.btnEditWeightItem.TabIndex = 4
        Me.btnEditWeightItem.Text = "Edit"
        Me.btnEditWeightItem.UseVisualStyleBackColor = True
        '
        'btnRemoveWeightItem
        '
        Me.btnRemoveWeightItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveWeightItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveWeightItem.Location = New System.Drawing.Point(328, 72)
        Me.btnRemoveWeightItem.Name = "btnRemoveWeightItem"
        Me.btnRemoveWeightItem.Size = New System.Drawing.Size(88, 23)
        Me.btnRemoveWeightItem.TabIndex = 5
        Me.btnRemoveWeightItem.Text = "Remove"
        Me.btnRemoveWeightItem.UseVisualStyleBackColor = True
        '
        'btnAddWeightItem
        '
        Me.btnAddWeightItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddWeightItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddWeightItem.Location = New System.Drawing.Point(328, 24)
        Me.btnAddWeightItem.Name = "btnAddWeightItem"
        Me.btnAddWeightItem.Size = New System.Drawing.Size(88, 23)
        Me.btnAddWeightItem.TabIndex = 3
        Me.btnAddWeightItem.Text = "Add"
        Me.btnAddWeightItem.UseVisualStyleBackColor = True
        '
        'lvWeight
        '
        Me.lvWeight.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvWeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvWeight.FullRowSelect = True
        Me.lvWeight.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvWeight.HideSelection = False
        Me.lvWeight.Location = New System.Drawing.Point(8, 24)
        Me.lvWeight.Name = "lvWeight"
        Me.lvWeight.Size = New System.Drawing.Size(312, 304)
        Me.lvWeight.TabIndex = 2
        Me.lvWeight.UseCompatibleStateImageBehavior = False
        Me.lvWeight.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Weight (lbs.)"
        Me.ColumnHeader1.Width = 118
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Date"
        Me.ColumnHeader2.Width = 118
        '
        'btnViewWeightChart
        '
        Me.btnViewWeightChart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewWeightChart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewWeightChart.Location = New System.Drawing.Point(328, 304)
        Me.btnViewWeightChart.Name = "btnViewWeightChart"
        Me.btnViewWeightChart.Size = New System.Drawing.Size(88, 23)
        Me.btnViewWeightChart.TabIndex = 6
        Me.btnViewWeightChart.Text = "View Chart..."
        Me.btnViewWeightChart.UseVisualStyleBackColor = True
        '
        'grpSodium
        '
        Me.grpSodium.Controls.Add(Me.btnViewSodium)
        Me.grpSodium.Controls.Add(Me.chkSodiumTimes)
        Me.grpSodium.Controls.Add(Me.lblTotalSodium)
        Me.grpSodium.Controls.Add(Me.btnRemoveSodium)
        Me.grpSodium.Controls.Add(Me.btnEditSodium)
        Me.grpSodium.Controls.Add(Me.btnAddSodium)
        Me.grpSodium.Controls.Add(Me.lvSodium)
        Me.grpSodium.Controls.Add(Me.dtpSodium)
        Me.grpSodium.Controls.Add(Me.Label110)
        Me.grpSodium.Enabled = False
        Me.grpSodium.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSodium.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSodium.Location = New System.Drawing.Point(240, 322)
        Me.grpSodium.Name = "grpSodium"
        Me.grpSodium.Size = New System.Drawing.Size(424, 336)
        Me.grpSodium.TabIndex = 41
        Me.grpSodium.TabStop = False
        Me.grpSodium.Text = "Dietary Sodium"
        Me.grpSodium.Visible = False
        '
        'btnViewSodium
        '
        Me.btnViewSodium.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewSodium.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewSodium.Location = New System.Drawing.Point(336, 280)
        Me.btnViewSodium.Name = "btnViewSodium"
        Me.btnViewSodium.Size = New System.Drawing.Size(83, 23)
        Me.btnViewSodium.TabIndex = 6
        Me.btnViewSodium.Text = "View Chart"
        Me.btnViewSodium.UseVisualStyleBackColor = True
        '
        'chkSodiumTimes
        '
        Me.chkSodiumTimes.AutoSize = True
        Me.chkSodiumTimes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSodiumTimes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSodiumTimes.Location = New System.Drawing.Point(16, 80)
        Me.chkSodiumTimes.Name = "chkSodiumTimes"
        Me.chkSodiumTimes.Size = New System.Drawing.Size(165, 21)
        Me.chkSodiumTimes.TabIndex = 1
        Me.chkSodiumTimes.Text = "Show Dates and Times"
        Me.chkSodiumTimes.UseVisualStyleBackColor = True
        '
        'lblTotalSodium
        '
        Me.lblTotalSodium.AutoSize = True
        Me.lblTotalSodium.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSodium.Location = New System.Drawing.Point(8, 312)
        Me.lblTotalSodium.Name = "lblTotalSodium"
        Me.lblTotalSodium.Size = New System.Drawing.Size(186, 16)
        Me.lblTotalSodium.TabIndex = 6
        Me.lblTotalSodium.Text = "Total Daily Dietary Sodium: "
        '
        'btnRemoveSodium
        '
        Me.btnRemoveSodium.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveSodium.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveSodium.Location = New System.Drawing.Point(336, 152)
        Me.btnRemoveSodium.Name = "btnRemoveSodium"
        Me.btnRemoveSodium.Size = New System.Drawing.Size(83, 23)
        Me.btnRemoveSodium.TabIndex = 5
        Me.btnRemoveSodium.Text = "Remove"
        Me.btnRemoveSodium.UseVisualStyleBackColor = True
        '
        'btnEditSodium
        '
        Me.btnEditSodium.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditSodium.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditSodium.Location = New System.Drawing.Point(336, 128)
        Me.btnEditSodium.Name = "btnEditSodium"
        Me.btnEditSodium.Size = New System.Drawing.Size(83, 23)
        Me.btnEditSodium.TabIndex = 4
        Me.btnEditSodium.Text = "Edit"
        Me.btnEditSodium.UseVisualStyleBackColor = True
        '
        'btnAddSodium
        '
        Me.btnAddSodium.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddSodium.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSodium.Location = New System.Drawing.Point(336, 104)
        Me.btnAddSodium.Name = "btnAddSodium"
        Me.btnAddSodium.Size = New System.Drawing.Size(83, 23)
        Me.btnAddSodium.TabIndex = 3
        Me.btnAddSodium.Text = "Add"
        Me.btnAddSodium.UseVisualStyleBackColor = True
        '
        'lvSodium
        '
        Me.lvSodium.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader30, Me.ColumnHeader31})
        Me.lvSodium.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvSodium.FullRowSelect = True
        Me.lvSodium.Location = New System.Drawing.Point(8, 104)
        Me.lvSodium.Name = "lvSodium"
        Me.lvSodium.Size = New System.Drawing.Size(320, 200)
        Me.lvSodium.TabIndex = 2
        Me.lvSodium.UseCompatibleStateImageBehavior = False
        Me.lvSodium.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Food Item"
        Me.ColumnHeader30.Width = 214
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Sodium"
        Me.ColumnHeader31.Width = 64
        '
        'dtpSodium
        '
        Me.dtpSodium.CustomFormat = "MM/dd/yyyy"
        Me.dtpSodium.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpSodium.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSodium.Location = New System.Drawing.Point(8, 40)
        Me.dtpSodium.Name = "dtpSodium"
        Me.dtpSodium.Size = New System.Drawing.Size(112, 23)
        Me.dtpSodium.TabIndex = 0
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label110.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(8, 24)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(34, 16)
        Me.Label110.TabIndex = 1
        Me.Label110.Text = "Date"
        '
        'grpBGlucose
        '
        Me.grpBGlucose.Controls.Add(Me.Button27)
        Me.grpBGlucose.Controls.Add(Me.Button28)
        Me.grpBGlucose.Controls.Add(Me.Button29)
        Me.grpBGlucose.Controls.Add(Me.Button30)
        Me.grpBGlucose.Controls.Add(Me.lvBGlucose)
        Me.grpBGlucose.Enabled = False
        Me.grpBGlucose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpBGlucose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBGlucose.Location = New System.Drawing.Point(336, 246)
        Me.grpBGlucose.Name = "grpBGlucose"
        Me.grpBGlucose.Size = New System.Drawing.Size(424, 336)
        Me.grpBGlucose.TabIndex = 2
        Me.grpBGlucose.TabStop = False
        Me.grpBGlucose.Text = "Glucose Levels"
        Me.grpBGlucose.Visible = False
        '
        'Button27
        '
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(328, 48)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(85, 23)
        Me.Button27.TabIndex = 4
        Me.Button27.Text = "Edit"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(328, 72)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(85, 23)
        Me.Button28.TabIndex = 5
        Me.Button28.Text = "Remove"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(328, 24)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(85, 23)
        Me.Button29.TabIndex = 3
        Me.Button29.Text = "Add"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(328, 304)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(85, 23)
        Me.Button30.TabIndex = 6
        Me.Button30.Text = "View Chart..."
        Me.Button30.UseVisualStyleBackColor = True
        '
        'lvBGlucose
        '
        Me.lvBGlucose.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvBGlucose.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvBGlucose.FullRowSelect = True
        Me.lvBGlucose.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvBGlucose.HideSelection = False
        Me.lvBGlucose.Location = New System.Drawing.Point(8, 24)
        Me.lvBGlucose.Name = "lvBGlucose"
        Me.lvBGlucose.Size = New System.Drawing.Size(312, 304)
        Me.lvBGlucose.TabIndex = 2
        Me.lvBGlucose.UseCompatibleStateImageBehavior = False
        Me.lvBGlucose.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Level (mg/dL)"
        Me.ColumnHeader6.Width = 147
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Date"
        Me.ColumnHeader7.Width = 86
        '
        'grpSteps
        '
        Me.grpSteps.Controls.Add(Me.btnCalcAvgSteps)
        Me.grpSteps.Controls.Add(Me.lblAvgSteps)
        Me.grpSteps.Controls.Add(Me.dtAvgStepsEnd)
        Me.grpSteps.Controls.Add(Me.dtAvgStepsStart)
        Me.grpSteps.Controls.Add(Me.Label81)
        Me.grpSteps.Controls.Add(Me.Label82)
        Me.grpSteps.Controls.Add(Me.Label83)
        Me.grpSteps.Controls.Add(Me.lvSteps)
        Me.grpSteps.Controls.Add(Me.Button57)
        Me.grpSteps.Controls.Add(Me.Button50)
        Me.grpSteps.Controls.Add(Me.Button55)
        Me.grpSteps.Controls.Add(Me.Button56)
        Me.grpSteps.Enabled = False
        Me.grpSteps.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSteps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSteps.Location = New System.Drawing.Point(312, 265)
        Me.grpSteps.Name = "grpSteps"
        Me.grpSteps.Size = New System.Drawing.Size(424, 336)
        Me.grpSteps.TabIndex = 27
        Me.grpSteps.TabStop = False
        Me.grpSteps.Text = "Pedometer"
        Me.grpSteps.Visible = False
        '
        'btnCalcAvgSteps
        '
        Me.btnCalcAvgSteps.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalcAvgSteps.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcAvgSteps.Location = New System.Drawing.Point(56, 272)
        Me.btnCalcAvgSteps.Name = "btnCalcAvgSteps"
        Me.btnCalcAvgSteps.Size = New System.Drawing.Size(88, 23)
        Me.btnCalcAvgSteps.TabIndex = 9
        Me.btnCalcAvgSteps.Text = "Calculate"
        Me.btnCalcAvgSteps.UseVisualStyleBackColor = True
        '
        'lblAvgSteps
        '
        Me.lblAvgSteps.AutoSize = True
        Me.lblAvgSteps.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAvgSteps.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgSteps.Location = New System.Drawing.Point(176, 304)
        Me.lblAvgSteps.Name = "lblAvgSteps"
        Me.lblAvgSteps.Size = New System.Drawing.Size(0, 16)
        Me.lblAvgSteps.TabIndex = 38
        '
        'dtAvgStepsEnd
        '
        Me.dtAvgStepsEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtAvgStepsEnd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtAvgStepsEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtAvgStepsEnd.Location = New System.Drawing.Point(192, 240)
        Me.dtAvgStepsEnd.Name = "dtAvgStepsEnd"
        Me.dtAvgStepsEnd.Size = New System.Drawing.Size(96, 23)
        Me.dtAvgStepsEnd.TabIndex = 8
        '
        'dtAvgStepsStart
        '
        Me.dtAvgStepsStart.CustomFormat = "MM/dd/yyyy"
        Me.dtAvgStepsStart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtAvgStepsStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtAvgStepsStart.Location = New System.Drawing.Point(56, 240)
        Me.dtAvgStepsStart.Name = "dtAvgStepsStart"
    End Sub

End Class
