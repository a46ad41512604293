Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        dtAvgStepsStart.Size = New System.Drawing.Size(96, 23)
        dtAvgStepsStart.TabIndex = 7
        Label81.AutoSize = True
        Label81.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label81.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label81.Location = New System.Drawing.Point(16, 304)
        Label81.Name = "Label81"
        Label81.Size = New System.Drawing.Size(145, 16)
        Label81.TabIndex = 33
        Label81.Text = "Average Daily Steps:"
        Label82.AutoSize = True
        Label82.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label82.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label82.Location = New System.Drawing.Point(160, 244)
        Label82.Name = "Label82"
        Label82.Size = New System.Drawing.Size(23, 16)
        Label82.TabIndex = 37
        Label82.Text = "To"
        Label83.AutoSize = True
        Label83.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label83.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label83.Location = New System.Drawing.Point(16, 244)
        Label83.Name = "Label83"
        Label83.Size = New System.Drawing.Size(38, 16)
        Label83.TabIndex = 36
        Label83.Text = "From"
        lvSteps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9})
        lvSteps.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lvSteps.FullRowSelect = True
        lvSteps.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        lvSteps.HideSelection = False
        lvSteps.Location = New System.Drawing.Point(8, 24)
        lvSteps.Name = "lvSteps"
        lvSteps.Size = New System.Drawing.Size(312, 200)
        lvSteps.TabIndex = 2
        lvSteps.UseCompatibleStateImageBehavior = False
        lvSteps.View = System.Windows.Forms.View.Details
        ColumnHeader8.Text = "Steps"
        ColumnHeader8.Width = 118
        ColumnHeader9.Text = "Date"
        ColumnHeader9.Width = 118
        'Button57
        '
        Button57.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button57.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button57.Location = New System.Drawing.Point(328, 200)
        Button57.Name = "Button57"
        Button57.Size = New System.Drawing.Size(85, 23)
        Button57.TabIndex = 6
        Button57.Text = "View Chart..."
        Button57.UseVisualStyleBackColor = True
        'Button50
        '
        Button50.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button50.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button50.Location = New System.Drawing.Point(328, 48)
        Button50.Name = "Button50"
        Button50.Size = New System.Drawing.Size(85, 23)
        Button50.TabIndex = 4
        Button50.Text = "Edit"
        Button50.UseVisualStyleBackColor = True
        'Button55
        '
        Button55.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button55.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button55.Location = New System.Drawing.Point(328, 72)
        Button55.Name = "Button55"
        Button55.Size = New System.Drawing.Size(85, 23)
        Button55.TabIndex = 5
        Button55.Text = "Remove"
        Button55.UseVisualStyleBackColor = True
        'Button56
        '
        Button56.FlatStyle = System.Windows.Forms.FlatStyle.System
        Button56.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button56.Location = New System.Drawing.Point(328, 24)
        Button56.Name = "Button56"
        Button56.Size = New System.Drawing.Size(85, 23)
        Button56.TabIndex = 3
        Button56.Text = "Add"
        Button56.UseVisualStyleBackColor = True
        'grpCholesterol
        '
        grpCholesterol.Controls.Add(Me.btnEditCholesterol)
        grpCholesterol.Controls.Add(Me.btnRemoveCholesterol)
        grpCholesterol.Controls.Add(Me.btnAddCholesterol)
        grpCholesterol.Controls.Add(Me.btnViewCholesterol)
        grpCholesterol.Controls.Add(Me.lvCholesterol)
        grpCholesterol.Enabled = False
        grpCholesterol.FlatStyle = System.Windows.Forms.FlatStyle.System
        grpCholesterol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpCholesterol.Location = New System.Drawing.Point(264, 303)
        grpCholesterol.Name = "grpCholesterol"
        grpCholesterol.Size = New System.Drawing.Size(424, 336)
        grpCholesterol.TabIndex = 7
        grpCholesterol.TabStop = False
        grpCholesterol.Text = "Cholesterol"
        grpCholesterol.Visible = False
        '
        'btnEditCholesterol
        '
        btnEditCholesterol.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnEditCholesterol.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditCholesterol.Location = New System.Drawing.Point(328, 48)
        btnEditCholesterol.Name = "btnEditCholesterol"
        btnEditCholesterol.Size = New System.Drawing.Size(88, 23)
        btnEditCholesterol.TabIndex = 4
        btnEditCholesterol.Text = "Edit"
        btnEditCholesterol.UseVisualStyleBackColor = True
        '
        'btnRemoveCholesterol
        '
        btnRemoveCholesterol.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRemoveCholesterol.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRemoveCholesterol.Location = New System.Drawing.Point(328, 72)
        btnRemoveCholesterol.Name = "btnRemoveCholesterol"
        btnRemoveCholesterol.Size = New System.Drawing.Size(88, 23)
        btnRemoveCholesterol.TabIndex = 5
        btnRemoveCholesterol.Text = "Remove"
        btnRemoveCholesterol.UseVisualStyleBackColor = True
        '
        'btnAddCholesterol
        '
        btnAddCholesterol.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnAddCholesterol.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnAddCholesterol.Location = New System.Drawing.Point(328, 24)
        btnAddCholesterol.Name = "btnAddCholesterol"
        btnAddCholesterol.Size = New System.Drawing.Size(88, 23)
        btnAddCholesterol.TabIndex = 3
        btnAddCholesterol.Text = "Add"
        btnAddCholesterol.UseVisualStyleBackColor = True
        '
        'btnViewCholesterol
        '
        btnViewCholesterol.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnViewCholesterol.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnViewCholesterol.Location = New System.Drawing.Point(328, 304)
        btnViewCholesterol.Name = "btnViewCholesterol"
        btnViewCholesterol.Size = New System.Drawing.Size(88, 23)
        btnViewCholesterol.TabIndex = 6
        btnViewCholesterol.Text = "View Chart..."
        btnViewCholesterol.UseVisualStyleBackColor = True
        '
        'lvCholesterol
        '
        lvCholesterol.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader29, Me.ColumnHeader28})
        lvCholesterol.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lvCholesterol.FullRowSelect = True
        lvCholesterol.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        lvCholesterol.HideSelection = False
        lvCholesterol.Location = New System.Drawing.Point(8, 24)
        lvCholesterol.Name = "lvCholesterol"
        lvCholesterol.Size = New System.Drawing.Size(312, 304)
        lvCholesterol.TabIndex = 2
        lvCholesterol.UseCompatibleStateImageBehavior = False
        lvCholesterol.View = System.Windows.Forms.View.Details
        ColumnHeader25.Text = "Total"
        ColumnHeader25.Width = 50
        ColumnHeader26.Text = "LDL"
        ColumnHeader26.Width = 50
        ColumnHeader27.Text = "HDL"
        ColumnHeader27.Width = 50
        ColumnHeader29.Text = "Trig."
        ColumnHeader29.Width = 50
        ColumnHeader28.Text = "Date"
        ColumnHeader28.Width = 80
        'grpSleep
        '
        grpSleep.Controls.Add(Me.btnEditSleep)
        grpSleep.Controls.Add(Me.btnRemoveSleep)
        grpSleep.Controls.Add(Me.btnAddSleep)
        grpSleep.Controls.Add(Me.lvSleep)
        grpSleep.Controls.Add(Me.btnViewSleep)
        grpSleep.Enabled = False
        grpSleep.FlatStyle = System.Windows.Forms.FlatStyle.System
        grpSleep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpSleep.Location = New System.Drawing.Point(216, 341)
        grpSleep.Name = "grpSleep"
        grpSleep.Size = New System.Drawing.Size(424, 336)
        grpSleep.TabIndex = 42
        grpSleep.TabStop = False
        grpSleep.Text = "Sleep"
        grpSleep.Visible = False
        '
        'btnEditSleep
        '
        btnEditSleep.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnEditSleep.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditSleep.Location = New System.Drawing.Point(328, 48)
        btnEditSleep.Name = "btnEditSleep"
        btnEditSleep.Size = New System.Drawing.Size(88, 23)
        btnEditSleep.TabIndex = 4
        btnEditSleep.Text = "Edit"
        btnEditSleep.UseVisualStyleBackColor = True
        '
        'btnRemoveSleep
        '
        btnRemoveSleep.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRemoveSleep.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRemoveSleep.Location = New System.Drawing.Point(328, 72)
        btnRemoveSleep.Name = "btnRemoveSleep"
        btnRemoveSleep.Size = New System.Drawing.Size(88, 23)
        btnRemoveSleep.TabIndex = 5
        btnRemoveSleep.Text = "Remove"
        btnRemoveSleep.UseVisualStyleBackColor = True
        '
        'btnAddSleep
        '
        btnAddSleep.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnAddSleep.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnAddSleep.Location = New System.Drawing.Point(328, 24)
        btnAddSleep.Name = "btnAddSleep"
        btnAddSleep.Size = New System.Drawing.Size(88, 23)
        btnAddSleep.TabIndex = 3
        btnAddSleep.Text = "Add"
        btnAddSleep.UseVisualStyleBackColor = True
        '
        'lvSleep
        '
        lvSleep.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader32, Me.ColumnHeader33})
        lvSleep.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lvSleep.FullRowSelect = True
        lvSleep.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        lvSleep.HideSelection = False
        lvSleep.Location = New System.Drawing.Point(8, 24)
        lvSleep.Name = "lvSleep"
        lvSleep.Size = New System.Drawing.Size(312, 304)
        lvSleep.TabIndex = 2
        lvSleep.UseCompatibleStateImageBehavior = False
        lvSleep.View = System.Windows.Forms.View.Details
        ColumnHeader32.Text = "Sleep (hrs.)"
        ColumnHeader32.Width = 118
        ColumnHeader33.Text = "Date"
        ColumnHeader33.Width = 118
        '
        'btnViewSleep
        '
        btnViewSleep.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnViewSleep.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnViewSleep.Location = New System.Drawing.Point(328, 304)
        btnViewSleep.Name = "btnViewSleep"
        btnViewSleep.Size = New System.Drawing.Size(88, 23)
        btnViewSleep.TabIndex = 6
        btnViewSleep.Text = "View Chart..."
        btnViewSleep.UseVisualStyleBackColor = True
        '
        'grpFever
        '
        grpFever.Controls.Add(Me.btnEditFever)
        grpFever.Controls.Add(Me.btnRemoveFever)
        grpFever.Controls.Add(Me.btnAddFever)
        grpFever.Controls.Add(Me.lvFever)
        grpFever.Controls.Add(Me.btnViewFever)
        grpFever.Enabled = False
        grpFever.FlatStyle = System.Windows.Forms.FlatStyle.System
        grpFever.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpFever.Location = New System.Drawing.Point(192, 360)
        grpFever.Name = "grpFever"
        grpFever.Size = New System.Drawing.Size(424, 336)
        grpFever.TabIndex = 43
        grpFever.TabStop = False
        grpFever.Text = "Fever"
        grpFever.Visible = False
        '
        'btnEditFever
        '
        btnEditFever.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnEditFever.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditFever.Location = New System.Drawing.Point(328, 48)
        btnEditFever.Name = "btnEditFever"
        btnEditFever.Size = New System.Drawing.Size(88, 23)
        btnEditFever.TabIndex = 4
        btnEditFever.Text = "Edit"
        btnEditFever.UseVisualStyleBackColor = True
        '
        'btnRemoveFever
        '
        btnRemoveFever.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRemoveFever.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRemoveFever.Location = New System.Drawing.Point(328, 72)
        btnRemoveFever.Name = "btnRemoveFever"
        btnRemoveFever.Size = New System.Drawing.Size(88, 23)
        btnRemoveFever.TabIndex = 5
        btnRemoveFever.Text = "Remove"
        btnRemoveFever.UseVisualStyleBackColor = True
        '
        'btnAddFever
        '
        btnAddFever.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnAddFever.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnAddFever.Location = New System.Drawing.Point(328, 24)
        btnAddFever.Name = "btnAddFever"
        btnAddFever.Size = New System.Drawing.Size(88, 23)
        btnAddFever.TabIndex = 3
        btnAddFever.Text = "Add"
        btnAddFever.UseVisualStyleBackColor = True
        '
        'lvFever
        '
        lvFever.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader34, Me.ColumnHeader35})
        lvFever.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lvFever.FullRowSelect = True
        lvFever.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        lvFever.HideSelection = False
        lvFever.Location = New System.Drawing.Point(8, 24)
        lvFever.Name = "lvFever"
        lvFever.Size = New System.Drawing.Size(312, 304)
        lvFever.TabIndex = 2
        lvFever.UseCompatibleStateImageBehavior = False
        lvFever.View = System.Windows.Forms.View.Details
        ColumnHeader34.Text = "Temperature (ºF)"
        ColumnHeader34.Width = 118
        ColumnHeader35.Text = "Date/Time"
        ColumnHeader35.Width = 118
        '
        'btnViewFever
        '
        btnViewFever.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnViewFever.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnViewFever.Location = New System.Drawing.Point(328, 304)
        btnViewFever.Name = "btnViewFever"
        btnViewFever.Size = New System.Drawing.Size(88, 23)
        btnViewFever.TabIndex = 6
        btnViewFever.Text = "View Chart..."
        btnViewFever.UseVisualStyleBackColor = True
        '
        'grpPeriod
        '
        grpPeriod.Controls.Add(Me.btnEditPeriod)
        grpPeriod.Controls.Add(Me.btnRemovePeriod)
        grpPeriod.Controls.Add(Me.btnAddPeriod)
        grpPeriod.Controls.Add(Me.lvPeriod)
        grpPeriod.Controls.Add(Me.btnPrintPeriod)
        grpPeriod.Enabled = False
        grpPeriod.FlatStyle = System.Windows.Forms.FlatStyle.System
        grpPeriod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpPeriod.Location = New System.Drawing.Point(168, 379)
        grpPeriod.Name = "grpPeriod"
        grpPeriod.Size = New System.Drawing.Size(424, 336)
        grpPeriod.TabIndex = 44
        grpPeriod.TabStop = False
        grpPeriod.Text = "Menstrual Cycle"
        grpPeriod.Visible = False
        '
        'btnEditPeriod
        '
        btnEditPeriod.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnEditPeriod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnEditPeriod.Location = New System.Drawing.Point(328, 48)
        btnEditPeriod.Name = "btnEditPeriod"
        btnEditPeriod.Size = New System.Drawing.Size(88, 23)
        btnEditPeriod.TabIndex = 4
        btnEditPeriod.Text = "Details..."
        btnEditPeriod.UseVisualStyleBackColor = True
        '
        'btnRemovePeriod
        '
        btnRemovePeriod.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRemovePeriod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRemovePeriod.Location = New System.Drawing.Point(328, 72)
        btnRemovePeriod.Name = "btnRemovePeriod"
        btnRemovePeriod.Size = New System.Drawing.Size(88, 23)
        btnRemovePeriod.TabIndex = 5
        btnRemovePeriod.Text = "Remove"
        btnRemovePeriod.UseVisualStyleBackColor = True
        '
        'btnAddPeriod
        '
        btnAddPeriod.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnAddPeriod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnAddPeriod.Location = New System.Drawing.Point(328, 24)
        btnAddPeriod.Name = "btnAddPeriod"
        btnAddPeriod.Size = New System.Drawing.Size(88, 23)
        btnAddPeriod.TabIndex = 3
        btnAddPeriod.Text = "Add"
        btnAddPeriod.UseVisualStyleBackColor = True
        '
        'lvPeriod
        '
        lvPeriod.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39})
        lvPeriod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lvPeriod.FullRowSelect = True
        lvPeriod.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        lvPeriod.HideSelection = False
        lvPeriod.Location = New System.Drawing.Point(8, 24)
        lvPeriod.Name = "lvPeriod"
        lvPeriod.Size = New System.Drawing.Size(312, 304)
        lvPeriod.TabIndex = 2
        lvPeriod.UseCompatibleStateImageBehavior = False
        lvPeriod.View = System.Windows.Forms.View.Details
        ColumnHeader36.Text = "Start Date"
        ColumnHeader36.Width = 79
        ColumnHeader37.Text = "Last Day"
        ColumnHeader37.Width = 76
        ColumnHeader38.Text = "Duration"
        ColumnHeader38.Width = 63
        ColumnHeader39.Text = "Cycle"
        ColumnHeader39.Width = 65
        '
        'btnPrintPeriod
        '
        btnPrintPeriod.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnPrintPeriod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnPrintPeriod.Location = New System.Drawing.Point(328, 304)
        btnPrintPeriod.Name = "btnPrintPeriod"
        btnPrintPeriod.Size = New System.Drawing.Size(88, 23)
        btnPrintPeriod.TabIndex = 6
        btnPrintPeriod.Text = "Print Report"
        btnPrintPeriod.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        GroupBox36.Controls.Add(Me.cbSelectChart2)
        GroupBox36.Controls.Add(Me.Label112)
        GroupBox36.Controls.Add(Me.cbSelectChart1)
        GroupBox36.Controls.Add(Me.Label111)
        GroupBox36.Controls.Add(Me.cbSelectChart)
        GroupBox36.Controls.Add(Me.Label109)
        GroupBox36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox36.Location = New System.Drawing.Point(8, 56)
        GroupBox36.Name = "GroupBox36"
        GroupBox36.Size = New System.Drawing.Size(424, 144)
        GroupBox36.TabIndex = 28
        GroupBox36.TabStop = False
        GroupBox36.Text = "Chart Lists"
        '
        'cbSelectChart2
        '
        cbSelectChart2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbSelectChart2.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbSelectChart2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbSelectChart2.FormattingEnabled = True
        cbSelectChart2.IntegralHeight = False
        cbSelectChart2.Items.AddRange(New Object() {"Select a Chart", "Children's Height Chart", "Infant Length Chart", "Infant Weight Chart", "Menstrual Cycle Chart"})
        cbSelectChart2.Location = New System.Drawing.Point(8, 72)
        cbSelectChart2.Name = "cbSelectChart2"
        cbSelectChart2.Size = New System.Drawing.Size(408, 24)
        cbSelectChart2.TabIndex = 5
        '
        'Label112
        '
        Label112.AutoSize = True
        Label112.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label112.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label112.Location = New System.Drawing.Point(8, 56)
        Label112.Name = "Label112"
        Label112.Size = New System.Drawing.Size(93, 16)
        Label112.TabIndex = 6
        Label112.Text = "Monthly Charts"
        '
        'cbSelectChart1
        '
        cbSelectChart1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbSelectChart1.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbSelectChart1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbSelectChart1.FormattingEnabled = True
        cbSelectChart1.IntegralHeight = False
        cbSelectChart1.Items.AddRange(New Object() {"Select a Chart", "Cholesterol Chart", "Dietary Sodium Chart", "Estrogen Chart", "Fatigue Chart", "Fever Chart", "Glucose Chart", "Pain Level Chart"})
        cbSelectChart1.Location = New System.Drawing.Point(8, 112)
        cbSelectChart1.Name = "cbSelectChart1"
        cbSelectChart1.Size = New System.Drawing.Size(408, 24)
        cbSelectChart1.TabIndex = 3
        '
        'Label111
        '
        Label111.AutoSize = True
        Label111.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label111.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label111.Location = New System.Drawing.Point(8, 96)
        Label111.Name = "Label111"
        Label111.Size = New System.Drawing.Size(109, 16)
        Label111.TabIndex = 4
        Label111.Text = "Monitoring Charts"
        '
        'cbSelectChart
        '
        cbSelectChart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbSelectChart.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbSelectChart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbSelectChart.FormattingEnabled = True
        cbSelectChart.IntegralHeight = False
        cbSelectChart.Items.AddRange(New Object() {"Select a Chart", "Blood Pressure Chart", "Pedometer Chart", "Sleep Chart", "Weight Chart"})
        cbSelectChart.Location = New System.Drawing.Point(8, 32)
        cbSelectChart.Name = "cbSelectChart"
        cbSelectChart.Size = New System.Drawing.Size(408, 24)
        cbSelectChart.TabIndex = 1
        '
        'Label109
        '
        Label109.AutoSize = True
        Label109.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label109.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label109.Location = New System.Drawing.Point(8, 16)
        Label109.Name = "Label109"
        Label109.Size = New System.Drawing.Size(76, 16)
        Label109.TabIndex = 2
        Label109.Text = "Daily Charts"
        '
        'PictureBox13
        '
        PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        PictureBox13.Location = New System.Drawing.Point(8, 8)
        PictureBox13.Name = "PictureBox13"
        PictureBox13.Size = New System.Drawing.Size(40, 40)
        PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox13.TabIndex = 26
        PictureBox13.TabStop = False
        '
        'Label59
        '
        Label59.AutoSize = True
        Label59.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label59.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label59.Location = New System.Drawing.Point(56, 16)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(81, 25)
        Label59.TabIndex = 25
        Label59.Text = "Charts"
        '
        'pnlResearch
        '
        pnlResearch.BackColor = System.Drawing.Color.Beige
        pnlResearch.Controls.Add(Me.Button16)
        pnlResearch.Controls.Add(Me.Button48)
        pnlResearch.Controls.Add(Me.PictureBox14)
        pnlResearch.Controls.Add(Me.Label60)
        pnlResearch.Controls.Add(Me.GroupBox14)
        pnlResearch.Enabled = False
        pnlResearch.Location = New System.Drawing.Point(384, 233)
        pnlResearch.Name = "pnlResearch"
        pnlResearch.Size = New System.Drawing.Size(440, 552)
        pnlResearch.TabIndex = 10
        pnlResearch.Tag = "research"
        pnlResearch.Visible = False
        '
        'Button16
        '
        Button16.Image = My.Resources.Resources.picts2
        Button16.Location = New System.Drawing.Point(336, 8)
        Button16.Name = "Button16"
        Button16.Size = New System.Drawing.Size(43, 40)
        Button16.TabIndex = 28
        ttMessage.SetToolTip(Button16, "Attachments")
        Button16.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Button48.Image = CType(resources.GetObject("Button48.Image"), System.Drawing.Image)
        Button48.Location = New System.Drawing.Point(384, 8)
        Button48.Name = "Button48"
        Button48.Size = New System.Drawing.Size(43, 40)
        Button48.TabIndex = 10
        ttMessage.SetToolTip(Button48, "Save Now")
        Button48.UseVisualStyleBackColor = True
        '
        'PictureBox14
        '
        PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        PictureBox14.Location = New System.Drawing.Point(8, 8)
        PictureBox14.Name = "PictureBox14"
        PictureBox14.Size = New System.Drawing.Size(40, 40)
        PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox14.TabIndex = 26
        PictureBox14.TabStop = False
        '
        'Label60
        '
        Label60.AutoSize = True
        Label60.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label60.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label60.Location = New System.Drawing.Point(56, 16)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(194, 25)
        Label60.TabIndex = 25
        Label60.Text = "Medical Research"
        '
        'GroupBox14
        '
        GroupBox14.Controls.Add(Me.btnRemoveTopic)
        GroupBox14.Controls.Add(Me.btnRenameTopic)
        GroupBox14.Controls.Add(Me.btnNewTopic)
        GroupBox14.Controls.Add(Me.Panel3)
        GroupBox14.Controls.Add(Me.Label16)
        GroupBox14.Controls.Add(Me.cbResearchTitle)
        GroupBox14.FlatStyle = System.Windows.Forms.FlatStyle.System
        GroupBox14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox14.Location = New System.Drawing.Point(8, 56)
        GroupBox14.Name = "GroupBox14"
        GroupBox14.Size = New System.Drawing.Size(424, 488)
        GroupBox14.TabIndex = 0
        GroupBox14.TabStop = False
        GroupBox14.Text = "Topics"
        '
        'btnRemoveTopic
        '
        btnRemoveTopic.Enabled = False
        btnRemoveTopic.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRemoveTopic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRemoveTopic.Location = New System.Drawing.Point(344, 80)
        btnRemoveTopic.Name = "btnRemoveTopic"
        btnRemoveTopic.Size = New System.Drawing.Size(72, 23)
        btnRemoveTopic.TabIndex = 3
        btnRemoveTopic.Text = "Remove"
        btnRemoveTopic.UseVisualStyleBackColor = True
        '
        'btnRenameTopic
        '
        btnRenameTopic.Enabled = False
        btnRenameTopic.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRenameTopic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRenameTopic.Location = New System.Drawing.Point(264, 80)
        btnRenameTopic.Name = "btnRenameTopic"
        btnRenameTopic.Size = New System.Drawing.Size(72, 23)
        btnRenameTopic.TabIndex = 2
        btnRenameTopic.Text = "Rename"
        btnRenameTopic.UseVisualStyleBackColor = True
        '
        'btnNewTopic
        '
        btnNewTopic.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnNewTopic.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnNewTopic.Location = New System.Drawing.Point(184, 80)
        btnNewTopic.Name = "btnNewTopic"
        btnNewTopic.Size = New System.Drawing.Size(72, 23)
        btnNewTopic.TabIndex = 1
        btnNewTopic.Text = "New Topic"
        btnNewTopic.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Panel3.Controls.Add(Me.rtfResearch)
        Panel3.Controls.Add(Me.ToolBar3)
        Panel3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Panel3.Location = New System.Drawing.Point(8, 120)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(408, 360)
        Panel3.TabIndex = 2
        '
        'rtfResearch
        '
        rtfResearch.ContextMenuStripDefault = Nothing
        rtfResearch.Location = New System.Drawing.Point(0, 24)
        rtfResearch.Name = "rtfResearch"
        rtfResearch.ShowCutCopyPasteContextMenu = True
        rtfResearch.ShowCutCopyPasteContextMenuStrip = False
        rtfResearch.Size = New System.Drawing.Size(408, 336)
        rtfResearch.TabIndex = 4
        rtfResearch.Text = ""
        rtfResearch.UnderlineYOffset = 0
        rtfResearch.UseUndoCompatibleTextAccess = False
        '
        'ToolBar3
        '
        ToolBar3.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        ToolBar3.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton18, Me.ToolBarButton19, Me.ToolBarButton20, Me.ToolBarButton21, Me.ToolBarButton22, Me.ToolBarButton23, Me.ToolBarButton24, Me.ToolBarButton25, Me.ToolBarButton26, Me.ToolBarButton27, Me.ToolBarButton28, Me.ToolBarButton29, Me.ToolBarButton30, Me.ToolBarButton31, Me.ToolBarButton32, Me.ToolBarButton33, Me.ToolBarButton34, Me.ToolBarButton125, Me.ToolBarButton127})
        ToolBar3.ButtonSize = New System.Drawing.Size(16, 16)
        ToolBar3.Divider = False
        ToolBar3.DropDownArrows = True
        ToolBar3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolBar3.ImageList = ImageList2
        ToolBar3.Location = New System.Drawing.Point(0, 0)
        ToolBar3.Name = "ToolBar3"
        ToolBar3.ShowToolTips = True
        ToolBar3.Size = New System.Drawing.Size(408, 26)
        ToolBar3.TabIndex = 1
        ToolBar3.Wrappable = False
        '
        'ToolBarButton18
        '
        ToolBarButton18.ImageIndex = 0
        ToolBarButton18.Name = "ToolBarButton18"
        ToolBarButton18.Tag = "font"
        ToolBarButton18.ToolTipText = "Font"
        '
        'ToolBarButton19
        '
        ToolBarButton19.Name = "ToolBarButton19"
        ToolBarButton19.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton20
        '
        ToolBarButton20.ImageIndex = 1
        ToolBarButton20.Name = "ToolBarButton20"
        ToolBarButton20.Tag = "cut"
        ToolBarButton20.ToolTipText = "Cut"
        '
        'ToolBarButton21
        '
        ToolBarButton21.ImageIndex = 2
        ToolBarButton21.Name = "ToolBarButton21"
        ToolBarButton21.Tag = "copy"
        ToolBarButton21.ToolTipText = "Copy"
        '
        'ToolBarButton22
        '
        ToolBarButton22.ImageIndex = 3
        ToolBarButton22.Name = "ToolBarButton22"
        ToolBarButton22.Tag = "paste"
        ToolBarButton22.ToolTipText = "Paste"
        '
        'ToolBarButton23
        '
        ToolBarButton23.Name = "ToolBarButton23"
        ToolBarButton23.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton24
        '
        ToolBarButton24.ImageIndex = 7
        ToolBarButton24.Name = "ToolBarButton24"
        ToolBarButton24.Tag = "bold"
        ToolBarButton24.ToolTipText = "Bold"
        '
        'ToolBarButton25
        '
        ToolBarButton25.ImageIndex = 8
        ToolBarButton25.Name = "ToolBarButton25"
        ToolBarButton25.Tag = "italic"
        ToolBarButton25.ToolTipText = "Italic"
        '
        'ToolBarButton26
        '
        ToolBarButton26.ImageIndex = 9
        ToolBarButton26.Name = "ToolBarButton26"
        ToolBarButton26.Tag = "underline"
        ToolBarButton26.ToolTipText = "Underline"
        '
        'ToolBarButton27
        '
        ToolBarButton27.Name = "ToolBarButton27"
        ToolBarButton27.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton28
        '
        ToolBarButton28.ImageIndex = 4
        ToolBarButton28.Name = "ToolBarButton28"
        ToolBarButton28.Tag = "left"
        ToolBarButton28.ToolTipText = "Left Align"
        '
        'ToolBarButton29
        '
        ToolBarButton29.ImageIndex = 5
        ToolBarButton29.Name = "ToolBarButton29"
        ToolBarButton29.Tag = "center"
        ToolBarButton29.ToolTipText = "Center"
        '
        'ToolBarButton30
        '
        ToolBarButton30.ImageIndex = 6
        ToolBarButton30.Name = "ToolBarButton30"
        ToolBarButton30.Tag = "right"
        ToolBarButton30.ToolTipText = "Right Align"
        '
        'ToolBarButton31
        '
        ToolBarButton31.Name = "ToolBarButton31"
        ToolBarButton31.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton32
        '
        ToolBarButton32.ImageIndex = 13
        ToolBarButton32.Name = "ToolBarButton32"
        ToolBarButton32.Tag = "ul"
        ToolBarButton32.ToolTipText = "Bullets"
        '
        'ToolBarButton33
        '
        ToolBarButton33.DropDownMenu = Me.HighlightContext
        ToolBarButton33.ImageIndex = 10
        ToolBarButton33.Name = "ToolBarButton33"
        ToolBarButton33.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        ToolBarButton33.Tag = "highlight"
        ToolBarButton33.ToolTipText = "Highlight Text"
        '
        'ToolBarButton34
        '
        ToolBarButton34.ImageIndex = 11
        ToolBarButton34.Name = "ToolBarButton34"
        ToolBarButton34.Tag = "hrule"
        ToolBarButton34.ToolTipText = "Horizontal Rule"
        '
        'ToolBarButton125
        '
        ToolBarButton125.ImageIndex = 14
        ToolBarButton125.Name = "ToolBarButton125"
        ToolBarButton125.Tag = "spell"
        ToolBarButton125.ToolTipText = "Spell Check"
        '
        'ToolBarButton127
        '
        ToolBarButton127.ImageIndex = 15
        ToolBarButton127.Name = "ToolBarButton127"
        ToolBarButton127.Tag = "popout"
        ToolBarButton127.ToolTipText = "Open Larger Window"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.Location = New System.Drawing.Point(8, 24)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(96, 16)
        Label16.TabIndex = 1
        Label16.Text = "Research Topic"
        '
        'cbResearchTitle
        '
        cbResearchTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbResearchTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbResearchTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbResearchTitle.FormattingEnabled = True
        cbResearchTitle.Location = New System.Drawing.Point(8, 48)
        cbResearchTitle.Name = "cbResearchTitle"
        cbResearchTitle.Size = New System.Drawing.Size(408, 24)
        cbResearchTitle.TabIndex = 0
        '
        'pnlOptions
        '
        pnlOptions.BackColor = System.Drawing.Color.Beige
        pnlOptions.Controls.Add(Me.GroupBox29)
        pnlOptions.Controls.Add(Me.GroupBox24)
        pnlOptions.Controls.Add(Me.PictureBox15)
        pnlOptions.Controls.Add(Me.Label61)
        pnlOptions.Controls.Add(Me.GroupBox15)
        pnlOptions.Controls.Add(Me.Button51)
        pnlOptions.Enabled = False
        pnlOptions.Location = New System.Drawing.Point(338, 284)
        pnlOptions.Name = "pnlOptions"
        pnlOptions.Size = New System.Drawing.Size(440, 552)
        pnlOptions.TabIndex = 11
        pnlOptions.Tag = "options"
        pnlOptions.Visible = False
        '
        'GroupBox29
        '
        GroupBox29.Controls.Add(Me.cbColorScheme)
        GroupBox29.Controls.Add(Me.Label113)
        GroupBox29.Controls.Add(Me.cbPrinterFontSize)
        GroupBox29.Controls.Add(Me.Label101)
        GroupBox29.Controls.Add(Me.cbPrinterFont)
        GroupBox29.Controls.Add(Me.Label102)
        GroupBox29.Controls.Add(Me.cbDefaultFontSize)
        GroupBox29.Controls.Add(Me.Label73)
        GroupBox29.Controls.Add(Me.cbDefaultFont)
        GroupBox29.Controls.Add(Me.Label72)
        GroupBox29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox29.Location = New System.Drawing.Point(8, 312)
        GroupBox29.Name = "GroupBox29"
        GroupBox29.Size = New System.Drawing.Size(424, 232)
        GroupBox29.TabIndex = 27
        GroupBox29.TabStop = False
        GroupBox29.Text = "General"
        '
        'cbColorScheme
        '
        cbColorScheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbColorScheme.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbColorScheme.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbColorScheme.FormattingEnabled = True
        cbColorScheme.Items.AddRange(New Object() {"Light", "Medium", "Dark"})
        cbColorScheme.Location = New System.Drawing.Point(8, 136)
        cbColorScheme.Name = "cbColorScheme"
        cbColorScheme.Size = New System.Drawing.Size(121, 24)
        cbColorScheme.TabIndex = 37
        '
        'Label113
        '
        Label113.AutoSize = True
        Label113.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label113.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label113.Location = New System.Drawing.Point(8, 120)
        Label113.Name = "Label113"
        Label113.Size = New System.Drawing.Size(88, 16)
        Label113.TabIndex = 38
        Label113.Text = "Color Scheme"
        '
        'cbPrinterFontSize
        '
        cbPrinterFontSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbPrinterFontSize.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbPrinterFontSize.FormattingEnabled = True
        cbPrinterFontSize.IntegralHeight = False
        cbPrinterFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "24", "28", "36", "48", "72"})
        cbPrinterFontSize.Location = New System.Drawing.Point(208, 88)
        cbPrinterFontSize.MaxLength = 3
        cbPrinterFontSize.Name = "cbPrinterFontSize"
        cbPrinterFontSize.Size = New System.Drawing.Size(64, 24)
        cbPrinterFontSize.TabIndex = 4
        '
        'Label101
        '
        Label101.AutoSize = True
        Label101.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label101.Location = New System.Drawing.Point(208, 72)
        Label101.Name = "Label101"
        Label101.Size = New System.Drawing.Size(61, 16)
        Label101.TabIndex = 36
        Label101.Text = "Font Size"
        '
        'cbPrinterFont
        '
        cbPrinterFont.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        cbPrinterFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbPrinterFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbPrinterFont.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbPrinterFont.FormattingEnabled = True
        cbPrinterFont.Location = New System.Drawing.Point(8, 88)
        cbPrinterFont.MaxLength = 255
        cbPrinterFont.Name = "cbPrinterFont"
        cbPrinterFont.Size = New System.Drawing.Size(192, 24)
        cbPrinterFont.TabIndex = 3
        '
        'Label102
        '
        Label102.AutoSize = True
        Label102.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label102.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label102.Location = New System.Drawing.Point(8, 72)
        Label102.Name = "Label102"
        Label102.Size = New System.Drawing.Size(144, 16)
        Label102.TabIndex = 34
        Label102.Text = "Default Font for Printing"
        '
        'cbDefaultFontSize
        '
        cbDefaultFontSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbDefaultFontSize.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbDefaultFontSize.FormattingEnabled = True
        cbDefaultFontSize.IntegralHeight = False
        cbDefaultFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "24", "28", "36", "48", "72"})
        cbDefaultFontSize.Location = New System.Drawing.Point(208, 40)
        cbDefaultFontSize.MaxLength = 3
        cbDefaultFontSize.Name = "cbDefaultFontSize"
        cbDefaultFontSize.Size = New System.Drawing.Size(64, 24)
        cbDefaultFontSize.TabIndex = 2
        '
        'Label73
        '
        Label73.AutoSize = True
        Label73.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label73.Location = New System.Drawing.Point(208, 24)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(61, 16)
        Label73.TabIndex = 32
        Label73.Text = "Font Size"
        '
        'cbDefaultFont
        '
        cbDefaultFont.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        cbDefaultFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cbDefaultFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        cbDefaultFont.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbDefaultFont.FormattingEnabled = True
        cbDefaultFont.Location = New System.Drawing.Point(8, 40)
        cbDefaultFont.MaxLength = 255
        cbDefaultFont.Name = "cbDefaultFont"
        cbDefaultFont.Size = New System.Drawing.Size(192, 24)
        cbDefaultFont.TabIndex = 1
        '
        'Label72
        '
        Label72.AutoSize = True
        Label72.FlatStyle = System.Windows.Forms.FlatStyle.System
        Label72.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.Location = New System.Drawing.Point(8, 24)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(133, 16)
        Label72.TabIndex = 30
        Label72.Text = "Default Font for Notes"
        '
        'GroupBox24
        '
        GroupBox24.Controls.Add(Me.btnRestoreNow)
        GroupBox24.Controls.Add(Me.btnRestoreBrowse)
        GroupBox24.Controls.Add(Me.txtRestore)
        GroupBox24.Controls.Add(Me.Label66)
        GroupBox24.FlatStyle = System.Windows.Forms.FlatStyle.System
        GroupBox24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox24.Location = New System.Drawing.Point(8, 184)
        GroupBox24.Name = "GroupBox24"
        GroupBox24.Size = New System.Drawing.Size(424, 120)
        GroupBox24.TabIndex = 1
        GroupBox24.TabStop = False
        GroupBox24.Text = "Restore"
        '
        'btnRestoreNow
        '
        btnRestoreNow.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRestoreNow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRestoreNow.Location = New System.Drawing.Point(304, 88)
        btnRestoreNow.Name = "btnRestoreNow"
        btnRestoreNow.Size = New System.Drawing.Size(107, 23)
        btnRestoreNow.TabIndex = 3
        btnRestoreNow.Text = "Restore Now"
        btnRestoreNow.UseVisualStyleBackColor = True
        '
        'btnRestoreBrowse
        '
        btnRestoreBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnRestoreBrowse.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnRestoreBrowse.Location = New System.Drawing.Point(336, 32)
        btnRestoreBrowse.Name = "btnRestoreBrowse"
        btnRestoreBrowse.Size = New System.Drawing.Size(75, 23)
        btnRestoreBrowse.TabIndex = 2
        btnRestoreBrowse.Text = "Browse..."
        btnRestoreBrowse.UseVisualStyleBackColor = True
        '
        'txtRestore
        '
        txtRestore.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRestore.Location = New System.Drawing.Point(104, 32)
        txtRestore.MaxLength = 255
        txtRestore.Name = "txtRestore"
    End Sub

End Class
