Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "   Windows Form Designer generated code -Part9 of 9 "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        '
        'btnRemoveAppt
        '
        Me.btnRemoveAppt.Location = New System.Drawing.Point(328, 312)
        Me.btnRemoveAppt.Name = "btnRemoveAppt"
        Me.btnRemoveAppt.Size = New System.Drawing.Size(80, 23)
        Me.btnRemoveAppt.TabIndex = 8
        Me.btnRemoveAppt.Text = "Remove"
        Me.btnRemoveAppt.UseVisualStyleBackColor = True
        '
        'btnEditAppt
        '
        Me.btnEditAppt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditAppt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditAppt.Location = New System.Drawing.Point(240, 312)
        Me.btnEditAppt.Name = "btnEditAppt"
        Me.btnEditAppt.Size = New System.Drawing.Size(80, 23)
        Me.btnEditAppt.TabIndex = 7
        Me.btnEditAppt.Text = "View/Edit"
        Me.btnEditAppt.UseVisualStyleBackColor = True
        '
        'btnAddAppt
        '
        Me.btnAddAppt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddAppt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAppt.Location = New System.Drawing.Point(152, 312)
        Me.btnAddAppt.Name = "btnAddAppt"
        Me.btnAddAppt.Size = New System.Drawing.Size(80, 23)
        Me.btnAddAppt.TabIndex = 6
        Me.btnAddAppt.Text = "Add"
        Me.btnAddAppt.UseVisualStyleBackColor = True
        '
        'dtApptTo
        '
        Me.dtApptTo.CustomFormat = "MM/dd/yyyy h:mm tt"
        Me.dtApptTo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtApptTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtApptTo.Location = New System.Drawing.Point(248, 48)
        Me.dtApptTo.Name = "dtApptTo"
        Me.dtApptTo.Size = New System.Drawing.Size(152, 23)
        Me.dtApptTo.TabIndex = 4
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label117.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(224, 52)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(28, 16)
        Me.Label117.TabIndex = 5
        Me.Label117.Text = "To:"
        '
        'dtApptFrom
        '
        Me.dtApptFrom.CustomFormat = "MM/dd/yyyy h:mm tt"
        Me.dtApptFrom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtApptFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtApptFrom.Location = New System.Drawing.Point(56, 48)
        Me.dtApptFrom.Name = "dtApptFrom"
        Me.dtApptFrom.Size = New System.Drawing.Size(152, 23)
        Me.dtApptFrom.TabIndex = 1
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label116.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(16, 52)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(43, 16)
        Me.Label116.TabIndex = 3
        Me.Label116.Text = "From:"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(8, 24)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(126, 16)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Show appointments:"
        '
        'lvAppointments
        '
        Me.lvAppointments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.lvAppointments.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvAppointments.FullRowSelect = True
        Me.lvAppointments.Location = New System.Drawing.Point(8, 80)
        Me.lvAppointments.MultiSelect = False
        Me.lvAppointments.Name = "lvAppointments"
        Me.lvAppointments.Size = New System.Drawing.Size(408, 224)
        Me.lvAppointments.SmallImageList = Me.ImageList2
        Me.lvAppointments.TabIndex = 0
        Me.lvAppointments.UseCompatibleStateImageBehavior = False
        Me.lvAppointments.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = ""
        Me.ColumnHeader16.Width = 23
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Subject"
        Me.ColumnHeader13.Width = 136
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Date/Time"
        Me.ColumnHeader14.Width = 113
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Status"
        Me.ColumnHeader15.Width = 112
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = My.Resources.Resources.Calendar
        Me.PictureBox19.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 28
        Me.PictureBox19.TabStop = False
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label119.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(56, 16)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(158, 25)
        Me.Label119.TabIndex = 27
        Me.Label119.Text = "Appointments"
        '
        'pnlImmune
        '
        Me.pnlImmune.BackColor = System.Drawing.Color.Beige
        Me.pnlImmune.Controls.Add(Me.Button19)
        Me.pnlImmune.Controls.Add(Me.Button20)
        Me.pnlImmune.Controls.Add(Me.GroupBox19)
        Me.pnlImmune.Controls.Add(Me.PictureBox24)
        Me.pnlImmune.Controls.Add(Me.Label123)
        Me.pnlImmune.Enabled = False
        Me.pnlImmune.Location = New System.Drawing.Point(238, 378)
        Me.pnlImmune.Name = "pnlImmune"
        Me.pnlImmune.Size = New System.Drawing.Size(440, 552)
        Me.pnlImmune.TabIndex = 33
        Me.pnlImmune.Tag = "immune"
        Me.pnlImmune.Visible = False
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.btnRemoveImmunization)
        Me.GroupBox19.Controls.Add(Me.btnEditImmunization)
        Me.GroupBox19.Controls.Add(Me.btnAddImmunization)
        Me.GroupBox19.Controls.Add(Me.lvImmune)
        Me.GroupBox19.Controls.Add(Me.Panel7)
        Me.GroupBox19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox19.TabIndex = 30
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Immunization Records"
        '
        'btnRemoveImmunization
        '
        Me.btnRemoveImmunization.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveImmunization.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveImmunization.Location = New System.Drawing.Point(344, 232)
        Me.btnRemoveImmunization.Name = "btnRemoveImmunization"
        Me.btnRemoveImmunization.Size = New System.Drawing.Size(72, 23)
        Me.btnRemoveImmunization.TabIndex = 7
        Me.btnRemoveImmunization.Text = "Remove"
        Me.btnRemoveImmunization.UseVisualStyleBackColor = True
        '
        'btnEditImmunization
        '
        Me.btnEditImmunization.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditImmunization.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditImmunization.Location = New System.Drawing.Point(264, 232)
        Me.btnEditImmunization.Name = "btnEditImmunization"
        Me.btnEditImmunization.Size = New System.Drawing.Size(72, 23)
        Me.btnEditImmunization.TabIndex = 6
        Me.btnEditImmunization.Text = "Edit"
        Me.btnEditImmunization.UseVisualStyleBackColor = True
        '
        'btnAddImmunization
        '
        Me.btnAddImmunization.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddImmunization.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddImmunization.Location = New System.Drawing.Point(184, 232)
        Me.btnAddImmunization.Name = "btnAddImmunization"
        Me.btnAddImmunization.Size = New System.Drawing.Size(72, 23)
        Me.btnAddImmunization.TabIndex = 5
        Me.btnAddImmunization.Text = "Add"
        Me.btnAddImmunization.UseVisualStyleBackColor = True
        '
        'lvImmune
        '
        Me.lvImmune.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader42, Me.ColumnHeader43})
        Me.lvImmune.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvImmune.FullRowSelect = True
        Me.lvImmune.HideSelection = False
        Me.lvImmune.Location = New System.Drawing.Point(8, 24)
        Me.lvImmune.MultiSelect = False
        Me.lvImmune.Name = "lvImmune"
        Me.lvImmune.Size = New System.Drawing.Size(408, 200)
        Me.lvImmune.TabIndex = 4
        Me.lvImmune.UseCompatibleStateImageBehavior = False
        Me.lvImmune.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Vaccination"
        Me.ColumnHeader42.Width = 238
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "Date"
        Me.ColumnHeader43.Width = 126
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.rtfImmune)
        Me.Panel7.Controls.Add(Me.ToolBar9)
        Me.Panel7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(8, 296)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(408, 184)
        Me.Panel7.TabIndex = 3
        '
        'rtfImmune
        '
        Me.rtfImmune.ContextMenuStripDefault = Nothing
        Me.rtfImmune.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfImmune.Location = New System.Drawing.Point(0, 24)
        Me.rtfImmune.Name = "rtfImmune"
        Me.rtfImmune.ShowCutCopyPasteContextMenu = True
        Me.rtfImmune.ShowCutCopyPasteContextMenuStrip = False
        Me.rtfImmune.Size = New System.Drawing.Size(408, 160)
        Me.rtfImmune.TabIndex = 4
        Me.rtfImmune.Text = ""
        Me.rtfImmune.UnderlineYOffset = 0
        Me.rtfImmune.UseUndoCompatibleTextAccess = False
        '
        'ToolBar9
        '
        Me.ToolBar9.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar9.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton128, Me.ToolBarButton129, Me.ToolBarButton130, Me.ToolBarButton131, Me.ToolBarButton132, Me.ToolBarButton133, Me.ToolBarButton134, Me.ToolBarButton135, Me.ToolBarButton136, Me.ToolBarButton137, Me.ToolBarButton138, Me.ToolBarButton139, Me.ToolBarButton140, Me.ToolBarButton141, Me.ToolBarButton142, Me.ToolBarButton143, Me.ToolBarButton144, Me.ToolBarButton145})
        Me.ToolBar9.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar9.Divider = False
        Me.ToolBar9.DropDownArrows = True
        Me.ToolBar9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar9.ImageList = Me.ImageList2
        Me.ToolBar9.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar9.Name = "ToolBar9"
        Me.ToolBar9.ShowToolTips = True
        Me.ToolBar9.Size = New System.Drawing.Size(408, 26)
        Me.ToolBar9.TabIndex = 1
        Me.ToolBar9.Wrappable = False
        '
        'ToolBarButton128
        '
        Me.ToolBarButton128.ImageIndex = 0
        Me.ToolBarButton128.Name = "ToolBarButton128"
        Me.ToolBarButton128.Tag = "font"
        Me.ToolBarButton128.ToolTipText = "Font"
        '
        'ToolBarButton129
        '
        Me.ToolBarButton129.Name = "ToolBarButton129"
        Me.ToolBarButton129.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton130
        '
        Me.ToolBarButton130.ImageIndex = 1
        Me.ToolBarButton130.Name = "ToolBarButton130"
        Me.ToolBarButton130.Tag = "cut"
        Me.ToolBarButton130.ToolTipText = "Cut"
        '
        'ToolBarButton131
        '
        Me.ToolBarButton131.ImageIndex = 2
        Me.ToolBarButton131.Name = "ToolBarButton131"
        Me.ToolBarButton131.Tag = "copy"
        Me.ToolBarButton131.ToolTipText = "Copy"
        '
        'ToolBarButton132
        '
        Me.ToolBarButton132.ImageIndex = 3
        Me.ToolBarButton132.Name = "ToolBarButton132"
        Me.ToolBarButton132.Tag = "paste"
        Me.ToolBarButton132.ToolTipText = "Paste"
        '
        'ToolBarButton133
        '
        Me.ToolBarButton133.Name = "ToolBarButton133"
        Me.ToolBarButton133.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton134
        '
        Me.ToolBarButton134.ImageIndex = 7
        Me.ToolBarButton134.Name = "ToolBarButton134"
        Me.ToolBarButton134.Tag = "bold"
        Me.ToolBarButton134.ToolTipText = "Bold"
        '
        'ToolBarButton135
        '
        Me.ToolBarButton135.ImageIndex = 8
        Me.ToolBarButton135.Name = "ToolBarButton135"
        Me.ToolBarButton135.Tag = "italic"
        Me.ToolBarButton135.ToolTipText = "Italic"
        '
        'ToolBarButton136
        '
        Me.ToolBarButton136.ImageIndex = 9
        Me.ToolBarButton136.Name = "ToolBarButton136"
        Me.ToolBarButton136.Tag = "underline"
        Me.ToolBarButton136.ToolTipText = "Underline"
        '
        'ToolBarButton137
        '
        Me.ToolBarButton137.Name = "ToolBarButton137"
        Me.ToolBarButton137.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton138
        '
        Me.ToolBarButton138.ImageIndex = 4
        Me.ToolBarButton138.Name = "ToolBarButton138"
        Me.ToolBarButton138.Tag = "left"
        Me.ToolBarButton138.ToolTipText = "Left Align"
        '
        'ToolBarButton139
        '
        Me.ToolBarButton139.ImageIndex = 5
        Me.ToolBarButton139.Name = "ToolBarButton139"
        Me.ToolBarButton139.Tag = "center"
        Me.ToolBarButton139.ToolTipText = "Center"
        '
        'ToolBarButton140
        '
        Me.ToolBarButton140.ImageIndex = 6
        Me.ToolBarButton140.Name = "ToolBarButton140"
        Me.ToolBarButton140.Tag = "right"
        Me.ToolBarButton140.ToolTipText = "Right Align"
        '
        'ToolBarButton141
        '
        Me.ToolBarButton141.Name = "ToolBarButton141"
        Me.ToolBarButton141.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton142
        '
        Me.ToolBarButton142.ImageIndex = 13
        Me.ToolBarButton142.Name = "ToolBarButton142"
        Me.ToolBarButton142.Tag = "ul"
        Me.ToolBarButton142.ToolTipText = "Bullets"
        '
        'ToolBarButton143
        '
        Me.ToolBarButton143.DropDownMenu = Me.HighlightContext
        Me.ToolBarButton143.ImageIndex = 10
        Me.ToolBarButton143.Name = "ToolBarButton143"
        Me.ToolBarButton143.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton143.Tag = "highlight"
        Me.ToolBarButton143.ToolTipText = "Highlight Text"
        '
        'ToolBarButton144
        '
        Me.ToolBarButton144.ImageIndex = 11
        Me.ToolBarButton144.Name = "ToolBarButton144"
        Me.ToolBarButton144.Tag = "hrule"
        Me.ToolBarButton144.ToolTipText = "Horizontal Rule"
        '
        'ToolBarButton145
        '
        Me.ToolBarButton145.ImageIndex = 14
        Me.ToolBarButton145.Name = "ToolBarButton145"
        Me.ToolBarButton145.Tag = "spell"
        Me.ToolBarButton145.ToolTipText = "Spell Check"
        '
        'PictureBox24
        '
        Me.PictureBox24.ErrorImage = Nothing
        Me.PictureBox24.Image = My.Resources.Resources.Syringe_and_Vial
        Me.PictureBox24.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 28
        Me.PictureBox24.TabStop = False
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(56, 16)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(249, 25)
        Me.Label123.TabIndex = 27
        Me.Label123.Text = "Immunization Records"
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(664, 558)
        Me.Controls.Add(Me.pnlPrint)
        Me.Controls.Add(Me.pnlAppointments)
        Me.Controls.Add(Me.pnlSignin)
        Me.Controls.Add(Me.pnlSpecial)
        Me.Controls.Add(Me.pnlHelp)
        Me.Controls.Add(Me.pnlOptions)
        Me.Controls.Add(Me.pnlName)
        Me.Controls.Add(Me.pnlInsurance)
        Me.Controls.Add(Me.pnlImmune)
        Me.Controls.Add(Me.pnlWelcome)
        Me.Controls.Add(Me.pnlChart)
        Me.Controls.Add(Me.pnlResearch)
        Me.Controls.Add(Me.pnlEye)
        Me.Controls.Add(Me.pnlSupplements)
        Me.Controls.Add(Me.pnlPrescriptions)
        Me.Controls.Add(Me.pnlRecommend)
        Me.Controls.Add(Me.pnlGalsaLia)
        Me.Controls.Add(Me.pnlDiet)
        Me.Controls.Add(Me.pnlHistory)
        Me.Controls.Add(Me.pnlContacts)
        Me.Controls.Add(Me.pnlDoctor)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label114)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(670, 584)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GalsaLia!™"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlInsurance.ResumeLayout(False)
        Me.pnlInsurance.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlDoctor.ResumeLayout(False)
        Me.pnlDoctor.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlHistory.ResumeLayout(False)
        Me.pnlHistory.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.pnlGalsaLia.ResumeLayout(False)
        Me.pnlGalsaLia.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlPrescriptions.ResumeLayout(False)
        Me.pnlPrescriptions.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.udUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSupplements.ResumeLayout(False)
        Me.pnlSupplements.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.udSuppFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEye.ResumeLayout(False)
        Me.pnlEye.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnlChart.ResumeLayout(False)
        Me.pnlChart.PerformLayout()
        Me.grpBPressure.ResumeLayout(False)
        Me.grpFatigue.ResumeLayout(False)
        Me.grpPainLevel.ResumeLayout(False)
        Me.grpEstrogen.ResumeLayout(False)
        Me.grpInfantWeight.ResumeLayout(False)
        Me.grpInfantLength.ResumeLayout(False)
        Me.grpHeight.ResumeLayout(False)
        Me.grpWeight.ResumeLayout(False)
        Me.grpSodium.ResumeLayout(False)
        Me.grpSodium.PerformLayout()
        Me.grpBGlucose.ResumeLayout(False)
        Me.grpSteps.ResumeLayout(False)
        Me.grpSteps.PerformLayout()
        Me.grpCholesterol.ResumeLayout(False)
        Me.grpSleep.ResumeLayout(False)
        Me.grpFever.ResumeLayout(False)
        Me.grpPeriod.ResumeLayout(False)
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlResearch.ResumeLayout(False)
        Me.pnlResearch.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.pnlHelp.ResumeLayout(False)
        Me.pnlHelp.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOrder.ResumeLayout(False)
        Me.grpOrder.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.pnlContacts.ResumeLayout(False)
        Me.pnlContacts.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSignin.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.pbDeleteUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSignin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrint.ResumeLayout(False)
        Me.pnlPrint.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.pnlRecommend.ResumeLayout(False)
        Me.pnlRecommend.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDiet.ResumeLayout(False)
        Me.pnlDiet.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWelcome.ResumeLayout(False)
        Me.pnlWelcome.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSpecial.ResumeLayout(False)
        Me.pnlSpecial.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAppointments.ResumeLayout(False)
        Me.pnlAppointments.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImmune.ResumeLayout(False)
        Me.pnlImmune.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
