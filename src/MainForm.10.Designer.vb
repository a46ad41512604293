Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        '
        'LinkDiet
        '
        Me.LinkDiet.Size = New System.Drawing.Size(144, 16)
        Me.LinkDiet.TabIndex = 6
        Me.LinkDiet.TabStop = True
        Me.LinkDiet.Text = "Diet Diary"
        Me.LinkDiet.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkRecommend
        '
        Me.LinkRecommend.BackColor = System.Drawing.Color.Beige
        Me.LinkRecommend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkRecommend.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkRecommend.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkRecommend.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkRecommend.Location = New System.Drawing.Point(46, 287)
        Me.LinkRecommend.Name = "LinkRecommend"
        Me.LinkRecommend.Size = New System.Drawing.Size(144, 16)
        Me.LinkRecommend.TabIndex = 8
        Me.LinkRecommend.TabStop = True
        Me.LinkRecommend.Tag = ""
        Me.LinkRecommend.Text = "Recommendations"
        Me.LinkRecommend.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkUser
        '
        Me.LinkUser.BackColor = System.Drawing.Color.Beige
        Me.LinkUser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkUser.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkUser.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUser.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkUser.Location = New System.Drawing.Point(46, 549)
        Me.LinkUser.Name = "LinkUser"
        Me.LinkUser.Size = New System.Drawing.Size(144, 16)
        Me.LinkUser.TabIndex = 16
        Me.LinkUser.TabStop = True
        Me.LinkUser.Tag = ""
        Me.LinkUser.Text = "Change Profile"
        Me.LinkUser.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkPrint
        '
        Me.LinkPrint.BackColor = System.Drawing.Color.Beige
        Me.LinkPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkPrint.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkPrint.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkPrint.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkPrint.Location = New System.Drawing.Point(46, 501)
        Me.LinkPrint.Name = "LinkPrint"
        Me.LinkPrint.Size = New System.Drawing.Size(144, 16)
        Me.LinkPrint.TabIndex = 14
        Me.LinkPrint.TabStop = True
        Me.LinkPrint.Text = "Print"
        Me.LinkPrint.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkNotes
        '
        Me.LinkNotes.BackColor = System.Drawing.Color.Beige
        Me.LinkNotes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkNotes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkNotes.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkNotes.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkNotes.Location = New System.Drawing.Point(46, 143)
        Me.LinkNotes.Name = "LinkNotes"
        Me.LinkNotes.Size = New System.Drawing.Size(144, 16)
        Me.LinkNotes.TabIndex = 4
        Me.LinkNotes.TabStop = True
        Me.LinkNotes.Text = "Emergency Contacts"
        Me.LinkNotes.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkHelp
        '
        Me.LinkHelp.BackColor = System.Drawing.Color.Beige
        Me.LinkHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkHelp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkHelp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkHelp.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkHelp.Location = New System.Drawing.Point(46, 626)
        Me.LinkHelp.Name = "LinkHelp"
        Me.LinkHelp.Size = New System.Drawing.Size(144, 16)
        Me.LinkHelp.TabIndex = 17
        Me.LinkHelp.TabStop = True
        Me.LinkHelp.Text = "Help"
        Me.LinkHelp.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkOptions
        '
        Me.LinkOptions.BackColor = System.Drawing.Color.Beige
        Me.LinkOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkOptions.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkOptions.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkOptions.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkOptions.Location = New System.Drawing.Point(46, 525)
        Me.LinkOptions.Name = "LinkOptions"
        Me.LinkOptions.Size = New System.Drawing.Size(144, 16)
        Me.LinkOptions.TabIndex = 15
        Me.LinkOptions.TabStop = True
        Me.LinkOptions.Text = "Options"
        Me.LinkOptions.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkResearch
        '
        Me.LinkResearch.BackColor = System.Drawing.Color.Beige
        Me.LinkResearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkResearch.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkResearch.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkResearch.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkResearch.Location = New System.Drawing.Point(46, 383)
        Me.LinkResearch.Name = "LinkResearch"
        Me.LinkResearch.Size = New System.Drawing.Size(144, 16)
        Me.LinkResearch.TabIndex = 12
        Me.LinkResearch.TabStop = True
        Me.LinkResearch.Text = "Medical Research"
        Me.LinkResearch.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkChart
        '
        Me.LinkChart.BackColor = System.Drawing.Color.Beige
        Me.LinkChart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkChart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkChart.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkChart.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkChart.Location = New System.Drawing.Point(46, 477)
        Me.LinkChart.Name = "LinkChart"
        Me.LinkChart.Size = New System.Drawing.Size(144, 16)
        Me.LinkChart.TabIndex = 13
        Me.LinkChart.TabStop = True
        Me.LinkChart.Text = "Charts"
        Me.LinkChart.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkEye
        '
        Me.LinkEye.BackColor = System.Drawing.Color.Beige
        Me.LinkEye.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkEye.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkEye.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkEye.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkEye.Location = New System.Drawing.Point(46, 359)
        Me.LinkEye.Name = "LinkEye"
        Me.LinkEye.Size = New System.Drawing.Size(144, 16)
        Me.LinkEye.TabIndex = 11
        Me.LinkEye.TabStop = True
        Me.LinkEye.Text = "Eye Examination"
        Me.LinkEye.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkSupp
        '
        Me.LinkSupp.BackColor = System.Drawing.Color.Beige
        Me.LinkSupp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkSupp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkSupp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkSupp.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkSupp.Location = New System.Drawing.Point(46, 335)
        Me.LinkSupp.Name = "LinkSupp"
        Me.LinkSupp.Size = New System.Drawing.Size(144, 16)
        Me.LinkSupp.TabIndex = 10
        Me.LinkSupp.TabStop = True
        Me.LinkSupp.Text = "Vitamins/Supplements"
        Me.LinkSupp.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkPrescriptions
        '
        Me.LinkPrescriptions.BackColor = System.Drawing.Color.Beige
        Me.LinkPrescriptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkPrescriptions.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkPrescriptions.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkPrescriptions.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkPrescriptions.Location = New System.Drawing.Point(46, 311)
        Me.LinkPrescriptions.Name = "LinkPrescriptions"
        Me.LinkPrescriptions.Size = New System.Drawing.Size(144, 16)
        Me.LinkPrescriptions.TabIndex = 9
        Me.LinkPrescriptions.TabStop = True
        Me.LinkPrescriptions.Text = "Prescriptions"
        Me.LinkPrescriptions.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkGalsaLia
        '
        Me.LinkGalsaLia.BackColor = System.Drawing.Color.Beige
        Me.LinkGalsaLia.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkGalsaLia.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkGalsaLia.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkGalsaLia.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkGalsaLia.Location = New System.Drawing.Point(46, 263)
        Me.LinkGalsaLia.Name = "LinkGalsaLia"
        Me.LinkGalsaLia.Size = New System.Drawing.Size(144, 16)
        Me.LinkGalsaLia.TabIndex = 7
        Me.LinkGalsaLia.TabStop = True
        Me.LinkGalsaLia.Text = "GalsaLia!™"
        Me.LinkGalsaLia.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkHistory
        '
        Me.LinkHistory.BackColor = System.Drawing.Color.Beige
        Me.LinkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkHistory.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkHistory.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkHistory.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkHistory.Location = New System.Drawing.Point(46, 167)
        Me.LinkHistory.Name = "LinkHistory"
        Me.LinkHistory.Size = New System.Drawing.Size(144, 16)
        Me.LinkHistory.TabIndex = 5
        Me.LinkHistory.TabStop = True
        Me.LinkHistory.Text = "Medical History"
        Me.LinkHistory.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkDoctor
        '
        Me.LinkDoctor.BackColor = System.Drawing.Color.Beige
        Me.LinkDoctor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkDoctor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkDoctor.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkDoctor.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkDoctor.Location = New System.Drawing.Point(46, 95)
        Me.LinkDoctor.Name = "LinkDoctor"
        Me.LinkDoctor.Size = New System.Drawing.Size(144, 16)
        Me.LinkDoctor.TabIndex = 3
        Me.LinkDoctor.TabStop = True
        Me.LinkDoctor.Text = "Doctors"
        Me.LinkDoctor.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkInsurance
        '
        Me.LinkInsurance.BackColor = System.Drawing.Color.Beige
        Me.LinkInsurance.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkInsurance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkInsurance.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkInsurance.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkInsurance.Location = New System.Drawing.Point(46, 71)
        Me.LinkInsurance.Name = "LinkInsurance"
        Me.LinkInsurance.Size = New System.Drawing.Size(144, 16)
        Me.LinkInsurance.TabIndex = 2
        Me.LinkInsurance.TabStop = True
        Me.LinkInsurance.Text = "Insurance"
        Me.LinkInsurance.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'LinkName
        '
        Me.LinkName.BackColor = System.Drawing.Color.Beige
        Me.LinkName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkName.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkName.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.LinkName.Location = New System.Drawing.Point(46, 47)
        Me.LinkName.Name = "LinkName"
        Me.LinkName.Size = New System.Drawing.Size(144, 16)
        Me.LinkName.TabIndex = 1
        Me.LinkName.TabStop = True
        Me.LinkName.Text = "Name"
        Me.LinkName.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Beige
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(207, 698)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "name.ico")
        Me.ImageList1.Images.SetKeyName(1, "Insurance.ico")
        Me.ImageList1.Images.SetKeyName(2, "Chief of Staff.ico")
        Me.ImageList1.Images.SetKeyName(3, "Health Meter.ico")
        Me.ImageList1.Images.SetKeyName(4, "Medical Invoice Flat Inform.ico")
        Me.ImageList1.Images.SetKeyName(5, "Medical Bag 3.ico")
        Me.ImageList1.Images.SetKeyName(6, "Medicine Pills.ico")
        Me.ImageList1.Images.SetKeyName(7, "Herb Mix.ico")
        Me.ImageList1.Images.SetKeyName(8, "Eye Chart.ico")
        Me.ImageList1.Images.SetKeyName(9, "Chemicals Information.ico")
        Me.ImageList1.Images.SetKeyName(10, "Medical Chart Information.ico")
        Me.ImageList1.Images.SetKeyName(11, "Treatment Plan.ico")
        Me.ImageList1.Images.SetKeyName(12, "Bandaid.ico")
        Me.ImageList1.Images.SetKeyName(13, "Stethoscope Green.ico")
        Me.ImageList1.Images.SetKeyName(14, "Bandage Rolls.ico")
        Me.ImageList1.Images.SetKeyName(15, "Doctor Directory.ico")
        Me.ImageList1.Images.SetKeyName(16, "Qualifications Flat.ico")
        Me.ImageList1.Images.SetKeyName(17, "Receptionist.ico")
        Me.ImageList1.Images.SetKeyName(18, "Pill Green.ico")
        Me.ImageList1.Images.SetKeyName(19, "Walker.ico")
        Me.ImageList1.Images.SetKeyName(20, "Calendar.ico")
        Me.ImageList1.Images.SetKeyName(21, "Syringe and Vial.ico")
        Me.ImageList1.Images.SetKeyName(22, "edb.ico")
        '
        'pnlName
        '
        Me.pnlName.AutoScroll = True
        Me.pnlName.BackColor = System.Drawing.Color.Beige
        Me.pnlName.Controls.Add(Me.Button5)
        Me.pnlName.Controls.Add(Me.btnSavePersonal)
        Me.pnlName.Controls.Add(Me.PictureBox5)
        Me.pnlName.Controls.Add(Me.Label51)
        Me.pnlName.Controls.Add(Me.GroupBox1)
        Me.pnlName.Enabled = False
        Me.pnlName.Location = New System.Drawing.Point(564, 51)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(440, 552)
        Me.pnlName.TabIndex = 1
        Me.pnlName.Tag = "name"
        Me.pnlName.Visible = False
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources.picts2
        Me.Button5.Location = New System.Drawing.Point(336, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(43, 40)
        Me.Button5.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button5, "Attachments")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnSavePersonal
        '
        Me.btnSavePersonal.Image = CType(resources.GetObject("btnSavePersonal.Image"), System.Drawing.Image)
        Me.btnSavePersonal.Location = New System.Drawing.Point(384, 8)
        Me.btnSavePersonal.Name = "btnSavePersonal"
        Me.btnSavePersonal.Size = New System.Drawing.Size(43, 40)
        Me.btnSavePersonal.TabIndex = 21
        Me.ttMessage.SetToolTip(Me.btnSavePersonal, "Save Now")
        Me.btnSavePersonal.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 26
        Me.PictureBox5.TabStop = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(56, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(236, 25)
        Me.Label51.TabIndex = 25
        Me.Label51.Text = "Personal Information"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtHairColor)
        Me.GroupBox1.Controls.Add(Me.Label96)
        Me.GroupBox1.Controls.Add(Me.txtWeight)
        Me.GroupBox1.Controls.Add(Me.txtHeight)
        Me.GroupBox1.Controls.Add(Me.txtRace)
        Me.GroupBox1.Controls.Add(Me.Label95)
        Me.GroupBox1.Controls.Add(Me.Label94)
        Me.GroupBox1.Controls.Add(Me.Label93)
        Me.GroupBox1.Controls.Add(Me.btnScanPhoto)
        Me.GroupBox1.Controls.Add(Me.cbDrinker)
        Me.GroupBox1.Controls.Add(Me.cbSmoker)
        Me.GroupBox1.Controls.Add(Me.Label75)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.btnNoPhoto)
        Me.GroupBox1.Controls.Add(Me.btnBrowsePhoto)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.pbPhoto)
        Me.GroupBox1.Controls.Add(Me.chkDonor)
        Me.GroupBox1.Controls.Add(Me.txtBloodType)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.LabelAge)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cbGender)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtAddress)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.dtBirthDate)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.txtMiddleName)
        Me.GroupBox1.Controls.Add(Me.txtFax)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtPhone2)
        Me.GroupBox1.Controls.Add(Me.txtLastName)
        Me.GroupBox1.Controls.Add(Me.txtPhone1)
        Me.GroupBox1.Controls.Add(Me.txtFirstName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Name and Address"
        '
        'txtHairColor
        '
        Me.txtHairColor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHairColor.Location = New System.Drawing.Point(296, 285)
        Me.txtHairColor.MaxLength = 50
        Me.txtHairColor.Name = "txtHairColor"
        Me.txtHairColor.Size = New System.Drawing.Size(120, 23)
        Me.txtHairColor.TabIndex = 17
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label96.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(216, 290)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(65, 16)
        Me.Label96.TabIndex = 42
        Me.Label96.Text = "Hair Color"
        '
        'txtWeight
        '
        Me.txtWeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeight.Location = New System.Drawing.Point(296, 261)
        Me.txtWeight.MaxLength = 50
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(120, 23)
        Me.txtWeight.TabIndex = 16
        '
        'txtHeight
        '
        Me.txtHeight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(296, 237)
        Me.txtHeight.MaxLength = 50
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(120, 23)
        Me.txtHeight.TabIndex = 15
        '
        'txtRace
        '
        Me.txtRace.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRace.Location = New System.Drawing.Point(296, 213)
        Me.txtRace.MaxLength = 50
        Me.txtRace.Name = "txtRace"
        Me.txtRace.Size = New System.Drawing.Size(120, 23)
        Me.txtRace.TabIndex = 14
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label95.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(216, 266)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(48, 16)
        Me.Label95.TabIndex = 40
        Me.Label95.Text = "Weight"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label94.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(216, 240)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(44, 16)
        Me.Label94.TabIndex = 38
        Me.Label94.Text = "Height"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label93.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(216, 216)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(36, 16)
        Me.Label93.TabIndex = 36
        Me.Label93.Text = "Race"
        '
        'btnScanPhoto
        '
        Me.btnScanPhoto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnScanPhoto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanPhoto.Location = New System.Drawing.Point(8, 424)
        Me.btnScanPhoto.Name = "btnScanPhoto"
        Me.btnScanPhoto.Size = New System.Drawing.Size(75, 23)
        Me.btnScanPhoto.TabIndex = 19
        Me.btnScanPhoto.Text = "Scan..."
        Me.btnScanPhoto.UseVisualStyleBackColor = True
        '
        'cbDrinker
        '
        Me.cbDrinker.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDrinker.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbDrinker.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDrinker.FormattingEnabled = True
        Me.cbDrinker.Items.AddRange(New Object() {"No", "Yes"})
        Me.cbDrinker.Location = New System.Drawing.Point(92, 286)
        Me.cbDrinker.Name = "cbDrinker"
        Me.cbDrinker.Size = New System.Drawing.Size(60, 24)
        Me.cbDrinker.TabIndex = 12
        '
        'cbSmoker
        '
        Me.cbSmoker.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSmoker.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbSmoker.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSmoker.FormattingEnabled = True
        Me.cbSmoker.Items.AddRange(New Object() {"No", "Yes"})
        Me.cbSmoker.Location = New System.Drawing.Point(92, 261)
        Me.cbSmoker.Name = "cbSmoker"
        Me.cbSmoker.Size = New System.Drawing.Size(60, 24)
        Me.cbSmoker.TabIndex = 11
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(12, 290)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(49, 16)
        Me.Label75.TabIndex = 33
        Me.Label75.Text = "Drinker"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(12, 266)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(52, 16)
        Me.Label74.TabIndex = 32
        Me.Label74.Text = "Smoker"
        '
        'btnNoPhoto
        '
        Me.btnNoPhoto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNoPhoto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoPhoto.Location = New System.Drawing.Point(8, 456)
        Me.btnNoPhoto.Name = "btnNoPhoto"
        Me.btnNoPhoto.Size = New System.Drawing.Size(75, 23)
        Me.btnNoPhoto.TabIndex = 20
        Me.btnNoPhoto.Text = "No Photo"
        Me.btnNoPhoto.UseVisualStyleBackColor = True
        '
        'btnBrowsePhoto
        '
        Me.btnBrowsePhoto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowsePhoto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowsePhoto.Location = New System.Drawing.Point(8, 392)
        Me.btnBrowsePhoto.Name = "btnBrowsePhoto"
        Me.btnBrowsePhoto.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowsePhoto.TabIndex = 18
        Me.btnBrowsePhoto.Text = "Browse..."
        Me.btnBrowsePhoto.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(12, 344)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(73, 16)
        Me.Label44.TabIndex = 27
        Me.Label44.Text = "Photograph"
        '
        'pbPhoto
        '
        Me.pbPhoto.Location = New System.Drawing.Point(96, 344)
        Me.pbPhoto.Name = "pbPhoto"
        Me.pbPhoto.Size = New System.Drawing.Size(136, 136)
        Me.pbPhoto.TabIndex = 26
        Me.pbPhoto.TabStop = False
        '
        'chkDonor
        '
        Me.chkDonor.AutoSize = True
        Me.chkDonor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDonor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDonor.Location = New System.Drawing.Point(96, 312)
        Me.chkDonor.Name = "chkDonor"
        Me.chkDonor.Size = New System.Drawing.Size(106, 21)
        Me.chkDonor.TabIndex = 13
        Me.chkDonor.Text = "Organ Donor"
        Me.chkDonor.UseVisualStyleBackColor = True
        '
        'txtBloodType
        '
        Me.txtBloodType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBloodType.Location = New System.Drawing.Point(92, 237)
        Me.txtBloodType.MaxLength = 50
        Me.txtBloodType.Name = "txtBloodType"
        Me.txtBloodType.Size = New System.Drawing.Size(96, 23)
        Me.txtBloodType.TabIndex = 10
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(12, 240)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 16)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "Blood Type"
        '
        'LabelAge
        '
        Me.LabelAge.AutoSize = True
        Me.LabelAge.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelAge.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAge.Location = New System.Drawing.Point(296, 192)
        Me.LabelAge.Name = "LabelAge"
        Me.LabelAge.Size = New System.Drawing.Size(0, 16)
        Me.LabelAge.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "E-mail"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(216, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Age"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Address"
        '
        'cbGender
        '
        Me.cbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbGender.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbGender.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGender.FormattingEnabled = True
        Me.cbGender.Items.AddRange(New Object() {"Male", "Female"})
        Me.cbGender.Location = New System.Drawing.Point(92, 212)
        Me.cbGender.MaxLength = 10
        Me.cbGender.Name = "cbGender"
        Me.cbGender.Size = New System.Drawing.Size(96, 24)
        Me.cbGender.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(216, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 16)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Other Phone"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 216)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Gender"
        '
        'txtAddress
        '
        Me.txtAddress.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(92, 64)
        Me.txtAddress.MaxLength = 1000
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(204, 51)
        Me.txtAddress.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 192)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Birth Date"
        '
        'dtBirthDate
        '
        Me.dtBirthDate.CustomFormat = "MM/dd/yyyy"
        Me.dtBirthDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtBirthDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBirthDate.Location = New System.Drawing.Point(92, 188)
        Me.dtBirthDate.Name = "dtBirthDate"
        Me.dtBirthDate.Size = New System.Drawing.Size(96, 23)
        Me.dtBirthDate.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 16)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Fax"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(160, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Middle Name"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Home Phone"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(92, 116)
        Me.txtEmail.MaxLength = 128
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(204, 23)
        Me.txtEmail.TabIndex = 4
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiddleName.Location = New System.Drawing.Point(160, 36)
        Me.txtMiddleName.MaxLength = 128
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(96, 23)
        Me.txtMiddleName.TabIndex = 1
        '
        'txtFax
        '
        Me.txtFax.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.Location = New System.Drawing.Point(92, 164)
        Me.txtFax.MaxLength = 50
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(116, 23)
        Me.txtFax.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(264, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Last Name"
        '
        'txtPhone2
        '
        Me.txtPhone2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone2.Location = New System.Drawing.Point(296, 140)
        Me.txtPhone2.MaxLength = 50
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(120, 23)
        Me.txtPhone2.TabIndex = 6
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(264, 36)
        Me.txtLastName.MaxLength = 128
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(148, 23)
        Me.txtLastName.TabIndex = 2
        '
        'txtPhone1
        '
        Me.txtPhone1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone1.Location = New System.Drawing.Point(92, 140)
        Me.txtPhone1.MaxLength = 50
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(116, 23)
        Me.txtPhone1.TabIndex = 5
        '
        'txtFirstName
        '
        Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(12, 36)
        Me.txtFirstName.MaxLength = 128
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(140, 23)
        Me.txtFirstName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "First Name"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtERel4)
        Me.GroupBox2.Controls.Add(Me.txtEPhone4)
        Me.GroupBox2.Controls.Add(Me.txtEContact4)
        Me.GroupBox2.Controls.Add(Me.txtERel3)
        Me.GroupBox2.Controls.Add(Me.txtEPhone3)
        Me.GroupBox2.Controls.Add(Me.txtEContact3)
        Me.GroupBox2.Controls.Add(Me.Label86)
        Me.GroupBox2.Controls.Add(Me.Label87)
        Me.GroupBox2.Controls.Add(Me.Label88)
        Me.GroupBox2.Controls.Add(Me.Label89)
        Me.GroupBox2.Controls.Add(Me.Label90)
        Me.GroupBox2.Controls.Add(Me.Label91)
        Me.GroupBox2.Controls.Add(Me.txtERel2)
        Me.GroupBox2.Controls.Add(Me.txtEPhone2)
        Me.GroupBox2.Controls.Add(Me.txtEContact2)
        Me.GroupBox2.Controls.Add(Me.txtERel1)
        Me.GroupBox2.Controls.Add(Me.txtEPhone1)
        Me.GroupBox2.Controls.Add(Me.txtEContact1)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(424, 192)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Contact Information"
        '
        'txtERel4
        '
        Me.txtERel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtERel4.Location = New System.Drawing.Point(288, 160)
        Me.txtERel4.MaxLength = 35
        Me.txtERel4.Name = "txtERel4"
        Me.txtERel4.Size = New System.Drawing.Size(128, 23)
        Me.txtERel4.TabIndex = 12
        '
        'txtEPhone4
        '
        Me.txtEPhone4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEPhone4.Location = New System.Drawing.Point(168, 160)
        Me.txtEPhone4.MaxLength = 25
        Me.txtEPhone4.Name = "txtEPhone4"
        Me.txtEPhone4.Size = New System.Drawing.Size(112, 23)
        Me.txtEPhone4.TabIndex = 11
        '
        'txtEContact4
        '
        Me.txtEContact4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEContact4.Location = New System.Drawing.Point(8, 160)
        Me.txtEContact4.MaxLength = 120
        Me.txtEContact4.Name = "txtEContact4"
        Me.txtEContact4.Size = New System.Drawing.Size(152, 23)
        Me.txtEContact4.TabIndex = 10
        '
        'txtERel3
        '
        Me.txtERel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtERel3.Location = New System.Drawing.Point(288, 120)
        Me.txtERel3.MaxLength = 35
        Me.txtERel3.Name = "txtERel3"
        Me.txtERel3.Size = New System.Drawing.Size(128, 23)
        Me.txtERel3.TabIndex = 9
        '
        'txtEPhone3
        '
        Me.txtEPhone3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEPhone3.Location = New System.Drawing.Point(168, 120)
        Me.txtEPhone3.MaxLength = 25
        Me.txtEPhone3.Name = "txtEPhone3"
        Me.txtEPhone3.Size = New System.Drawing.Size(112, 23)
        Me.txtEPhone3.TabIndex = 8
        '
        'txtEContact3
        '
        Me.txtEContact3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEContact3.Location = New System.Drawing.Point(8, 120)
        Me.txtEContact3.MaxLength = 120
        Me.txtEContact3.Name = "txtEContact3"
        Me.txtEContact3.Size = New System.Drawing.Size(152, 23)
        Me.txtEContact3.TabIndex = 7
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label86.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(288, 144)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(82, 16)
        Me.Label86.TabIndex = 35
        Me.Label86.Text = "Relationship:"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label87.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(168, 144)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(48, 16)
        Me.Label87.TabIndex = 34
        Me.Label87.Text = "Phone:"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label88.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(8, 144)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(46, 16)
        Me.Label88.TabIndex = 33
        Me.Label88.Text = "Name:"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label89.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(288, 104)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(82, 16)
        Me.Label89.TabIndex = 32
        Me.Label89.Text = "Relationship:"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label90.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(168, 104)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(48, 16)
        Me.Label90.TabIndex = 31
        Me.Label90.Text = "Phone:"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label91.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(8, 104)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(46, 16)
        Me.Label91.TabIndex = 30
        Me.Label91.Text = "Name:"
        '
        'txtERel2
        '
        Me.txtERel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtERel2.Location = New System.Drawing.Point(288, 80)
        Me.txtERel2.MaxLength = 35
        Me.txtERel2.Name = "txtERel2"
        Me.txtERel2.Size = New System.Drawing.Size(128, 23)
        Me.txtERel2.TabIndex = 6
        '
        'txtEPhone2
        '
        Me.txtEPhone2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEPhone2.Location = New System.Drawing.Point(168, 80)
        Me.txtEPhone2.MaxLength = 25
        Me.txtEPhone2.Name = "txtEPhone2"
        Me.txtEPhone2.Size = New System.Drawing.Size(112, 23)
        Me.txtEPhone2.TabIndex = 5
        '
        'txtEContact2
        '
        Me.txtEContact2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEContact2.Location = New System.Drawing.Point(8, 80)
        Me.txtEContact2.MaxLength = 120
        Me.txtEContact2.Name = "txtEContact2"
        Me.txtEContact2.Size = New System.Drawing.Size(152, 23)
        Me.txtEContact2.TabIndex = 4
        '
        'txtERel1
        '
        Me.txtERel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
