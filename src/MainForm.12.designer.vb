Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(56, 16)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(117, 25)
        Me.Label54.TabIndex = 25
        Me.Label54.Text = "GalsaLia!™"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button53)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.cbSymptoms)
        Me.GroupBox7.Controls.Add(Me.Panel5)
        Me.GroupBox7.Controls.Add(Me.Button3)
        Me.GroupBox7.Controls.Add(Me.Button1)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Symptoms"
        '
        'Button53
        '
        Me.Button53.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button53.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.Location = New System.Drawing.Point(280, 80)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(64, 23)
        Me.Button53.TabIndex = 2
        Me.Button53.Text = "Rename"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(8, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 16)
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "Entry Date"
        '
        'cbSymptoms
        '
        Me.cbSymptoms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSymptoms.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSymptoms.FormattingEnabled = True
        Me.cbSymptoms.Location = New System.Drawing.Point(8, 48)
        Me.cbSymptoms.Name = "cbSymptoms"
        Me.cbSymptoms.Size = New System.Drawing.Size(408, 24)
        Me.cbSymptoms.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.rtfGalsaLia)
        Me.Panel5.Controls.Add(Me.ToolBar6)
        Me.Panel5.Location = New System.Drawing.Point(8, 120)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(408, 360)
        Me.Panel5.TabIndex = 4
        '
        'rtfGalsaLia
        '
        Me.rtfGalsaLia.AcceptsTab = True
        Me.rtfGalsaLia.ContextMenuStripDefault = Nothing
        Me.rtfGalsaLia.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfGalsaLia.Location = New System.Drawing.Point(0, 32)
        Me.rtfGalsaLia.Name = "rtfGalsaLia"
        Me.rtfGalsaLia.ShowCutCopyPasteContextMenu = True
        Me.rtfGalsaLia.ShowCutCopyPasteContextMenuStrip = False
        Me.rtfGalsaLia.Size = New System.Drawing.Size(408, 328)
        Me.rtfGalsaLia.TabIndex = 4
        Me.rtfGalsaLia.Text = ""
        Me.rtfGalsaLia.UnderlineYOffset = 0
        Me.rtfGalsaLia.UseUndoCompatibleTextAccess = False
        '
        'ToolBar6
        '
        Me.ToolBar6.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar6.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton69, Me.ToolBarButton70, Me.ToolBarButton71, Me.ToolBarButton72, Me.ToolBarButton73, Me.ToolBarButton74, Me.ToolBarButton75, Me.ToolBarButton76, Me.ToolBarButton77, Me.ToolBarButton78, Me.ToolBarButton79, Me.ToolBarButton80, Me.ToolBarButton81, Me.ToolBarButton82, Me.ToolBarButton83, Me.ToolBarButton84, Me.ToolBarButton85, Me.ToolBarButton122})
        Me.ToolBar6.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar6.Divider = False
        Me.ToolBar6.DropDownArrows = True
        Me.ToolBar6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar6.ImageList = Me.ImageList2
        Me.ToolBar6.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar6.Name = "ToolBar6"
        Me.ToolBar6.ShowToolTips = True
        Me.ToolBar6.Size = New System.Drawing.Size(408, 26)
        Me.ToolBar6.TabIndex = 2
        Me.ToolBar6.Wrappable = False
        '
        'ToolBarButton69
        '
        Me.ToolBarButton69.ImageIndex = 0
        Me.ToolBarButton69.Name = "ToolBarButton69"
        Me.ToolBarButton69.Tag = "font"
        Me.ToolBarButton69.ToolTipText = "Font"
        '
        'ToolBarButton70
        '
        Me.ToolBarButton70.Name = "ToolBarButton70"
        Me.ToolBarButton70.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton71
        '
        Me.ToolBarButton71.ImageIndex = 1
        Me.ToolBarButton71.Name = "ToolBarButton71"
        Me.ToolBarButton71.Tag = "cut"
        Me.ToolBarButton71.ToolTipText = "Cut"
        '
        'ToolBarButton72
        '
        Me.ToolBarButton72.ImageIndex = 2
        Me.ToolBarButton72.Name = "ToolBarButton72"
        Me.ToolBarButton72.Tag = "copy"
        Me.ToolBarButton72.ToolTipText = "Copy"
        '
        'ToolBarButton73
        '
        Me.ToolBarButton73.ImageIndex = 3
        Me.ToolBarButton73.Name = "ToolBarButton73"
        Me.ToolBarButton73.Tag = "paste"
        Me.ToolBarButton73.ToolTipText = "Paste"
        '
        'ToolBarButton74
        '
        Me.ToolBarButton74.Name = "ToolBarButton74"
        Me.ToolBarButton74.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton75
        '
        Me.ToolBarButton75.ImageIndex = 7
        Me.ToolBarButton75.Name = "ToolBarButton75"
        Me.ToolBarButton75.Tag = "bold"
        Me.ToolBarButton75.ToolTipText = "Bold"
        '
        'ToolBarButton76
        '
        Me.ToolBarButton76.ImageIndex = 8
        Me.ToolBarButton76.Name = "ToolBarButton76"
        Me.ToolBarButton76.Tag = "italic"
        Me.ToolBarButton76.ToolTipText = "Italic"
        '
        'ToolBarButton77
        '
        Me.ToolBarButton77.ImageIndex = 9
        Me.ToolBarButton77.Name = "ToolBarButton77"
        Me.ToolBarButton77.Tag = "underline"
        Me.ToolBarButton77.ToolTipText = "Underline"
        '
        'ToolBarButton78
        '
        Me.ToolBarButton78.Name = "ToolBarButton78"
        Me.ToolBarButton78.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton79
        '
        Me.ToolBarButton79.ImageIndex = 4
        Me.ToolBarButton79.Name = "ToolBarButton79"
        Me.ToolBarButton79.Tag = "left"
        Me.ToolBarButton79.ToolTipText = "Left Align"
        '
        'ToolBarButton80
        '
        Me.ToolBarButton80.ImageIndex = 5
        Me.ToolBarButton80.Name = "ToolBarButton80"
        Me.ToolBarButton80.Tag = "center"
        Me.ToolBarButton80.ToolTipText = "Center"
        '
        'ToolBarButton81
        '
        Me.ToolBarButton81.ImageIndex = 6
        Me.ToolBarButton81.Name = "ToolBarButton81"
        Me.ToolBarButton81.Tag = "right"
        Me.ToolBarButton81.ToolTipText = "Right Align"
        '
        'ToolBarButton82
        '
        Me.ToolBarButton82.Name = "ToolBarButton82"
        Me.ToolBarButton82.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton83
        '
        Me.ToolBarButton83.ImageIndex = 13
        Me.ToolBarButton83.Name = "ToolBarButton83"
        Me.ToolBarButton83.Tag = "ul"
        Me.ToolBarButton83.ToolTipText = "Bullets"
        '
        'ToolBarButton84
        '
        Me.ToolBarButton84.DropDownMenu = Me.HighlightContext
        Me.ToolBarButton84.ImageIndex = 10
        Me.ToolBarButton84.Name = "ToolBarButton84"
        Me.ToolBarButton84.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton84.Tag = "highlight"
        Me.ToolBarButton84.ToolTipText = "Highlight Text"
        '
        'ToolBarButton85
        '
        Me.ToolBarButton85.ImageIndex = 11
        Me.ToolBarButton85.Name = "ToolBarButton85"
        Me.ToolBarButton85.Tag = "hrule"
        Me.ToolBarButton85.ToolTipText = "Horizontal Rule"
        '
        'ToolBarButton122
        '
        Me.ToolBarButton122.ImageIndex = 14
        Me.ToolBarButton122.Name = "ToolBarButton122"
        Me.ToolBarButton122.Tag = "spell"
        Me.ToolBarButton122.ToolTipText = "Spell Check"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(352, 80)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Remove"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(208, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "New"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pnlPrescriptions
        '
        Me.pnlPrescriptions.AutoScroll = True
        Me.pnlPrescriptions.BackColor = System.Drawing.Color.Beige
        Me.pnlPrescriptions.Controls.Add(Me.Button13)
        Me.pnlPrescriptions.Controls.Add(Me.GroupBox8)
        Me.pnlPrescriptions.Controls.Add(Me.btnSavePrescription)
        Me.pnlPrescriptions.Controls.Add(Me.PictureBox11)
        Me.pnlPrescriptions.Controls.Add(Me.Label57)
        Me.pnlPrescriptions.Enabled = False
        Me.pnlPrescriptions.Location = New System.Drawing.Point(436, 186)
        Me.pnlPrescriptions.Name = "pnlPrescriptions"
        Me.pnlPrescriptions.Size = New System.Drawing.Size(440, 552)
        Me.pnlPrescriptions.TabIndex = 6
        Me.pnlPrescriptions.Tag = "prescriptions"
        Me.pnlPrescriptions.Visible = False
        '
        'Button13
        '
        Me.Button13.Image = My.Resources.Resources.picts2
        Me.Button13.Location = New System.Drawing.Point(336, 8)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(43, 40)
        Me.Button13.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button13, "Attachments")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtSideEffects)
        Me.GroupBox8.Controls.Add(Me.Label92)
        Me.GroupBox8.Controls.Add(Me.txtDocPhone)
        Me.GroupBox8.Controls.Add(Me.udUnit)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.chkCurrent)
        Me.GroupBox8.Controls.Add(Me.lbPrescriptions)
        Me.GroupBox8.Controls.Add(Me.txtPrescAmount)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.txtDirections)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.txtPrescNo)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.txtDocName)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Controls.Add(Me.txtPrescName)
        Me.GroupBox8.Controls.Add(Me.btnRemovePrescription)
        Me.GroupBox8.Controls.Add(Me.btnNewPrescription)
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Prescriptions"
        '
        'txtSideEffects
        '
        Me.txtSideEffects.Enabled = False
        Me.txtSideEffects.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSideEffects.Location = New System.Drawing.Point(124, 392)
        Me.txtSideEffects.MaxLength = 1024
        Me.txtSideEffects.Multiline = True
        Me.txtSideEffects.Name = "txtSideEffects"
        Me.txtSideEffects.Size = New System.Drawing.Size(240, 47)
        Me.txtSideEffects.TabIndex = 11
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Enabled = False
        Me.Label92.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label92.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(8, 395)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(75, 16)
        Me.Label92.TabIndex = 23
        Me.Label92.Text = "Side Effects"
        '
        'txtDocPhone
        '
        Me.txtDocPhone.Enabled = False
        Me.txtDocPhone.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocPhone.Location = New System.Drawing.Point(124, 212)
        Me.txtDocPhone.MaxLength = 1024
        Me.txtDocPhone.Multiline = True
        Me.txtDocPhone.Name = "txtDocPhone"
        Me.txtDocPhone.Size = New System.Drawing.Size(240, 58)
        Me.txtDocPhone.TabIndex = 6
        '
        'udUnit
        '
        Me.udUnit.Enabled = False
        Me.udUnit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udUnit.Location = New System.Drawing.Point(124, 319)
        Me.udUnit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udUnit.Name = "udUnit"
        Me.udUnit.Size = New System.Drawing.Size(48, 23)
        Me.udUnit.TabIndex = 9
        Me.udUnit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Enabled = False
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(8, 144)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(51, 16)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "Current"
        '
        'chkCurrent
        '
        Me.chkCurrent.Enabled = False
        Me.chkCurrent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCurrent.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCurrent.Location = New System.Drawing.Point(124, 140)
        Me.chkCurrent.Name = "chkCurrent"
        Me.chkCurrent.Size = New System.Drawing.Size(240, 18)
        Me.chkCurrent.TabIndex = 3
        Me.chkCurrent.Text = "(currently using this medication)"
        Me.chkCurrent.UseVisualStyleBackColor = True
        '
        'lbPrescriptions
        '
        Me.lbPrescriptions.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrescriptions.FormattingEnabled = True
        Me.lbPrescriptions.IntegralHeight = False
        Me.lbPrescriptions.ItemHeight = 16
        Me.lbPrescriptions.Location = New System.Drawing.Point(8, 24)
        Me.lbPrescriptions.Name = "lbPrescriptions"
        Me.lbPrescriptions.Size = New System.Drawing.Size(408, 80)
        Me.lbPrescriptions.TabIndex = 0
        '
        'txtPrescAmount
        '
        Me.txtPrescAmount.Enabled = False
        Me.txtPrescAmount.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrescAmount.Location = New System.Drawing.Point(124, 295)
        Me.txtPrescAmount.MaxLength = 50
        Me.txtPrescAmount.Name = "txtPrescAmount"
        Me.txtPrescAmount.Size = New System.Drawing.Size(100, 23)
        Me.txtPrescAmount.TabIndex = 8
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Enabled = False
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(8, 323)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(67, 16)
        Me.Label36.TabIndex = 17
        Me.Label36.Text = "Frequency"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Enabled = False
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 299)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 16)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Dosage"
        '
        'txtDirections
        '
        Me.txtDirections.Enabled = False
        Me.txtDirections.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirections.Location = New System.Drawing.Point(124, 343)
        Me.txtDirections.MaxLength = 1024
        Me.txtDirections.Multiline = True
        Me.txtDirections.Name = "txtDirections"
        Me.txtDirections.Size = New System.Drawing.Size(240, 48)
        Me.txtDirections.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Enabled = False
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 347)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Directions"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 275)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Prescription No."
        '
        'txtPrescNo
        '
        Me.txtPrescNo.Enabled = False
        Me.txtPrescNo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrescNo.Location = New System.Drawing.Point(124, 271)
        Me.txtPrescNo.MaxLength = 35
        Me.txtPrescNo.Name = "txtPrescNo"
        Me.txtPrescNo.Size = New System.Drawing.Size(100, 23)
        Me.txtPrescNo.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Enabled = False
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 216)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 32)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Pharmacy Name," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address && Phone"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Doctor's Name"
        '
        'txtDocName
        '
        Me.txtDocName.Enabled = False
        Me.txtDocName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocName.Location = New System.Drawing.Point(124, 188)
        Me.txtDocName.MaxLength = 128
        Me.txtDocName.Name = "txtDocName"
        Me.txtDocName.Size = New System.Drawing.Size(100, 23)
        Me.txtDocName.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Prescription Name"
        '
        'txtPrescName
        '
        Me.txtPrescName.Enabled = False
        Me.txtPrescName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrescName.Location = New System.Drawing.Point(124, 164)
        Me.txtPrescName.MaxLength = 120
        Me.txtPrescName.Name = "txtPrescName"
        Me.txtPrescName.Size = New System.Drawing.Size(240, 23)
        Me.txtPrescName.TabIndex = 4
        '
        'btnRemovePrescription
        '
        Me.btnRemovePrescription.Enabled = False
        Me.btnRemovePrescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemovePrescription.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemovePrescription.Location = New System.Drawing.Point(344, 112)
        Me.btnRemovePrescription.Name = "btnRemovePrescription"
        Me.btnRemovePrescription.Size = New System.Drawing.Size(72, 23)
        Me.btnRemovePrescription.TabIndex = 2
        Me.btnRemovePrescription.Text = "Remove"
        Me.btnRemovePrescription.UseVisualStyleBackColor = True
        '
        'btnNewPrescription
        '
        Me.btnNewPrescription.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNewPrescription.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewPrescription.Location = New System.Drawing.Point(264, 112)
        Me.btnNewPrescription.Name = "btnNewPrescription"
        Me.btnNewPrescription.Size = New System.Drawing.Size(72, 23)
        Me.btnNewPrescription.TabIndex = 1
        Me.btnNewPrescription.Text = "New"
        Me.btnNewPrescription.UseVisualStyleBackColor = True
        '
        'btnSavePrescription
        '
        Me.btnSavePrescription.Image = CType(resources.GetObject("btnSavePrescription.Image"), System.Drawing.Image)
        Me.btnSavePrescription.Location = New System.Drawing.Point(384, 8)
        Me.btnSavePrescription.Name = "btnSavePrescription"
        Me.btnSavePrescription.Size = New System.Drawing.Size(43, 40)
        Me.btnSavePrescription.TabIndex = 17
        Me.ttMessage.SetToolTip(Me.btnSavePrescription, "Save Now")
        Me.btnSavePrescription.UseVisualStyleBackColor = True
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 26
        Me.PictureBox11.TabStop = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(56, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(149, 25)
        Me.Label57.TabIndex = 25
        Me.Label57.Text = "Prescriptions"
        '
        'pnlSupplements
        '
        Me.pnlSupplements.BackColor = System.Drawing.Color.Beige
        Me.pnlSupplements.Controls.Add(Me.Button14)
        Me.pnlSupplements.Controls.Add(Me.Button46)
        Me.pnlSupplements.Controls.Add(Me.PictureBox10)
        Me.pnlSupplements.Controls.Add(Me.Label56)
        Me.pnlSupplements.Controls.Add(Me.GroupBox9)
        Me.pnlSupplements.Enabled = False
        Me.pnlSupplements.Location = New System.Drawing.Point(418, 201)
        Me.pnlSupplements.Name = "pnlSupplements"
        Me.pnlSupplements.Size = New System.Drawing.Size(440, 552)
        Me.pnlSupplements.TabIndex = 7
        Me.pnlSupplements.Tag = "supplement"
        Me.pnlSupplements.Visible = False
        '
        'Button14
        '
        Me.Button14.Image = My.Resources.Resources.picts2
        Me.Button14.Location = New System.Drawing.Point(336, 8)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(43, 40)
        Me.Button14.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button14, "Attachments")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Image = CType(resources.GetObject("Button46.Image"), System.Drawing.Image)
        Me.Button46.Location = New System.Drawing.Point(384, 8)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(43, 40)
        Me.Button46.TabIndex = 8
        Me.ttMessage.SetToolTip(Me.Button46, "Save Now")
        Me.Button46.UseVisualStyleBackColor = True
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 26
        Me.PictureBox10.TabStop = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(56, 16)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(267, 25)
        Me.Label56.TabIndex = 25
        Me.Label56.Text = "Vitamins && Supplements"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label39)
        Me.GroupBox9.Controls.Add(Me.chkSuppCurrent)
        Me.GroupBox9.Controls.Add(Me.txtSuppDosage)
        Me.GroupBox9.Controls.Add(Me.Label40)
        Me.GroupBox9.Controls.Add(Me.Label41)
        Me.GroupBox9.Controls.Add(Me.txtSuppDir)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.udSuppFreq)
        Me.GroupBox9.Controls.Add(Me.Label46)
        Me.GroupBox9.Controls.Add(Me.txtSuppName)
        Me.GroupBox9.Controls.Add(Me.Button9)
        Me.GroupBox9.Controls.Add(Me.Button7)
        Me.GroupBox9.Controls.Add(Me.lbSupplements)
        Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(424, 328)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Vitamins/Supplements"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Enabled = False
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(8, 168)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(51, 16)
        Me.Label39.TabIndex = 37
        Me.Label39.Text = "Current"
        '
        'chkSuppCurrent
        '
        Me.chkSuppCurrent.Enabled = False
        Me.chkSuppCurrent.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSuppCurrent.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuppCurrent.Location = New System.Drawing.Point(104, 164)
        Me.chkSuppCurrent.Name = "chkSuppCurrent"
        Me.chkSuppCurrent.Size = New System.Drawing.Size(244, 18)
        Me.chkSuppCurrent.TabIndex = 3
        Me.chkSuppCurrent.Text = "(currently taking this supplement)"
        Me.chkSuppCurrent.UseVisualStyleBackColor = True
        '
        'txtSuppDosage
        '
        Me.txtSuppDosage.Enabled = False
        Me.txtSuppDosage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuppDosage.Location = New System.Drawing.Point(104, 212)
        Me.txtSuppDosage.MaxLength = 50
        Me.txtSuppDosage.Name = "txtSuppDosage"
        Me.txtSuppDosage.Size = New System.Drawing.Size(100, 23)
        Me.txtSuppDosage.TabIndex = 5
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Enabled = False
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(8, 240)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(67, 16)
        Me.Label40.TabIndex = 34
        Me.Label40.Text = "Frequency"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Enabled = False
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(8, 216)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(50, 16)
        Me.Label41.TabIndex = 33
        Me.Label41.Text = "Dosage"
        '
        'txtSuppDir
        '
        Me.txtSuppDir.Enabled = False
        Me.txtSuppDir.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuppDir.Location = New System.Drawing.Point(104, 260)
        Me.txtSuppDir.MaxLength = 1024
        Me.txtSuppDir.Multiline = True
        Me.txtSuppDir.Name = "txtSuppDir"
        Me.txtSuppDir.Size = New System.Drawing.Size(240, 60)
        Me.txtSuppDir.TabIndex = 7
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Enabled = False
        Me.Label42.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(8, 264)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(64, 16)
        Me.Label42.TabIndex = 30
        Me.Label42.Text = "Directions"
        '
        'udSuppFreq
        '
        Me.udSuppFreq.Enabled = False
        Me.udSuppFreq.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udSuppFreq.Location = New System.Drawing.Point(104, 236)
        Me.udSuppFreq.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udSuppFreq.Name = "udSuppFreq"
        Me.udSuppFreq.Size = New System.Drawing.Size(48, 23)
        Me.udSuppFreq.TabIndex = 6
        Me.udSuppFreq.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Enabled = False
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(8, 192)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 16)
        Me.Label46.TabIndex = 23
        Me.Label46.Text = "Name"
        '
        'txtSuppName
        '
        Me.txtSuppName.Enabled = False
        Me.txtSuppName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuppName.Location = New System.Drawing.Point(104, 188)
        Me.txtSuppName.MaxLength = 120
        Me.txtSuppName.Name = "txtSuppName"
        Me.txtSuppName.Size = New System.Drawing.Size(240, 23)
        Me.txtSuppName.TabIndex = 4
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(344, 128)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(72, 23)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "Remove"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(264, 128)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(72, 23)
        Me.Button7.TabIndex = 1
        Me.Button7.Text = "New"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'lbSupplements
        '
        Me.lbSupplements.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSupplements.FormattingEnabled = True
        Me.lbSupplements.IntegralHeight = False
        Me.lbSupplements.ItemHeight = 16
        Me.lbSupplements.Location = New System.Drawing.Point(8, 24)
        Me.lbSupplements.Name = "lbSupplements"
        Me.lbSupplements.Size = New System.Drawing.Size(408, 100)
        Me.lbSupplements.TabIndex = 0
        '
        'pnlEye
        '
        Me.pnlEye.BackColor = System.Drawing.Color.Beige
        Me.pnlEye.Controls.Add(Me.Button15)
        Me.pnlEye.Controls.Add(Me.btnSaveEyeExams)
        Me.pnlEye.Controls.Add(Me.PictureBox12)
        Me.pnlEye.Controls.Add(Me.Label58)
        Me.pnlEye.Controls.Add(Me.GroupBox10)
        Me.pnlEye.Enabled = False
        Me.pnlEye.Location = New System.Drawing.Point(400, 218)
        Me.pnlEye.Name = "pnlEye"
        Me.pnlEye.Size = New System.Drawing.Size(440, 552)
        Me.pnlEye.TabIndex = 8
        Me.pnlEye.Tag = "eye"
        Me.pnlEye.Visible = False
        '
        'Button15
        '
        Me.Button15.Image = My.Resources.Resources.picts2
        Me.Button15.Location = New System.Drawing.Point(336, 8)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(43, 40)
        Me.Button15.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button15, "Attachments")
        Me.Button15.UseVisualStyleBackColor = True
        '
        'btnSaveEyeExams
        '
        Me.btnSaveEyeExams.Image = CType(resources.GetObject("btnSaveEyeExams.Image"), System.Drawing.Image)
        Me.btnSaveEyeExams.Location = New System.Drawing.Point(384, 8)
        Me.btnSaveEyeExams.Name = "btnSaveEyeExams"
        Me.btnSaveEyeExams.Size = New System.Drawing.Size(43, 40)
        Me.btnSaveEyeExams.TabIndex = 11
        Me.ttMessage.SetToolTip(Me.btnSaveEyeExams, "Save Now")
        Me.btnSaveEyeExams.UseVisualStyleBackColor = True
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 26
        Me.PictureBox12.TabStop = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(56, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(198, 25)
        Me.Label58.TabIndex = 25
        Me.Label58.Text = "Eye Examinations"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.btnRenameEyeExam)
        Me.GroupBox10.Controls.Add(Me.Label43)
        Me.GroupBox10.Controls.Add(Me.cbEyeExamDate)
        Me.GroupBox10.Controls.Add(Me.Panel6)
        Me.GroupBox10.Controls.Add(Me.btnRemoveEyeExam)
        Me.GroupBox10.Controls.Add(Me.btnNewEyeExam)
        Me.GroupBox10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Eye Exam Information"
        '
        'btnRenameEyeExam
        '
        Me.btnRenameEyeExam.Enabled = False
        Me.btnRenameEyeExam.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRenameEyeExam.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenameEyeExam.Location = New System.Drawing.Point(280, 80)
        Me.btnRenameEyeExam.Name = "btnRenameEyeExam"
        Me.btnRenameEyeExam.Size = New System.Drawing.Size(64, 23)
        Me.btnRenameEyeExam.TabIndex = 3
        Me.btnRenameEyeExam.Text = "Rename"
        Me.btnRenameEyeExam.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(8, 24)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(67, 16)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "Entry Date"
        '
        'cbEyeExamDate
        '
        Me.cbEyeExamDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEyeExamDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEyeExamDate.FormattingEnabled = True
        Me.cbEyeExamDate.Location = New System.Drawing.Point(8, 48)
        Me.cbEyeExamDate.Name = "cbEyeExamDate"
        Me.cbEyeExamDate.Size = New System.Drawing.Size(408, 24)
        Me.cbEyeExamDate.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.rtfEye)
        Me.Panel6.Controls.Add(Me.ToolBar7)
        Me.Panel6.Location = New System.Drawing.Point(8, 120)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(408, 360)
        Me.Panel6.TabIndex = 10
        '
        'rtfEye
        '
        Me.rtfEye.ContextMenuStripDefault = Nothing
        Me.rtfEye.Location = New System.Drawing.Point(0, 32)
        Me.rtfEye.Name = "rtfEye"
        Me.rtfEye.ShowCutCopyPasteContextMenu = True
        Me.rtfEye.ShowCutCopyPasteContextMenuStrip = False
        Me.rtfEye.Size = New System.Drawing.Size(408, 328)
        Me.rtfEye.TabIndex = 5
        Me.rtfEye.Text = ""
        Me.rtfEye.UnderlineYOffset = 0
        Me.rtfEye.UseUndoCompatibleTextAccess = False
        '
        'ToolBar7
        '
        Me.ToolBar7.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar7.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton86, Me.ToolBarButton87, Me.ToolBarButton88, Me.ToolBarButton89, Me.ToolBarButton90, Me.ToolBarButton91, Me.ToolBarButton92, Me.ToolBarButton93, Me.ToolBarButton94, Me.ToolBarButton95, Me.ToolBarButton96, Me.ToolBarButton97, Me.ToolBarButton98, Me.ToolBarButton99, Me.ToolBarButton100, Me.ToolBarButton101, Me.ToolBarButton102, Me.ToolBarButton124})
        Me.ToolBar7.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar7.Divider = False
        Me.ToolBar7.DropDownArrows = True
        Me.ToolBar7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar7.ImageList = Me.ImageList2
        Me.ToolBar7.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar7.Name = "ToolBar7"
        Me.ToolBar7.ShowToolTips = True
        Me.ToolBar7.Size = New System.Drawing.Size(408, 26)
        Me.ToolBar7.TabIndex = 2
        Me.ToolBar7.Wrappable = False
        '
        'ToolBarButton86
        '
        Me.ToolBarButton86.ImageIndex = 0
        Me.ToolBarButton86.Name = "ToolBarButton86"
        Me.ToolBarButton86.Tag = "font"
        Me.ToolBarButton86.ToolTipText = "Font"
        '
        'ToolBarButton87
        '
        Me.ToolBarButton87.Name = "ToolBarButton87"
        Me.ToolBarButton87.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton88
        '
        Me.ToolBarButton88.ImageIndex = 1
        Me.ToolBarButton88.Name = "ToolBarButton88"
        Me.ToolBarButton88.Tag = "cut"
        Me.ToolBarButton88.ToolTipText = "Cut"
        '
        'ToolBarButton89
        '
        Me.ToolBarButton89.ImageIndex = 2
        Me.ToolBarButton89.Name = "ToolBarButton89"
        Me.ToolBarButton89.Tag = "copy"
        Me.ToolBarButton89.ToolTipText = "Copy"
        '
        'ToolBarButton90
        '
        Me.ToolBarButton90.ImageIndex = 3
        Me.ToolBarButton90.Name = "ToolBarButton90"
        Me.ToolBarButton90.Tag = "paste"
        Me.ToolBarButton90.ToolTipText = "Paste"
        '
        'ToolBarButton91
        '
        Me.ToolBarButton91.Name = "ToolBarButton91"
        Me.ToolBarButton91.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton92
        '
        Me.ToolBarButton92.ImageIndex = 7
        Me.ToolBarButton92.Name = "ToolBarButton92"
        Me.ToolBarButton92.Tag = "bold"
        Me.ToolBarButton92.ToolTipText = "Bold"
        '
        'ToolBarButton93
        '
        Me.ToolBarButton93.ImageIndex = 8
        Me.ToolBarButton93.Name = "ToolBarButton93"
        Me.ToolBarButton93.Tag = "italic"
        Me.ToolBarButton93.ToolTipText = "Italic"
        '
        'ToolBarButton94
        '
        Me.ToolBarButton94.ImageIndex = 9
        Me.ToolBarButton94.Name = "ToolBarButton94"
        Me.ToolBarButton94.Tag = "underline"
        Me.ToolBarButton94.ToolTipText = "Underline"
        '
        'ToolBarButton95
        '
        Me.ToolBarButton95.Name = "ToolBarButton95"
        Me.ToolBarButton95.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton96
        '
        Me.ToolBarButton96.ImageIndex = 4
        Me.ToolBarButton96.Name = "ToolBarButton96"
        Me.ToolBarButton96.Tag = "left"
        Me.ToolBarButton96.ToolTipText = "Left Align"
        '
        'ToolBarButton97
        '
        Me.ToolBarButton97.ImageIndex = 5
        Me.ToolBarButton97.Name = "ToolBarButton97"
        Me.ToolBarButton97.Tag = "center"
        Me.ToolBarButton97.ToolTipText = "Center"
        '
        'ToolBarButton98
        '
        Me.ToolBarButton98.ImageIndex = 6
        Me.ToolBarButton98.Name = "ToolBarButton98"
        Me.ToolBarButton98.Tag = "right"
        Me.ToolBarButton98.ToolTipText = "Right Align"
        '
        'ToolBarButton99
        '
        Me.ToolBarButton99.Name = "ToolBarButton99"
        Me.ToolBarButton99.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton100
        '
        Me.ToolBarButton100.ImageIndex = 13
        Me.ToolBarButton100.Name = "ToolBarButton100"
        Me.ToolBarButton100.Tag = "ul"
        Me.ToolBarButton100.ToolTipText = "Bullets"
        '
        'ToolBarButton101
        '
        Me.ToolBarButton101.DropDownMenu = Me.HighlightContext
        Me.ToolBarButton101.ImageIndex = 10
        Me.ToolBarButton101.Name = "ToolBarButton101"
        Me.ToolBarButton101.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton101.Tag = "highlight"
        Me.ToolBarButton101.ToolTipText = "Highlight Text"
        '
        'ToolBarButton102
        '
        Me.ToolBarButton102.ImageIndex = 11
        Me.ToolBarButton102.Name = "ToolBarButton102"
        Me.ToolBarButton102.Tag = "hrule"
        Me.ToolBarButton102.ToolTipText = "Horizontal Rule"
        '
        'ToolBarButton124
        '
        Me.ToolBarButton124.ImageIndex = 14
        Me.ToolBarButton124.Name = "ToolBarButton124"
        Me.ToolBarButton124.Tag = "spell"
        Me.ToolBarButton124.ToolTipText = "Spell Check"
        '
        'btnRemoveEyeExam
        '
        Me.btnRemoveEyeExam.Enabled = False
        Me.btnRemoveEyeExam.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveEyeExam.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEyeExam.Location = New System.Drawing.Point(352, 80)
        Me.btnRemoveEyeExam.Name = "btnRemoveEyeExam"
        Me.btnRemoveEyeExam.Size = New System.Drawing.Size(64, 23)
        Me.btnRemoveEyeExam.TabIndex = 4
        Me.btnRemoveEyeExam.Text = "Remove"
        Me.btnRemoveEyeExam.UseVisualStyleBackColor = True
        '
        'btnNewEyeExam
        '
        Me.btnNewEyeExam.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNewEyeExam.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewEyeExam.Location = New System.Drawing.Point(208, 80)
        Me.btnNewEyeExam.Name = "btnNewEyeExam"
        Me.btnNewEyeExam.Size = New System.Drawing.Size(64, 23)
        Me.btnNewEyeExam.TabIndex = 2
        Me.btnNewEyeExam.Text = "New"
        Me.btnNewEyeExam.UseVisualStyleBackColor = True
        '
        'pnlChart
        '
        Me.pnlChart.BackColor = System.Drawing.Color.Beige
        Me.pnlChart.Controls.Add(Me.grpBPressure)
        Me.pnlChart.Controls.Add(Me.grpFatigue)
        Me.pnlChart.Controls.Add(Me.grpPainLevel)
        Me.pnlChart.Controls.Add(Me.grpEstrogen)
        Me.pnlChart.Controls.Add(Me.grpInfantWeight)
        Me.pnlChart.Controls.Add(Me.grpInfantLength)
        Me.pnlChart.Controls.Add(Me.grpHeight)
        Me.pnlChart.Controls.Add(Me.grpWeight)
        Me.pnlChart.Controls.Add(Me.grpSodium)
        Me.pnlChart.Controls.Add(Me.grpBGlucose)
        Me.pnlChart.Controls.Add(Me.grpSteps)
        Me.pnlChart.Controls.Add(Me.grpCholesterol)
        Me.pnlChart.Controls.Add(Me.grpSleep)
        Me.pnlChart.Controls.Add(Me.grpFever)
        Me.pnlChart.Controls.Add(Me.grpPeriod)
        Me.pnlChart.Controls.Add(Me.GroupBox36)
        Me.pnlChart.Controls.Add(Me.PictureBox13)
        Me.pnlChart.Controls.Add(Me.Label59)
        Me.pnlChart.Enabled = False
        Me.pnlChart.Location = New System.Drawing.Point(368, 249)
        Me.pnlChart.Name = "pnlChart"
        Me.pnlChart.Size = New System.Drawing.Size(440, 552)
        Me.pnlChart.TabIndex = 9
        Me.pnlChart.Tag = "chart"
        Me.pnlChart.Visible = False
        '
        'grpBPressure
        '
        Me.grpBPressure.Controls.Add(Me.btnPrintBPressure)
        Me.grpBPressure.Controls.Add(Me.btnEditBPressure)
        Me.grpBPressure.Controls.Add(Me.btnRemoveBPressure)
        Me.grpBPressure.Controls.Add(Me.btnAddBPressure)
        Me.grpBPressure.Controls.Add(Me.btnViewBPressure)
        Me.grpBPressure.Controls.Add(Me.lvBPressure)
        Me.grpBPressure.Enabled = False
        Me.grpBPressure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpBPressure.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBPressure.Location = New System.Drawing.Point(361, 226)
        Me.grpBPressure.Name = "grpBPressure"
        Me.grpBPressure.Size = New System.Drawing.Size(424, 336)
        Me.grpBPressure.TabIndex = 1
        Me.grpBPressure.TabStop = False
        Me.grpBPressure.Text = "Blood Pressure"
        Me.grpBPressure.Visible = False
        '
        'btnPrintBPressure
        '
        Me.btnPrintBPressure.FlatStyle = System.Windows.Forms.FlatStyle.System
    End Sub

End Class
