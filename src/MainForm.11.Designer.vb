Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.txtERel1.Location = New System.Drawing.Point(288, 40)
        Me.txtERel1.MaxLength = 35
        Me.txtERel1.Name = "txtERel1"
        Me.txtERel1.Size = New System.Drawing.Size(128, 23)
        Me.txtERel1.TabIndex = 3
        Me.txtEPhone1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEPhone1.Location = New System.Drawing.Point(168, 40)
        Me.txtEPhone1.MaxLength = 25
        Me.txtEPhone1.Name = "txtEPhone1"
        Me.txtEPhone1.Size = New System.Drawing.Size(112, 23)
        Me.txtEPhone1.TabIndex = 2
        Me.txtEContact1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEContact1.Location = New System.Drawing.Point(8, 40)
        Me.txtEContact1.MaxLength = 120
        Me.txtEContact1.Name = "txtEContact1"
        Me.txtEContact1.Size = New System.Drawing.Size(152, 23)
        Me.txtEContact1.TabIndex = 1
        Me.Label27.AutoSize = True
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(288, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 16)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "Relationship:"
        Me.Label28.AutoSize = True
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(168, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(48, 16)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "Phone:"
        Me.Label29.AutoSize = True
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 16)
        Me.Label29.TabIndex = 21
        Me.Label29.Text = "Name:"
        Me.Label26.AutoSize = True
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(288, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(82, 16)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Relationship:"
        Me.Label25.AutoSize = True
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(168, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 16)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "Phone:"
        Me.Label24.AutoSize = True
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 16)
        Me.Label24.TabIndex = 18
        Me.Label24.Text = "Name:"
        Me.HighlightContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HLYellow, Me.HLGreen, Me.HLPink, Me.HLBlue, Me.HLNone})
        Me.HLYellow.Index = 0
        Me.HLYellow.OwnerDraw = True
        Me.HLYellow.Text = "Yellow"
        Me.HLGreen.Index = 1
        Me.HLGreen.OwnerDraw = True
        Me.HLGreen.Text = "Green"
        Me.HLPink.Index = 2
        Me.HLPink.OwnerDraw = True
        Me.HLPink.Text = "Pink"
        Me.HLBlue.Index = 3
        Me.HLBlue.OwnerDraw = True
        Me.HLBlue.Text = "Blue"
        Me.HLNone.Index = 4
        Me.HLNone.OwnerDraw = True
        Me.HLNone.Text = "(None)"
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        Me.ImageList2.Images.SetKeyName(12, "")
        Me.ImageList2.Images.SetKeyName(13, "")
        Me.ImageList2.Images.SetKeyName(14, "spell.gif")
        Me.ImageList2.Images.SetKeyName(15, "popout.gif")
        Me.ImageList2.Images.SetKeyName(16, "alert.png")
        Me.pnlInsurance.BackColor = System.Drawing.Color.Beige
        Me.pnlInsurance.Controls.Add(Me.Button4)
        Me.pnlInsurance.Controls.Add(Me.btnSaveInsurance)
        Me.pnlInsurance.Controls.Add(Me.PictureBox6)
        Me.pnlInsurance.Controls.Add(Me.Label52)
        Me.pnlInsurance.Controls.Add(Me.GroupBox4)
        Me.pnlInsurance.Enabled = False
        Me.pnlInsurance.Location = New System.Drawing.Point(547, 73)
        Me.pnlInsurance.Name = "pnlInsurance"
        Me.pnlInsurance.Size = New System.Drawing.Size(440, 552)
        Me.pnlInsurance.TabIndex = 2
        Me.pnlInsurance.Tag = "insurance"
        Me.pnlInsurance.Visible = False
        Me.Button4.Image = My.Resources.Resources.picts2
        Me.Button4.Location = New System.Drawing.Point(336, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(43, 40)
        Me.Button4.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button4, "Attachments")
        Me.Button4.UseVisualStyleBackColor = True
        Me.btnSaveInsurance.Image = CType(resources.GetObject("btnSaveInsurance.Image"), System.Drawing.Image)
        Me.btnSaveInsurance.Location = New System.Drawing.Point(384, 8)
        Me.btnSaveInsurance.Name = "btnSaveInsurance"
        Me.btnSaveInsurance.Size = New System.Drawing.Size(43, 40)
        Me.btnSaveInsurance.TabIndex = 7
        Me.ttMessage.SetToolTip(Me.btnSaveInsurance, "Save Now")
        Me.btnSaveInsurance.UseVisualStyleBackColor = True
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 26
        Me.PictureBox6.TabStop = False
        Me.Label52.AutoSize = True
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(56, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(216, 25)
        Me.Label52.TabIndex = 25
        Me.Label52.Text = "Insurance/Self-Pay"
        Me.GroupBox4.Controls.Add(Me.rtfInsurance)
        Me.GroupBox4.Controls.Add(Me.ToolBar1)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Insurance Information"
        Me.rtfInsurance.ContextMenuStripDefault = Nothing
        Me.rtfInsurance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfInsurance.Location = New System.Drawing.Point(8, 48)
        Me.rtfInsurance.Name = "rtfInsurance"
        Me.rtfInsurance.ShowCutCopyPasteContextMenu = True
        Me.rtfInsurance.ShowCutCopyPasteContextMenuStrip = False
        Me.rtfInsurance.Size = New System.Drawing.Size(408, 432)
        Me.rtfInsurance.TabIndex = 1
        Me.rtfInsurance.Text = ""
        Me.rtfInsurance.UnderlineYOffset = 0
        Me.rtfInsurance.UseUndoCompatibleTextAccess = False
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbFont, Me.tbSep1, Me.tbCut, Me.tbCopy, Me.tbPaste, Me.tbSep3, Me.tbBold, Me.tbItalic, Me.tbUnderline, Me.tbSep2, Me.tbLeft, Me.tbCenter, Me.tbRight, Me.tbSep4, Me.tbBulletList, Me.tbHighlight, Me.tbHRule, Me.tbSpell})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar1.Divider = False
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(3, 17)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(418, 26)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.Wrappable = False
        Me.tbFont.ImageIndex = 0
        Me.tbFont.Name = "tbFont"
        Me.tbFont.Tag = "font"
        Me.tbFont.ToolTipText = "Font"
        Me.tbSep1.Name = "tbSep1"
        Me.tbSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbCut.ImageIndex = 1
        Me.tbCut.Name = "tbCut"
        Me.tbCut.Tag = "cut"
        Me.tbCut.ToolTipText = "Cut"
        Me.tbCopy.ImageIndex = 2
        Me.tbCopy.Name = "tbCopy"
        Me.tbCopy.Tag = "copy"
        Me.tbCopy.ToolTipText = "Copy"
        Me.tbPaste.ImageIndex = 3
        Me.tbPaste.Name = "tbPaste"
        Me.tbPaste.Tag = "paste"
        Me.tbPaste.ToolTipText = "Paste"
        Me.tbSep3.Name = "tbSep3"
        Me.tbSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbBold.ImageIndex = 7
        Me.tbBold.Name = "tbBold"
        Me.tbBold.Tag = "bold"
        Me.tbBold.ToolTipText = "Bold"
        Me.tbItalic.ImageIndex = 8
        Me.tbItalic.Name = "tbItalic"
        Me.tbItalic.Tag = "italic"
        Me.tbItalic.ToolTipText = "Italic"
        Me.tbUnderline.ImageIndex = 9
        Me.tbUnderline.Name = "tbUnderline"
        Me.tbUnderline.Tag = "underline"
        Me.tbUnderline.ToolTipText = "Underline"
        Me.tbSep2.Name = "tbSep2"
        Me.tbSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbLeft.ImageIndex = 4
        Me.tbLeft.Name = "tbLeft"
        Me.tbLeft.Tag = "left"
        Me.tbLeft.ToolTipText = "Left Align"
        Me.tbCenter.ImageIndex = 5
        Me.tbCenter.Name = "tbCenter"
        Me.tbCenter.Tag = "center"
        Me.tbCenter.ToolTipText = "Center"
        Me.tbRight.ImageIndex = 6
        Me.tbRight.Name = "tbRight"
        Me.tbRight.Tag = "right"
        Me.tbRight.ToolTipText = "Right Align"
        Me.tbSep4.Name = "tbSep4"
        Me.tbSep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbBulletList.ImageIndex = 13
        Me.tbBulletList.Name = "tbBulletList"
        Me.tbBulletList.Tag = "ul"
        Me.tbBulletList.ToolTipText = "Bullets"
        Me.tbHighlight.DropDownMenu = Me.HighlightContext
        Me.tbHighlight.ImageIndex = 10
        Me.tbHighlight.Name = "tbHighlight"
        Me.tbHighlight.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.tbHighlight.Tag = "highlight"
        Me.tbHighlight.ToolTipText = "Highlight Text"
        Me.tbHRule.ImageIndex = 11
        Me.tbHRule.Name = "tbHRule"
        Me.tbHRule.Tag = "hrule"
        Me.tbHRule.ToolTipText = "Horizontal Rule"
        Me.tbSpell.ImageIndex = 14
        Me.tbSpell.Name = "tbSpell"
        Me.tbSpell.Tag = "spell"
        Me.tbSpell.ToolTipText = "Spell Check"
        Me.pnlDoctor.BackColor = System.Drawing.Color.Beige
        Me.pnlDoctor.Controls.Add(Me.Button2)
        Me.pnlDoctor.Controls.Add(Me.Button40)
        Me.pnlDoctor.Controls.Add(Me.PictureBox9)
        Me.pnlDoctor.Controls.Add(Me.Label55)
        Me.pnlDoctor.Controls.Add(Me.GroupBox5)
        Me.pnlDoctor.Enabled = False
        Me.pnlDoctor.Location = New System.Drawing.Point(529, 89)
        Me.pnlDoctor.Name = "pnlDoctor"
        Me.pnlDoctor.Size = New System.Drawing.Size(440, 552)
        Me.pnlDoctor.TabIndex = 3
        Me.pnlDoctor.Tag = "doctor"
        Me.pnlDoctor.Visible = False
        Me.Button2.Image = My.Resources.Resources.picts2
        Me.Button2.Location = New System.Drawing.Point(336, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 40)
        Me.Button2.TabIndex = 27
        Me.ttMessage.SetToolTip(Me.Button2, "Attachments")
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button40.Image = CType(resources.GetObject("Button40.Image"), System.Drawing.Image)
        Me.Button40.Location = New System.Drawing.Point(384, 8)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(43, 40)
        Me.Button40.TabIndex = 14
        Me.ttMessage.SetToolTip(Me.Button40, "Save Now")
        Me.Button40.UseVisualStyleBackColor = True
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 26
        Me.PictureBox9.TabStop = False
        Me.Label55.AutoSize = True
        Me.Label55.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(56, 16)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(94, 25)
        Me.Label55.TabIndex = 25
        Me.Label55.Text = "Doctors"
        Me.GroupBox5.Controls.Add(Me.lbDoctorList)
        Me.GroupBox5.Controls.Add(Me.cbDocType)
        Me.GroupBox5.Controls.Add(Me.Label100)
        Me.GroupBox5.Controls.Add(Me.txtCredentials)
        Me.GroupBox5.Controls.Add(Me.Label99)
        Me.GroupBox5.Controls.Add(Me.txtDocMName)
        Me.GroupBox5.Controls.Add(Me.Label98)
        Me.GroupBox5.Controls.Add(Me.cbDoctorTitle)
        Me.GroupBox5.Controls.Add(Me.Label97)
        Me.GroupBox5.Controls.Add(Me.btnRemoveDoctor)
        Me.GroupBox5.Controls.Add(Me.btnAddDoctor)
        Me.GroupBox5.Controls.Add(Me.Panel4)
        Me.GroupBox5.Controls.Add(Me.txtDocPractice)
        Me.GroupBox5.Controls.Add(Me.txtDocAddress)
        Me.GroupBox5.Controls.Add(Me.txtDocWorkPhone)
        Me.GroupBox5.Controls.Add(Me.txtDocLName)
        Me.GroupBox5.Controls.Add(Me.txtDocFName)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Doctor Information"
        Me.lbDoctorList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDoctorList.FormattingEnabled = True
        Me.lbDoctorList.IntegralHeight = False
        Me.lbDoctorList.ItemHeight = 16
        Me.lbDoctorList.Location = New System.Drawing.Point(8, 16)
        Me.lbDoctorList.Name = "lbDoctorList"
        Me.lbDoctorList.Size = New System.Drawing.Size(408, 112)
        Me.lbDoctorList.TabIndex = 1
        Me.cbDocType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbDocType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDocType.FormattingEnabled = True
        Me.cbDocType.Location = New System.Drawing.Point(112, 223)
        Me.cbDocType.MaxLength = 75
        Me.cbDocType.Name = "cbDocType"
        Me.cbDocType.Size = New System.Drawing.Size(176, 24)
        Me.cbDocType.TabIndex = 9
        Me.Label100.AutoSize = True
        Me.Label100.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label100.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(8, 228)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(100, 16)
        Me.Label100.TabIndex = 19
        Me.Label100.Text = "Type of Practice"
        Me.txtCredentials.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCredentials.Location = New System.Drawing.Point(352, 192)
        Me.txtCredentials.MaxLength = 255
        Me.txtCredentials.Name = "txtCredentials"
        Me.txtCredentials.Size = New System.Drawing.Size(64, 23)
        Me.txtCredentials.TabIndex = 8
        Me.Label99.AutoSize = True
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label99.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(352, 176)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(45, 16)
        Me.Label99.TabIndex = 18
        Me.Label99.Text = "Creds."
        Me.txtDocMName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocMName.Location = New System.Drawing.Point(184, 192)
        Me.txtDocMName.MaxLength = 255
        Me.txtDocMName.Name = "txtDocMName"
        Me.txtDocMName.Size = New System.Drawing.Size(36, 23)
        Me.txtDocMName.TabIndex = 6
        Me.Label98.AutoSize = True
        Me.Label98.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(184, 176)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(22, 16)
        Me.Label98.TabIndex = 16
        Me.Label98.Text = "MI"
        Me.cbDoctorTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbDoctorTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoctorTitle.FormattingEnabled = True
        Me.cbDoctorTitle.Items.AddRange(New Object() {"Dr.", "Mr.", "Mrs.", "Ms."})
        Me.cbDoctorTitle.Location = New System.Drawing.Point(8, 192)
        Me.cbDoctorTitle.MaxLength = 255
        Me.cbDoctorTitle.Name = "cbDoctorTitle"
        Me.cbDoctorTitle.Size = New System.Drawing.Size(60, 24)
        Me.cbDoctorTitle.TabIndex = 4
        Me.Label97.AutoSize = True
        Me.Label97.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label97.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(8, 176)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(33, 16)
        Me.Label97.TabIndex = 13
        Me.Label97.Text = "Title"
        Me.btnRemoveDoctor.Enabled = False
        Me.btnRemoveDoctor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveDoctor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveDoctor.Location = New System.Drawing.Point(328, 136)
        Me.btnRemoveDoctor.Name = "btnRemoveDoctor"
        Me.btnRemoveDoctor.Size = New System.Drawing.Size(83, 23)
        Me.btnRemoveDoctor.TabIndex = 3
        Me.btnRemoveDoctor.Text = "Remove"
        Me.btnRemoveDoctor.UseVisualStyleBackColor = True
        Me.btnAddDoctor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddDoctor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddDoctor.Location = New System.Drawing.Point(240, 136)
        Me.btnAddDoctor.Name = "btnAddDoctor"
        Me.btnAddDoctor.Size = New System.Drawing.Size(83, 23)
        Me.btnAddDoctor.TabIndex = 2
        Me.btnAddDoctor.Text = "New"
        Me.btnAddDoctor.UseVisualStyleBackColor = True
        Me.Panel4.Controls.Add(Me.rtfDocNotes)
        Me.Panel4.Controls.Add(Me.ToolBar5)
        Me.Panel4.Location = New System.Drawing.Point(8, 352)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(408, 128)
        Me.Panel4.TabIndex = 0
        Me.rtfDocNotes.ContextMenuStripDefault = Nothing
        Me.rtfDocNotes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfDocNotes.Location = New System.Drawing.Point(0, 24)
        Me.rtfDocNotes.Name = "rtfDocNotes"
        Me.rtfDocNotes.ShowCutCopyPasteContextMenu = True
        Me.rtfDocNotes.ShowCutCopyPasteContextMenuStrip = False
        Me.rtfDocNotes.Size = New System.Drawing.Size(400, 104)
        Me.rtfDocNotes.TabIndex = 13
        Me.rtfDocNotes.Text = ""
        Me.rtfDocNotes.UnderlineYOffset = 0
        Me.rtfDocNotes.UseUndoCompatibleTextAccess = False
        Me.ToolBar5.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar5.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton52, Me.ToolBarButton53, Me.ToolBarButton54, Me.ToolBarButton55, Me.ToolBarButton56, Me.ToolBarButton57, Me.ToolBarButton58, Me.ToolBarButton59, Me.ToolBarButton60, Me.ToolBarButton61, Me.ToolBarButton62, Me.ToolBarButton63, Me.ToolBarButton64, Me.ToolBarButton65, Me.ToolBarButton66, Me.ToolBarButton67, Me.ToolBarButton68, Me.ToolBarButton126})
        Me.ToolBar5.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar5.Divider = False
        Me.ToolBar5.DropDownArrows = True
        Me.ToolBar5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar5.ImageList = Me.ImageList2
        Me.ToolBar5.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar5.Name = "ToolBar5"
        Me.ToolBar5.ShowToolTips = True
        Me.ToolBar5.Size = New System.Drawing.Size(408, 26)
        Me.ToolBar5.TabIndex = 2
        Me.ToolBar5.Wrappable = False
        Me.ToolBarButton52.ImageIndex = 0
        Me.ToolBarButton52.Name = "ToolBarButton52"
        Me.ToolBarButton52.Tag = "font"
        Me.ToolBarButton52.ToolTipText = "Font"
        Me.ToolBarButton53.Name = "ToolBarButton53"
        Me.ToolBarButton53.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton54.ImageIndex = 1
        Me.ToolBarButton54.Name = "ToolBarButton54"
        Me.ToolBarButton54.Tag = "cut"
        Me.ToolBarButton54.ToolTipText = "Cut"
        Me.ToolBarButton55.ImageIndex = 2
        Me.ToolBarButton55.Name = "ToolBarButton55"
        Me.ToolBarButton55.Tag = "copy"
        Me.ToolBarButton55.ToolTipText = "Copy"
        Me.ToolBarButton56.ImageIndex = 3
        Me.ToolBarButton56.Name = "ToolBarButton56"
        Me.ToolBarButton56.Tag = "paste"
        Me.ToolBarButton56.ToolTipText = "Paste"
        Me.ToolBarButton57.Name = "ToolBarButton57"
        Me.ToolBarButton57.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton58.ImageIndex = 7
        Me.ToolBarButton58.Name = "ToolBarButton58"
        Me.ToolBarButton58.Tag = "bold"
        Me.ToolBarButton58.ToolTipText = "Bold"
        Me.ToolBarButton59.ImageIndex = 8
        Me.ToolBarButton59.Name = "ToolBarButton59"
        Me.ToolBarButton59.Tag = "italic"
        Me.ToolBarButton59.ToolTipText = "Italic"
        Me.ToolBarButton60.ImageIndex = 9
        Me.ToolBarButton60.Name = "ToolBarButton60"
        Me.ToolBarButton60.Tag = "underline"
        Me.ToolBarButton60.ToolTipText = "Underline"
        Me.ToolBarButton61.Name = "ToolBarButton61"
        Me.ToolBarButton61.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton62.ImageIndex = 4
        Me.ToolBarButton62.Name = "ToolBarButton62"
        Me.ToolBarButton62.Tag = "left"
        Me.ToolBarButton62.ToolTipText = "Left Align"
        Me.ToolBarButton63.ImageIndex = 5
        Me.ToolBarButton63.Name = "ToolBarButton63"
        Me.ToolBarButton63.Tag = "center"
        Me.ToolBarButton63.ToolTipText = "Center"
        Me.ToolBarButton64.ImageIndex = 6
        Me.ToolBarButton64.Name = "ToolBarButton64"
        Me.ToolBarButton64.Tag = "right"
        Me.ToolBarButton64.ToolTipText = "Right Align"
        Me.ToolBarButton65.Name = "ToolBarButton65"
        Me.ToolBarButton65.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton66.ImageIndex = 13
        Me.ToolBarButton66.Name = "ToolBarButton66"
        Me.ToolBarButton66.Tag = "ul"
        Me.ToolBarButton66.ToolTipText = "Bullets"
        Me.ToolBarButton67.DropDownMenu = Me.HighlightContext
        Me.ToolBarButton67.ImageIndex = 10
        Me.ToolBarButton67.Name = "ToolBarButton67"
        Me.ToolBarButton67.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton67.Tag = "highlight"
        Me.ToolBarButton67.ToolTipText = "Highlight Text"
        Me.ToolBarButton68.ImageIndex = 11
        Me.ToolBarButton68.Name = "ToolBarButton68"
        Me.ToolBarButton68.Tag = "hrule"
        Me.ToolBarButton68.ToolTipText = "Horizontal Rule"
        Me.ToolBarButton126.ImageIndex = 14
        Me.ToolBarButton126.Name = "ToolBarButton126"
        Me.ToolBarButton126.Tag = "spell"
        Me.ToolBarButton126.ToolTipText = "Spell Check"
        Me.txtDocPractice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocPractice.Location = New System.Drawing.Point(112, 248)
        Me.txtDocPractice.MaxLength = 255
        Me.txtDocPractice.Name = "txtDocPractice"
        Me.txtDocPractice.Size = New System.Drawing.Size(176, 23)
        Me.txtDocPractice.TabIndex = 10
        Me.txtDocAddress.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocAddress.Location = New System.Drawing.Point(112, 296)
        Me.txtDocAddress.MaxLength = 255
        Me.txtDocAddress.Multiline = True
        Me.txtDocAddress.Name = "txtDocAddress"
        Me.txtDocAddress.Size = New System.Drawing.Size(176, 44)
        Me.txtDocAddress.TabIndex = 12
        Me.txtDocWorkPhone.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocWorkPhone.Location = New System.Drawing.Point(112, 272)
        Me.txtDocWorkPhone.MaxLength = 255
        Me.txtDocWorkPhone.Name = "txtDocWorkPhone"
        Me.txtDocWorkPhone.Size = New System.Drawing.Size(176, 23)
        Me.txtDocWorkPhone.TabIndex = 11
        Me.txtDocLName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocLName.Location = New System.Drawing.Point(224, 192)
        Me.txtDocLName.MaxLength = 255
        Me.txtDocLName.Name = "txtDocLName"
        Me.txtDocLName.Size = New System.Drawing.Size(124, 23)
        Me.txtDocLName.TabIndex = 7
        Me.txtDocFName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocFName.Location = New System.Drawing.Point(72, 192)
        Me.txtDocFName.MaxLength = 255
        Me.txtDocFName.Name = "txtDocFName"
        Me.txtDocFName.Size = New System.Drawing.Size(108, 23)
        Me.txtDocFName.TabIndex = 5
        Me.Label35.AutoSize = True
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(8, 252)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(105, 16)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Name of Practice"
        Me.Label34.AutoSize = True
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 300)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(54, 16)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Address"
        Me.Label33.AutoSize = True
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(8, 276)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(92, 16)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Phone Number"
        Me.Label32.AutoSize = True
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(224, 176)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(68, 16)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Last Name"
        Me.Label31.AutoSize = True
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(72, 176)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 16)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "First Name"
        Me.pnlHistory.BackColor = System.Drawing.Color.Beige
        Me.pnlHistory.Controls.Add(Me.Button8)
        Me.pnlHistory.Controls.Add(Me.Button36)
        Me.pnlHistory.Controls.Add(Me.PictureBox7)
        Me.pnlHistory.Controls.Add(Me.Label53)
        Me.pnlHistory.Controls.Add(Me.GroupBox21)
        Me.pnlHistory.Controls.Add(Me.GroupBox20)
        Me.pnlHistory.Controls.Add(Me.GroupBox6)
        Me.pnlHistory.Enabled = False
        Me.pnlHistory.Location = New System.Drawing.Point(496, 123)
        Me.pnlHistory.Name = "pnlHistory"
        Me.pnlHistory.Size = New System.Drawing.Size(440, 552)
        Me.pnlHistory.TabIndex = 4
        Me.pnlHistory.Tag = "history"
        Me.pnlHistory.Visible = False
        Me.Button8.Image = My.Resources.Resources.picts2
        Me.Button8.Location = New System.Drawing.Point(336, 8)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(43, 40)
        Me.Button8.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button8, "Attachments")
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button36.Image = CType(resources.GetObject("Button36.Image"), System.Drawing.Image)
        Me.Button36.Location = New System.Drawing.Point(384, 8)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(43, 40)
        Me.Button36.TabIndex = 10
        Me.ttMessage.SetToolTip(Me.Button36, "Save Now")
        Me.Button36.UseVisualStyleBackColor = True
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 26
        Me.PictureBox7.TabStop = False
        Me.Label53.AutoSize = True
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(56, 16)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(174, 25)
        Me.Label53.TabIndex = 25
        Me.Label53.Text = "Medical History"
        Me.GroupBox21.Controls.Add(Me.btnEditAllergy)
        Me.GroupBox21.Controls.Add(Me.lbAllergies)
        Me.GroupBox21.Controls.Add(Me.btnRemoveAllergy)
        Me.GroupBox21.Controls.Add(Me.btnAddAllergy)
        Me.GroupBox21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(424, 136)
        Me.GroupBox21.TabIndex = 3
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Known Allergies"
        Me.btnEditAllergy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditAllergy.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditAllergy.Location = New System.Drawing.Point(336, 48)
        Me.btnEditAllergy.Name = "btnEditAllergy"
        Me.btnEditAllergy.Size = New System.Drawing.Size(80, 23)
        Me.btnEditAllergy.TabIndex = 7
        Me.btnEditAllergy.Text = "Edit"
        Me.btnEditAllergy.UseVisualStyleBackColor = True
        Me.lbAllergies.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAllergies.FormattingEnabled = True
        Me.lbAllergies.IntegralHeight = False
        Me.lbAllergies.ItemHeight = 16
        Me.lbAllergies.Location = New System.Drawing.Point(8, 24)
        Me.lbAllergies.Name = "lbAllergies"
        Me.lbAllergies.Size = New System.Drawing.Size(320, 104)
        Me.lbAllergies.TabIndex = 5
        Me.btnRemoveAllergy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveAllergy.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveAllergy.Location = New System.Drawing.Point(336, 72)
        Me.btnRemoveAllergy.Name = "btnRemoveAllergy"
        Me.btnRemoveAllergy.Size = New System.Drawing.Size(80, 23)
        Me.btnRemoveAllergy.TabIndex = 8
        Me.btnRemoveAllergy.Text = "Remove"
        Me.btnRemoveAllergy.UseVisualStyleBackColor = True
        Me.btnAddAllergy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddAllergy.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAllergy.Location = New System.Drawing.Point(336, 24)
        Me.btnAddAllergy.Name = "btnAddAllergy"
        Me.btnAddAllergy.Size = New System.Drawing.Size(80, 23)
        Me.btnAddAllergy.TabIndex = 6
        Me.btnAddAllergy.Text = "Add"
        Me.btnAddAllergy.UseVisualStyleBackColor = True
        Me.GroupBox20.Controls.Add(Me.btnEditCondition)
        Me.GroupBox20.Controls.Add(Me.btnAddCondition)
        Me.GroupBox20.Controls.Add(Me.btnRemoveCondition)
        Me.GroupBox20.Controls.Add(Me.lbConditions)
        Me.GroupBox20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(424, 136)
        Me.GroupBox20.TabIndex = 2
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Known Medical Conditions and Surgeries"
        Me.btnEditCondition.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditCondition.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditCondition.Location = New System.Drawing.Point(336, 48)
        Me.btnEditCondition.Name = "btnEditCondition"
        Me.btnEditCondition.Size = New System.Drawing.Size(80, 23)
        Me.btnEditCondition.TabIndex = 3
        Me.btnEditCondition.Text = "Edit"
        Me.btnEditCondition.UseVisualStyleBackColor = True
        Me.btnAddCondition.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddCondition.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddCondition.Location = New System.Drawing.Point(336, 24)
        Me.btnAddCondition.Name = "btnAddCondition"
        Me.btnAddCondition.Size = New System.Drawing.Size(80, 23)
        Me.btnAddCondition.TabIndex = 2
        Me.btnAddCondition.Text = "Add"
        Me.btnAddCondition.UseVisualStyleBackColor = True
        Me.btnRemoveCondition.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveCondition.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveCondition.Location = New System.Drawing.Point(336, 72)
        Me.btnRemoveCondition.Name = "btnRemoveCondition"
        Me.btnRemoveCondition.Size = New System.Drawing.Size(80, 23)
        Me.btnRemoveCondition.TabIndex = 4
        Me.btnRemoveCondition.Text = "Remove"
        Me.btnRemoveCondition.UseVisualStyleBackColor = True
        Me.lbConditions.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbConditions.FormattingEnabled = True
        Me.lbConditions.IntegralHeight = False
        Me.lbConditions.ItemHeight = 16
        Me.lbConditions.Location = New System.Drawing.Point(8, 24)
        Me.lbConditions.Name = "lbConditions"
        Me.lbConditions.Size = New System.Drawing.Size(320, 104)
        Me.lbConditions.TabIndex = 1
        Me.GroupBox6.Controls.Add(Me.rtfHistory)
        Me.GroupBox6.Controls.Add(Me.ToolBar2)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(8, 344)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(424, 200)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Notes"
        Me.rtfHistory.ContextMenuStripDefault = Nothing
        Me.rtfHistory.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfHistory.Location = New System.Drawing.Point(8, 48)
        Me.rtfHistory.Name = "rtfHistory"
        Me.rtfHistory.ShowCutCopyPasteContextMenu = True
        Me.rtfHistory.ShowCutCopyPasteContextMenuStrip = False
        Me.rtfHistory.Size = New System.Drawing.Size(408, 144)
        Me.rtfHistory.TabIndex = 9
        Me.rtfHistory.Text = ""
        Me.rtfHistory.UnderlineYOffset = 0
        Me.rtfHistory.UseUndoCompatibleTextAccess = False
        Me.ToolBar2.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar2.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton14, Me.ToolBarButton15, Me.ToolBarButton16, Me.ToolBarButton17, Me.ToolBarButton121})
        Me.ToolBar2.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar2.Divider = False
        Me.ToolBar2.DropDownArrows = True
        Me.ToolBar2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar2.ImageList = Me.ImageList2
        Me.ToolBar2.Location = New System.Drawing.Point(3, 17)
        Me.ToolBar2.Name = "ToolBar2"
        Me.ToolBar2.ShowToolTips = True
        Me.ToolBar2.Size = New System.Drawing.Size(418, 26)
        Me.ToolBar2.TabIndex = 0
        Me.ToolBar2.Wrappable = False
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Tag = "font"
        Me.ToolBarButton1.ToolTipText = "Font"
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton3.ImageIndex = 1
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Tag = "cut"
        Me.ToolBarButton3.ToolTipText = "Cut"
        Me.ToolBarButton4.ImageIndex = 2
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Tag = "copy"
        Me.ToolBarButton4.ToolTipText = "Copy"
        Me.ToolBarButton5.ImageIndex = 3
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Tag = "paste"
        Me.ToolBarButton5.ToolTipText = "Paste"
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton7.ImageIndex = 7
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Tag = "bold"
        Me.ToolBarButton7.ToolTipText = "Bold"
        Me.ToolBarButton8.ImageIndex = 8
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Tag = "italic"
        Me.ToolBarButton8.ToolTipText = "Italic"
        Me.ToolBarButton9.ImageIndex = 9
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Tag = "underline"
        Me.ToolBarButton9.ToolTipText = "Underline"
        Me.ToolBarButton10.Name = "ToolBarButton10"
        Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton11.ImageIndex = 4
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Tag = "left"
        Me.ToolBarButton11.ToolTipText = "Left Align"
        Me.ToolBarButton12.ImageIndex = 5
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Tag = "center"
        Me.ToolBarButton12.ToolTipText = "Center"
        Me.ToolBarButton13.ImageIndex = 6
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Tag = "right"
        Me.ToolBarButton13.ToolTipText = "Right Align"
        Me.ToolBarButton14.Name = "ToolBarButton14"
        Me.ToolBarButton14.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton15.ImageIndex = 13
        Me.ToolBarButton15.Name = "ToolBarButton15"
        Me.ToolBarButton15.Tag = "ul"
        Me.ToolBarButton15.ToolTipText = "Bullets"
        Me.ToolBarButton16.DropDownMenu = Me.HighlightContext
        Me.ToolBarButton16.ImageIndex = 10
        Me.ToolBarButton16.Name = "ToolBarButton16"
        Me.ToolBarButton16.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton16.Tag = "highlight"
        Me.ToolBarButton16.ToolTipText = "Highlight Text"
        Me.ToolBarButton17.ImageIndex = 11
        Me.ToolBarButton17.Name = "ToolBarButton17"
        Me.ToolBarButton17.Tag = "hrule"
        Me.ToolBarButton17.ToolTipText = "Horizontal Rule"
        Me.ToolBarButton121.ImageIndex = 14
        Me.ToolBarButton121.Name = "ToolBarButton121"
        Me.ToolBarButton121.Tag = "spell"
        Me.ToolBarButton121.ToolTipText = "Spell Check"
        Me.pnlGalsaLia.BackColor = System.Drawing.Color.Beige
        Me.pnlGalsaLia.Controls.Add(Me.Button11)
        Me.pnlGalsaLia.Controls.Add(Me.Button43)
        Me.pnlGalsaLia.Controls.Add(Me.PictureBox8)
        Me.pnlGalsaLia.Controls.Add(Me.Label54)
        Me.pnlGalsaLia.Controls.Add(Me.GroupBox7)
        Me.pnlGalsaLia.Enabled = False
        Me.pnlGalsaLia.Location = New System.Drawing.Point(468, 154)
        Me.pnlGalsaLia.Name = "pnlGalsaLia"
        Me.pnlGalsaLia.Size = New System.Drawing.Size(440, 552)
        Me.pnlGalsaLia.TabIndex = 5
        Me.pnlGalsaLia.Tag = "galsalia"
        Me.pnlGalsaLia.Visible = False
        Me.Button11.Image = My.Resources.Resources.picts2
        Me.Button11.Location = New System.Drawing.Point(336, 8)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(43, 40)
        Me.Button11.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button11, "Attachments")
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button43.Image = CType(resources.GetObject("Button43.Image"), System.Drawing.Image)
        Me.Button43.Location = New System.Drawing.Point(384, 8)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(43, 40)
        Me.Button43.TabIndex = 5
        Me.ttMessage.SetToolTip(Me.Button43, "Save Now")
        Me.Button43.UseVisualStyleBackColor = True
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 26
        Me.PictureBox8.TabStop = False
        Me.Label54.AutoSize = True
        Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.System
    End Sub

End Class
