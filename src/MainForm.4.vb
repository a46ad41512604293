Imports System
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.IO
Imports System.threading
Imports System.Data
Imports System.Data.OleDb
Imports System.data.sqlclient
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.Deployment
Imports Atalasoft.dotTwain
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Keyoti
Imports System.ComponentModel


Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	<System.Diagnostics.DebuggerStepThrough()> _
	 Private Sub InitializeComponentPart7()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
		Me.txtRestore.Size = New System.Drawing.Size(224, 23)
		Me.txtRestore.TabIndex = 1
		Me.Label66.AutoSize = True
		Me.Label66.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label66.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label66.Location = New System.Drawing.Point(16, 36)
		Me.Label66.Name = "Label66"
		Me.Label66.Size = New System.Drawing.Size(91, 16)
		Me.Label66.TabIndex = 0
		Me.Label66.Text = "Restore From:"
		Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
		Me.PictureBox15.Location = New System.Drawing.Point(8, 8)
		Me.PictureBox15.Name = "PictureBox15"
		Me.PictureBox15.Size = New System.Drawing.Size(40, 40)
		Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox15.TabIndex = 26
		Me.PictureBox15.TabStop = False
		Me.Label61.AutoSize = True
		Me.Label61.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label61.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label61.Location = New System.Drawing.Point(56, 16)
		Me.Label61.Name = "Label61"
		Me.Label61.Size = New System.Drawing.Size(93, 25)
		Me.Label61.TabIndex = 25
		Me.Label61.Text = "Options"
		Me.GroupBox15.Controls.Add(Me.btnBackupNow)
		Me.GroupBox15.Controls.Add(Me.btnBackupBrowse)
		Me.GroupBox15.Controls.Add(Me.txtBackup)
		Me.GroupBox15.Controls.Add(Me.Label65)
		Me.GroupBox15.Controls.Add(Me.chkBackupExit)
		Me.GroupBox15.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox15.Location = New System.Drawing.Point(8, 56)
		Me.GroupBox15.Name = "GroupBox15"
		Me.GroupBox15.Size = New System.Drawing.Size(424, 120)
		Me.GroupBox15.TabIndex = 0
		Me.GroupBox15.TabStop = False
		Me.GroupBox15.Text = "Backup"
		Me.btnBackupNow.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnBackupNow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBackupNow.Location = New System.Drawing.Point(304, 88)
		Me.btnBackupNow.Name = "btnBackupNow"
		Me.btnBackupNow.Size = New System.Drawing.Size(107, 23)
		Me.btnBackupNow.TabIndex = 3
		Me.btnBackupNow.Text = "Backup Now"
		Me.btnBackupNow.UseVisualStyleBackColor = True
		Me.btnBackupBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnBackupBrowse.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBackupBrowse.Location = New System.Drawing.Point(336, 32)
		Me.btnBackupBrowse.Name = "btnBackupBrowse"
		Me.btnBackupBrowse.Size = New System.Drawing.Size(75, 23)
		Me.btnBackupBrowse.TabIndex = 2
		Me.btnBackupBrowse.Text = "Browse..."
		Me.btnBackupBrowse.UseVisualStyleBackColor = True
		Me.txtBackup.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBackup.Location = New System.Drawing.Point(104, 32)
		Me.txtBackup.MaxLength = 255
		Me.txtBackup.Name = "txtBackup"
		Me.txtBackup.Size = New System.Drawing.Size(224, 23)
		Me.txtBackup.TabIndex = 1
		Me.Label65.AutoSize = True
		Me.Label65.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label65.Location = New System.Drawing.Point(16, 36)
		Me.Label65.Name = "Label65"
		Me.Label65.Size = New System.Drawing.Size(72, 16)
		Me.Label65.TabIndex = 0
		Me.Label65.Text = "Backup To:"
		Me.chkBackupExit.AutoSize = True
		Me.chkBackupExit.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkBackupExit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkBackupExit.Location = New System.Drawing.Point(16, 88)
		Me.chkBackupExit.Name = "chkBackupExit"
		Me.chkBackupExit.Size = New System.Drawing.Size(115, 21)
		Me.chkBackupExit.TabIndex = 4
		Me.chkBackupExit.Text = "Backup on Exit"
		Me.chkBackupExit.UseVisualStyleBackColor = True
		Me.Button51.Image = CType(resources.GetObject("Button51.Image"), System.Drawing.Image)
		Me.Button51.Location = New System.Drawing.Point(384, 8)
		Me.Button51.Name = "Button51"
		Me.Button51.Size = New System.Drawing.Size(43, 40)
		Me.Button51.TabIndex = 29
		Me.ttMessage.SetToolTip(Me.Button51, "Save Now")
		Me.Button51.UseVisualStyleBackColor = True
		Me.pnlHelp.BackColor = System.Drawing.Color.Beige
		Me.pnlHelp.Controls.Add(Me.GroupBox12)
		Me.pnlHelp.Controls.Add(Me.grpOrder)
		Me.pnlHelp.Controls.Add(Me.PictureBox16)
		Me.pnlHelp.Controls.Add(Me.Label62)
		Me.pnlHelp.Controls.Add(Me.GroupBox18)
		Me.pnlHelp.Controls.Add(Me.GroupBox17)
		Me.pnlHelp.Enabled = False
		Me.pnlHelp.Location = New System.Drawing.Point(304, 313)
		Me.pnlHelp.Name = "pnlHelp"
		Me.pnlHelp.Size = New System.Drawing.Size(440, 552)
		Me.pnlHelp.TabIndex = 12
		Me.pnlHelp.Tag = "help"
		Me.pnlHelp.Visible = False
		Me.GroupBox12.Controls.Add(Me.PictureBox23)
		Me.GroupBox12.Controls.Add(Me.Label103)
		Me.GroupBox12.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox12.Location = New System.Drawing.Point(8, 56)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.Size = New System.Drawing.Size(424, 72)
		Me.GroupBox12.TabIndex = 28
		Me.GroupBox12.TabStop = False
		Me.GroupBox12.Text = "Version"
		Me.PictureBox23.Image = My.Resources.Resources.Treatment_Warning_2
		Me.PictureBox23.Location = New System.Drawing.Point(16, 24)
		Me.PictureBox23.Name = "PictureBox23"
		Me.PictureBox23.Size = New System.Drawing.Size(40, 40)
		Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox23.TabIndex = 28
		Me.PictureBox23.TabStop = False
		Me.Label103.AutoSize = True
		Me.Label103.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label103.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label103.Location = New System.Drawing.Point(64, 32)
		Me.Label103.Name = "Label103"
		Me.Label103.Size = New System.Drawing.Size(160, 23)
		Me.Label103.TabIndex = 27
		Me.Label103.Text = "GalsaLia!™ 1.8.3"
		Me.grpOrder.Controls.Add(Me.LinkLabel5)
		Me.grpOrder.Controls.Add(Me.LinkLabel4)
		Me.grpOrder.Controls.Add(Me.Label17)
		Me.grpOrder.Enabled = False
		Me.grpOrder.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.grpOrder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpOrder.Location = New System.Drawing.Point(8, 432)
		Me.grpOrder.Name = "grpOrder"
		Me.grpOrder.Size = New System.Drawing.Size(424, 112)
		Me.grpOrder.TabIndex = 27
		Me.grpOrder.TabStop = False
		Me.grpOrder.Text = "Ordering Information"
		Me.grpOrder.Visible = False
		Me.LinkLabel5.AutoSize = True
		Me.LinkLabel5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel5.Location = New System.Drawing.Point(8, 88)
		Me.LinkLabel5.Name = "LinkLabel5"
		Me.LinkLabel5.Size = New System.Drawing.Size(167, 16)
		Me.LinkLabel5.TabIndex = 2
		Me.LinkLabel5.TabStop = True
		Me.LinkLabel5.Text = "Purchase from website now"
		Me.LinkLabel4.AutoSize = True
		Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel4.Location = New System.Drawing.Point(8, 64)
		Me.LinkLabel4.Name = "LinkLabel4"
		Me.LinkLabel4.Size = New System.Drawing.Size(105, 16)
		Me.LinkLabel4.TabIndex = 1
		Me.LinkLabel4.TabStop = True
		Me.LinkLabel4.Text = "Print Order Form"
		Me.Label17.AutoSize = True
		Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(8, 24)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(384, 32)
		Me.Label17.TabIndex = 0
		Me.Label17.Text = "To purchase, use the order form below, or buy on-line to receive " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your regist" & _
				"ration code via e-mail."
		Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
		Me.PictureBox16.Location = New System.Drawing.Point(8, 8)
		Me.PictureBox16.Name = "PictureBox16"
		Me.PictureBox16.Size = New System.Drawing.Size(40, 40)
		Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox16.TabIndex = 26
		Me.PictureBox16.TabStop = False
		Me.Label62.AutoSize = True
		Me.Label62.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label62.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label62.Location = New System.Drawing.Point(56, 16)
		Me.Label62.Name = "Label62"
		Me.Label62.Size = New System.Drawing.Size(59, 25)
		Me.Label62.TabIndex = 25
		Me.Label62.Text = "Help"
		Me.GroupBox18.Controls.Add(Me.Label115)
		Me.GroupBox18.Controls.Add(Me.LinkRegistration)
		Me.GroupBox18.Controls.Add(Me.LinkLabel3)
		Me.GroupBox18.Controls.Add(Me.Label21)
		Me.GroupBox18.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox18.Location = New System.Drawing.Point(8, 304)
		Me.GroupBox18.Name = "GroupBox18"
		Me.GroupBox18.Size = New System.Drawing.Size(424, 70)
		Me.GroupBox18.TabIndex = 2
		Me.GroupBox18.TabStop = False
		Me.GroupBox18.Text = "Help File && Registration"
		Me.Label115.Enabled = False
		Me.Label115.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label115.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label115.Location = New System.Drawing.Point(8, 72)
		Me.Label115.Name = "Label115"
		Me.Label115.Size = New System.Drawing.Size(408, 16)
		Me.Label115.TabIndex = 3
		Me.Label115.Text = "To view or update your registration information, click the link below."
		Me.Label115.Visible = False
		Me.LinkRegistration.AutoSize = True
		Me.LinkRegistration.Enabled = False
		Me.LinkRegistration.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkRegistration.Location = New System.Drawing.Point(8, 92)
		Me.LinkRegistration.Name = "LinkRegistration"
		Me.LinkRegistration.Size = New System.Drawing.Size(76, 16)
		Me.LinkRegistration.TabIndex = 2
		Me.LinkRegistration.TabStop = True
		Me.LinkRegistration.Text = "Registration"
		Me.LinkRegistration.Visible = False
		Me.LinkRegistration.VisitedLinkColor = System.Drawing.Color.Purple
		Me.LinkLabel3.AutoSize = True
		Me.LinkLabel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel3.Location = New System.Drawing.Point(8, 42)
		Me.LinkLabel3.Name = "LinkLabel3"
		Me.LinkLabel3.Size = New System.Drawing.Size(94, 16)
		Me.LinkLabel3.TabIndex = 1
		Me.LinkLabel3.TabStop = True
		Me.LinkLabel3.Text = "GalsaLia!™ Help"
		Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.Location = New System.Drawing.Point(8, 24)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(336, 16)
		Me.Label21.TabIndex = 0
		Me.Label21.Text = "For help using GalsaLia!™, click the link below."
		Me.GroupBox17.Controls.Add(Me.LinkLabel2)
		Me.GroupBox17.Controls.Add(Me.LinkLabel1)
		Me.GroupBox17.Controls.Add(Me.Label20)
		Me.GroupBox17.Controls.Add(Me.Label19)
		Me.GroupBox17.Controls.Add(Me.Label18)
		Me.GroupBox17.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox17.Location = New System.Drawing.Point(8, 136)
		Me.GroupBox17.Name = "GroupBox17"
		Me.GroupBox17.Size = New System.Drawing.Size(424, 160)
		Me.GroupBox17.TabIndex = 1
		Me.GroupBox17.TabStop = False
		Me.GroupBox17.Text = "Contact"
		Me.LinkLabel2.AutoSize = True
		Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel2.Location = New System.Drawing.Point(152, 136)
		Me.LinkLabel2.Name = "LinkLabel2"
		Me.LinkLabel2.Size = New System.Drawing.Size(165, 16)
		Me.LinkLabel2.TabIndex = 4
		Me.LinkLabel2.TabStop = True
		Me.LinkLabel2.Text = "http://www.vendor.example"
		Me.LinkLabel1.AutoSize = True
		Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel1.Location = New System.Drawing.Point(152, 112)
		Me.LinkLabel1.Name = "LinkLabel1"
		Me.LinkLabel1.Size = New System.Drawing.Size(149, 16)
		Me.LinkLabel1.TabIndex = 3
		Me.LinkLabel1.TabStop = True
		Me.LinkLabel1.Text = "support@vendor.example"
		Me.Label20.AutoSize = True
		Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.Location = New System.Drawing.Point(8, 136)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(59, 16)
		Me.Label20.TabIndex = 2
		Me.Label20.Text = "Website:"
		Me.Label19.AutoSize = True
		Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.Location = New System.Drawing.Point(8, 112)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(58, 16)
		Me.Label19.TabIndex = 1
		Me.Label19.Text = "Support:"
		Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.Location = New System.Drawing.Point(8, 24)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(408, 80)
		Me.Label18.TabIndex = 0
		Me.Label18.Text = "GalsaLia!™" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P.O. Box 100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sampletown, ST " & _
				" 00000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "USA"
		Me.pnlContacts.BackColor = System.Drawing.Color.Beige
		Me.pnlContacts.Controls.Add(Me.Button6)
		Me.pnlContacts.Controls.Add(Me.GroupBox30)
		Me.pnlContacts.Controls.Add(Me.Button41)
		Me.pnlContacts.Controls.Add(Me.PictureBox3)
		Me.pnlContacts.Controls.Add(Me.Label50)
		Me.pnlContacts.Controls.Add(Me.GroupBox2)
		Me.pnlContacts.Enabled = False
		Me.pnlContacts.Location = New System.Drawing.Point(513, 105)
		Me.pnlContacts.Name = "pnlContacts"
		Me.pnlContacts.Size = New System.Drawing.Size(440, 552)
		Me.pnlContacts.TabIndex = 22
		Me.pnlContacts.Tag = "pnotes"
		Me.pnlContacts.Visible = False
		Me.Button6.Image = My.Resources.Resources.picts2
		Me.Button6.Location = New System.Drawing.Point(336, 8)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(43, 40)
		Me.Button6.TabIndex = 31
		Me.ttMessage.SetToolTip(Me.Button6, "Attachments")
		Me.Button6.UseVisualStyleBackColor = True
		Me.GroupBox30.Controls.Add(Me.rtfContacts)
		Me.GroupBox30.Controls.Add(Me.ToolBar8)
		Me.GroupBox30.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox30.Location = New System.Drawing.Point(8, 256)
		Me.GroupBox30.Name = "GroupBox30"
		Me.GroupBox30.Size = New System.Drawing.Size(424, 288)
		Me.GroupBox30.TabIndex = 30
		Me.GroupBox30.TabStop = False
		Me.GroupBox30.Text = "Notes and Personal Characteristics"
		Me.rtfContacts.ContextMenuStripDefault = Nothing
		Me.rtfContacts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtfContacts.Location = New System.Drawing.Point(8, 48)
		Me.rtfContacts.Name = "rtfContacts"
		Me.rtfContacts.ShowCutCopyPasteContextMenu = True
		Me.rtfContacts.ShowCutCopyPasteContextMenuStrip = False
		Me.rtfContacts.Size = New System.Drawing.Size(408, 232)
		Me.rtfContacts.TabIndex = 13
		Me.rtfContacts.Tag = ""
		Me.rtfContacts.Text = ""
		Me.rtfContacts.UnderlineYOffset = 0
		Me.rtfContacts.UseUndoCompatibleTextAccess = False
		Me.ToolBar8.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
		Me.ToolBar8.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton103, Me.ToolBarButton104, Me.ToolBarButton105, Me.ToolBarButton106, Me.ToolBarButton107, Me.ToolBarButton108, Me.ToolBarButton109, Me.ToolBarButton110, Me.ToolBarButton111, Me.ToolBarButton112, Me.ToolBarButton113, Me.ToolBarButton114, Me.ToolBarButton115, Me.ToolBarButton116, Me.ToolBarButton117, Me.ToolBarButton118, Me.ToolBarButton119, Me.ToolBarButton120})
		Me.ToolBar8.ButtonSize = New System.Drawing.Size(16, 16)
		Me.ToolBar8.Divider = False
		Me.ToolBar8.DropDownArrows = True
		Me.ToolBar8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ToolBar8.ImageList = Me.ImageList2
		Me.ToolBar8.Location = New System.Drawing.Point(3, 17)
		Me.ToolBar8.Name = "ToolBar8"
		Me.ToolBar8.ShowToolTips = True
		Me.ToolBar8.Size = New System.Drawing.Size(418, 26)
		Me.ToolBar8.TabIndex = 0
		Me.ToolBar8.Wrappable = False
		Me.ToolBarButton103.ImageIndex = 0
		Me.ToolBarButton103.Name = "ToolBarButton103"
		Me.ToolBarButton103.Tag = "font"
		Me.ToolBarButton103.ToolTipText = "Font"
		Me.ToolBarButton104.Name = "ToolBarButton104"
		Me.ToolBarButton104.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		Me.ToolBarButton105.ImageIndex = 1
		Me.ToolBarButton105.Name = "ToolBarButton105"
		Me.ToolBarButton105.Tag = "cut"
		Me.ToolBarButton105.ToolTipText = "Cut"
		Me.ToolBarButton106.ImageIndex = 2
		Me.ToolBarButton106.Name = "ToolBarButton106"
		Me.ToolBarButton106.Tag = "copy"
		Me.ToolBarButton106.ToolTipText = "Copy"
		Me.ToolBarButton107.ImageIndex = 3
		Me.ToolBarButton107.Name = "ToolBarButton107"
		Me.ToolBarButton107.Tag = "paste"
		Me.ToolBarButton107.ToolTipText = "Paste"
		Me.ToolBarButton108.Name = "ToolBarButton108"
		Me.ToolBarButton108.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		Me.ToolBarButton109.ImageIndex = 7
		Me.ToolBarButton109.Name = "ToolBarButton109"
		Me.ToolBarButton109.Tag = "bold"
		Me.ToolBarButton109.ToolTipText = "Bold"
		Me.ToolBarButton110.ImageIndex = 8
		Me.ToolBarButton110.Name = "ToolBarButton110"
		Me.ToolBarButton110.Tag = "italic"
		Me.ToolBarButton110.ToolTipText = "Italic"
		Me.ToolBarButton111.ImageIndex = 9
		Me.ToolBarButton111.Name = "ToolBarButton111"
		Me.ToolBarButton111.Tag = "underline"
		Me.ToolBarButton111.ToolTipText = "Underline"
		Me.ToolBarButton112.Name = "ToolBarButton112"
		Me.ToolBarButton112.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		Me.ToolBarButton113.ImageIndex = 4
		Me.ToolBarButton113.Name = "ToolBarButton113"
		Me.ToolBarButton113.Tag = "left"
		Me.ToolBarButton113.ToolTipText = "Left Align"
		Me.ToolBarButton114.ImageIndex = 5
		Me.ToolBarButton114.Name = "ToolBarButton114"
		Me.ToolBarButton114.Tag = "center"
		Me.ToolBarButton114.ToolTipText = "Center"
		Me.ToolBarButton115.ImageIndex = 6
		Me.ToolBarButton115.Name = "ToolBarButton115"
		Me.ToolBarButton115.Tag = "right"
		Me.ToolBarButton115.ToolTipText = "Right Align"
		Me.ToolBarButton116.Name = "ToolBarButton116"
		Me.ToolBarButton116.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		Me.ToolBarButton117.ImageIndex = 13
		Me.ToolBarButton117.Name = "ToolBarButton117"
		Me.ToolBarButton117.Tag = "ul"
		Me.ToolBarButton117.ToolTipText = "Bullets"
		Me.ToolBarButton118.DropDownMenu = Me.HighlightContext
		Me.ToolBarButton118.ImageIndex = 10
		Me.ToolBarButton118.Name = "ToolBarButton118"
		Me.ToolBarButton118.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
		Me.ToolBarButton118.Tag = "highlight"
		Me.ToolBarButton118.ToolTipText = "Highlight Text"
		Me.ToolBarButton119.ImageIndex = 11
		Me.ToolBarButton119.Name = "ToolBarButton119"
		Me.ToolBarButton119.Tag = "hrule"
		Me.ToolBarButton119.ToolTipText = "Horizontal Rule"
		Me.ToolBarButton120.ImageIndex = 14
		Me.ToolBarButton120.Name = "ToolBarButton120"
		Me.ToolBarButton120.Tag = "spell"
		Me.ToolBarButton120.ToolTipText = "Spell Check"
		Me.Button41.Image = CType(resources.GetObject("Button41.Image"), System.Drawing.Image)
		Me.Button41.Location = New System.Drawing.Point(384, 8)
		Me.Button41.Name = "Button41"
		Me.Button41.Size = New System.Drawing.Size(43, 40)
		Me.Button41.TabIndex = 14
		Me.ttMessage.SetToolTip(Me.Button41, "Save Now")
		Me.Button41.UseVisualStyleBackColor = True
		Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
		Me.PictureBox3.Location = New System.Drawing.Point(8, 8)
		Me.PictureBox3.Name = "PictureBox3"
		Me.PictureBox3.Size = New System.Drawing.Size(40, 40)
		Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox3.TabIndex = 23
		Me.PictureBox3.TabStop = False
		Me.Label50.AutoSize = True
		Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label50.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label50.Location = New System.Drawing.Point(56, 16)
		Me.Label50.Name = "Label50"
		Me.Label50.Size = New System.Drawing.Size(226, 25)
		Me.Label50.TabIndex = 22
		Me.Label50.Text = "Emergency Contacts"
		Me.pnlSignin.BackColor = System.Drawing.Color.Beige
		Me.pnlSignin.Controls.Add(Me.PictureBox2)
		Me.pnlSignin.Controls.Add(Me.GroupBox3)
		Me.pnlSignin.Location = New System.Drawing.Point(323, 297)
		Me.pnlSignin.Name = "pnlSignin"
		Me.pnlSignin.Size = New System.Drawing.Size(440, 552)
		Me.pnlSignin.TabIndex = 23
		Me.pnlSignin.Tag = "signin"
		Me.PictureBox2.Image = My.Resources.Resources.welcome1
		Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(440, 200)
		Me.PictureBox2.TabIndex = 0
		Me.PictureBox2.TabStop = False
		Me.GroupBox3.Controls.Add(Me.lblRegistrationName)
		Me.GroupBox3.Controls.Add(Me.LinkLabel8)
		Me.GroupBox3.Controls.Add(Me.pbDeleteUser)
		Me.GroupBox3.Controls.Add(Me.btnScanPhotoSignin)
		Me.GroupBox3.Controls.Add(Me.cbUserName)
		Me.GroupBox3.Controls.Add(Me.btnSelectPhotoSignin)
		Me.GroupBox3.Controls.Add(Me.pbSignin)
		Me.GroupBox3.Controls.Add(Me.Label47)
		Me.GroupBox3.Controls.Add(Me.Label45)
		Me.GroupBox3.Cursor = System.Windows.Forms.Cursors.Default
		Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.Location = New System.Drawing.Point(8, 200)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(424, 344)
		Me.GroupBox3.TabIndex = 2
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Sign In"
		Me.lblRegistrationName.BackColor = System.Drawing.Color.Transparent
		Me.lblRegistrationName.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRegistrationName.Location = New System.Drawing.Point(13, 39)
		Me.lblRegistrationName.Name = "lblRegistrationName"
		Me.lblRegistrationName.Size = New System.Drawing.Size(398, 24)
		Me.lblRegistrationName.TabIndex = 11
		Me.lblRegistrationName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LinkLabel8.AutoSize = True
		Me.LinkLabel8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel8.LinkColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.LinkLabel8.Location = New System.Drawing.Point(344, 72)
		Me.LinkLabel8.Name = "LinkLabel8"
		Me.LinkLabel8.Size = New System.Drawing.Size(44, 16)
		Me.LinkLabel8.TabIndex = 10
		Me.LinkLabel8.TabStop = True
		Me.LinkLabel8.Text = "Delete"
		Me.pbDeleteUser.Cursor = System.Windows.Forms.Cursors.Hand
		Me.pbDeleteUser.Image = My.Resources.Resources.del
		Me.pbDeleteUser.Location = New System.Drawing.Point(328, 72)
		Me.pbDeleteUser.Name = "pbDeleteUser"
		Me.pbDeleteUser.Size = New System.Drawing.Size(16, 16)
		Me.pbDeleteUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.pbDeleteUser.TabIndex = 9
		Me.pbDeleteUser.TabStop = False
		Me.btnScanPhotoSignin.Enabled = False
		Me.btnScanPhotoSignin.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnScanPhotoSignin.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnScanPhotoSignin.Location = New System.Drawing.Point(216, 312)
		Me.btnScanPhotoSignin.Name = "btnScanPhotoSignin"
		Me.btnScanPhotoSignin.Size = New System.Drawing.Size(104, 23)
		Me.btnScanPhotoSignin.TabIndex = 3
		Me.btnScanPhotoSignin.Text = "Scan Photo..."
		Me.btnScanPhotoSignin.UseVisualStyleBackColor = True
		Me.cbUserName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbUserName.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cbUserName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbUserName.FormattingEnabled = True
		Me.cbUserName.Location = New System.Drawing.Point(112, 68)
		Me.cbUserName.Name = "cbUserName"
		Me.cbUserName.Size = New System.Drawing.Size(208, 24)
		Me.cbUserName.TabIndex = 1
		Me.btnSelectPhotoSignin.Enabled = False
		Me.btnSelectPhotoSignin.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnSelectPhotoSignin.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSelectPhotoSignin.Location = New System.Drawing.Point(104, 312)
		Me.btnSelectPhotoSignin.Name = "btnSelectPhotoSignin"
		Me.btnSelectPhotoSignin.Size = New System.Drawing.Size(104, 23)
		Me.btnSelectPhotoSignin.TabIndex = 2
		Me.btnSelectPhotoSignin.Text = "Select Image..."
		Me.btnSelectPhotoSignin.UseVisualStyleBackColor = True
		Me.pbSignin.Image = My.Resources.Resources.nopic
		Me.pbSignin.Location = New System.Drawing.Point(128, 104)
		Me.pbSignin.Name = "pbSignin"
		Me.pbSignin.Size = New System.Drawing.Size(168, 200)
		Me.pbSignin.TabIndex = 8
		Me.pbSignin.TabStop = False
		Me.Label47.AutoSize = True
		Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label47.Location = New System.Drawing.Point(8, 72)
		Me.Label47.Name = "Label47"
		Me.Label47.Size = New System.Drawing.Size(94, 16)
		Me.Label47.TabIndex = 3
		Me.Label47.Text = "Select a profile"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label45.AutoSize = True
		Me.Label45.BackColor = System.Drawing.Color.Transparent
		Me.Label45.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label45.Location = New System.Drawing.Point(104, 13)
		Me.Label45.Name = "Label45"
		Me.Label45.Size = New System.Drawing.Size(226, 23)
		Me.Label45.TabIndex = 1
		Me.Label45.Text = "Welcome to GalsaLia!™"
		Me.lbEditor.Enabled = False
		Me.lbEditor.Location = New System.Drawing.Point(0, 0)
		Me.lbEditor.Name = "lbEditor"
		Me.lbEditor.Size = New System.Drawing.Size(100, 20)
		Me.lbEditor.TabIndex = 0
		Me.lbEditor.Visible = False
		Me.pnlPrint.BackColor = System.Drawing.Color.Beige
		Me.pnlPrint.Controls.Add(Me.PictureBox4)
		Me.pnlPrint.Controls.Add(Me.Label49)
		Me.pnlPrint.Controls.Add(Me.GroupBox22)
		Me.pnlPrint.Enabled = False
		Me.pnlPrint.Location = New System.Drawing.Point(354, 268)
		Me.pnlPrint.Name = "pnlPrint"
		Me.pnlPrint.Size = New System.Drawing.Size(440, 552)
		Me.pnlPrint.TabIndex = 24
		Me.pnlPrint.Tag = "print"
		Me.pnlPrint.Visible = False
		Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
		Me.PictureBox4.Location = New System.Drawing.Point(8, 8)
		Me.PictureBox4.Name = "PictureBox4"
		Me.PictureBox4.Size = New System.Drawing.Size(40, 40)
		Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox4.TabIndex = 24
		Me.PictureBox4.TabStop = False
		Me.Label49.AutoSize = True
		Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label49.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label49.Location = New System.Drawing.Point(56, 16)
		Me.Label49.Name = "Label49"
		Me.Label49.Size = New System.Drawing.Size(63, 25)
		Me.Label49.TabIndex = 1
		Me.Label49.Text = "Print"
		Me.GroupBox22.Controls.Add(Me.dtApptEnd)
		Me.GroupBox22.Controls.Add(Me.dtApptStart)
		Me.GroupBox22.Controls.Add(Me.Label118)
		Me.GroupBox22.Controls.Add(Me.Label120)
		Me.GroupBox22.Controls.Add(Me.chkPrnAppointments)
		Me.GroupBox22.Controls.Add(Me.chkPrnImages)
		Me.GroupBox22.Controls.Add(Me.chkPrnImmune)
		Me.GroupBox22.Controls.Add(Me.dtReleaseEnd)
		Me.GroupBox22.Controls.Add(Me.dtReleaseStart)
		Me.GroupBox22.Controls.Add(Me.Label85)
		Me.GroupBox22.Controls.Add(Me.Label84)
		Me.GroupBox22.Controls.Add(Me.dtpCalPrintEnd)
		Me.GroupBox22.Controls.Add(Me.dtpCalPrintStart)
		Me.GroupBox22.Controls.Add(Me.Label104)
		Me.GroupBox22.Controls.Add(Me.Label105)
		Me.GroupBox22.Controls.Add(Me.rbDetails)
		Me.GroupBox22.Controls.Add(Me.rbTotals)
		Me.GroupBox22.Controls.Add(Me.chkPrnRelease)
		Me.GroupBox22.Controls.Add(Me.Label80)
		Me.GroupBox22.Controls.Add(Me.chkPrnCalories)
		Me.GroupBox22.Controls.Add(Me.rtfPrinter)
		Me.GroupBox22.Controls.Add(Me.btnPrintNow)
		Me.GroupBox22.Controls.Add(Me.chkPrnRecommend)
		Me.GroupBox22.Controls.Add(Me.Label48)
		Me.GroupBox22.Controls.Add(Me.chkPrnResearch)
		Me.GroupBox22.Controls.Add(Me.chkPrnEyeExam)
		Me.GroupBox22.Controls.Add(Me.chkPrnSupplements)
		Me.GroupBox22.Controls.Add(Me.chkPrnPrescriptions)
		Me.GroupBox22.Controls.Add(Me.chkPrnGalsaLia)
		Me.GroupBox22.Controls.Add(Me.chkPrnHistory)
		Me.GroupBox22.Controls.Add(Me.chkPrnContacts)
		Me.GroupBox22.Controls.Add(Me.chkPrnDoctor)
		Me.GroupBox22.Controls.Add(Me.chkPrnInsurance)
		Me.GroupBox22.Controls.Add(Me.chkPrnPersonal)
		Me.GroupBox22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox22.Location = New System.Drawing.Point(8, 56)
		Me.GroupBox22.Name = "GroupBox22"
		Me.GroupBox22.Size = New System.Drawing.Size(424, 488)
		Me.GroupBox22.TabIndex = 0
		Me.GroupBox22.TabStop = False
		Me.GroupBox22.Text = "Print Options"
		Me.dtApptEnd.CustomFormat = "MM/dd/yyyy"
		Me.dtApptEnd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtApptEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtApptEnd.Location = New System.Drawing.Point(232, 222)
		Me.dtApptEnd.Name = "dtApptEnd"
		Me.dtApptEnd.Size = New System.Drawing.Size(96, 23)
		Me.dtApptEnd.TabIndex = 31
		Me.dtApptStart.CustomFormat = "MM/dd/yyyy"
		Me.dtApptStart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtApptStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtApptStart.Location = New System.Drawing.Point(104, 222)
		Me.dtApptStart.Name = "dtApptStart"
		Me.dtApptStart.Size = New System.Drawing.Size(96, 23)
		Me.dtApptStart.TabIndex = 30
		Me.Label118.AutoSize = True
		Me.Label118.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label118.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label118.Location = New System.Drawing.Point(208, 226)
		Me.Label118.Name = "Label118"
		Me.Label118.Size = New System.Drawing.Size(23, 16)
		Me.Label118.TabIndex = 33
		Me.Label118.Text = "To"
		Me.Label120.AutoSize = True
		Me.Label120.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label120.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label120.Location = New System.Drawing.Point(64, 226)
		Me.Label120.Name = "Label120"
		Me.Label120.Size = New System.Drawing.Size(38, 16)
		Me.Label120.TabIndex = 32
		Me.Label120.Text = "From"
		Me.chkPrnAppointments.AutoSize = True
		Me.chkPrnAppointments.Checked = True
		Me.chkPrnAppointments.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPrnAppointments.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkPrnAppointments.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPrnAppointments.Location = New System.Drawing.Point(32, 202)
		Me.chkPrnAppointments.Name = "chkPrnAppointments"
		Me.chkPrnAppointments.Size = New System.Drawing.Size(111, 21)
		Me.chkPrnAppointments.TabIndex = 29
		Me.chkPrnAppointments.Text = "Appointments"
		Me.chkPrnAppointments.UseVisualStyleBackColor = True
		Me.chkPrnImages.AutoSize = True
		Me.chkPrnImages.Checked = True
		Me.chkPrnImages.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPrnImages.Enabled = False
		Me.chkPrnImages.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkPrnImages.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPrnImages.Location = New System.Drawing.Point(32, 41)
		Me.chkPrnImages.Name = "chkPrnImages"
		Me.chkPrnImages.Size = New System.Drawing.Size(212, 21)
		Me.chkPrnImages.TabIndex = 28
		Me.chkPrnImages.Text = "All attached or scanned images"
		Me.chkPrnImages.UseVisualStyleBackColor = True
		Me.chkPrnImages.Visible = False
		Me.chkPrnImmune.AutoSize = True
		Me.chkPrnImmune.Checked = True
		Me.chkPrnImmune.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPrnImmune.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkPrnImmune.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPrnImmune.Location = New System.Drawing.Point(221, 179)
		Me.chkPrnImmune.Name = "chkPrnImmune"
		Me.chkPrnImmune.Size = New System.Drawing.Size(116, 21)
		Me.chkPrnImmune.TabIndex = 27
		Me.chkPrnImmune.Text = "Immunizations"
		Me.chkPrnImmune.UseVisualStyleBackColor = True
		Me.dtReleaseEnd.CustomFormat = "MM/dd/yyyy"
		Me.dtReleaseEnd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtReleaseEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtReleaseEnd.Location = New System.Drawing.Point(232, 406)
		Me.dtReleaseEnd.Name = "dtReleaseEnd"
		Me.dtReleaseEnd.Size = New System.Drawing.Size(96, 23)
		Me.dtReleaseEnd.TabIndex = 18
		Me.dtReleaseStart.CustomFormat = "MM/dd/yyyy"
		Me.dtReleaseStart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtReleaseStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtReleaseStart.Location = New System.Drawing.Point(104, 406)
		Me.dtReleaseStart.Name = "dtReleaseStart"
		Me.dtReleaseStart.Size = New System.Drawing.Size(96, 23)
		Me.dtReleaseStart.TabIndex = 17
		Me.Label85.AutoSize = True
		Me.Label85.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label85.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label85.Location = New System.Drawing.Point(208, 410)
		Me.Label85.Name = "Label85"
		Me.Label85.Size = New System.Drawing.Size(23, 16)
		Me.Label85.TabIndex = 20
		Me.Label85.Text = "To"
		Me.Label84.AutoSize = True
		Me.Label84.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label84.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label84.Location = New System.Drawing.Point(64, 410)
		Me.Label84.Name = "Label84"
		Me.Label84.Size = New System.Drawing.Size(38, 16)
		Me.Label84.TabIndex = 19
		Me.Label84.Text = "From"
		Me.dtpCalPrintEnd.CustomFormat = "MM/dd/yyyy"
		Me.dtpCalPrintEnd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtpCalPrintEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpCalPrintEnd.Location = New System.Drawing.Point(232, 361)
		Me.dtpCalPrintEnd.Name = "dtpCalPrintEnd"
		Me.dtpCalPrintEnd.Size = New System.Drawing.Size(96, 23)
		Me.dtpCalPrintEnd.TabIndex = 15
		Me.dtpCalPrintStart.CustomFormat = "MM/dd/yyyy"
		Me.dtpCalPrintStart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtpCalPrintStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpCalPrintStart.Location = New System.Drawing.Point(104, 361)
		Me.dtpCalPrintStart.Name = "dtpCalPrintStart"
		Me.dtpCalPrintStart.Size = New System.Drawing.Size(96, 23)
		Me.dtpCalPrintStart.TabIndex = 14
		Me.Label104.AutoSize = True
		Me.Label104.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label104.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label104.Location = New System.Drawing.Point(208, 365)
		Me.Label104.Name = "Label104"
		Me.Label104.Size = New System.Drawing.Size(23, 16)
		Me.Label104.TabIndex = 26
		Me.Label104.Text = "To"
		Me.Label105.AutoSize = True
		Me.Label105.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label105.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label105.Location = New System.Drawing.Point(64, 365)
		Me.Label105.Name = "Label105"
		Me.Label105.Size = New System.Drawing.Size(38, 16)
		Me.Label105.TabIndex = 25
		Me.Label105.Text = "From"
		Me.rbDetails.AutoSize = True
		Me.rbDetails.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.rbDetails.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbDetails.Location = New System.Drawing.Point(56, 340)
		Me.rbDetails.Name = "rbDetails"
		Me.rbDetails.Size = New System.Drawing.Size(70, 21)
		Me.rbDetails.TabIndex = 13
		Me.rbDetails.Text = "Details"
		Me.rbDetails.UseVisualStyleBackColor = True
		Me.rbTotals.AutoSize = True
		Me.rbTotals.Checked = True
		Me.rbTotals.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.rbTotals.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbTotals.Location = New System.Drawing.Point(56, 321)
		Me.rbTotals.Name = "rbTotals"
		Me.rbTotals.Size = New System.Drawing.Size(96, 21)
		Me.rbTotals.TabIndex = 12
		Me.rbTotals.TabStop = True
		Me.rbTotals.Text = "Totals Only"
		Me.rbTotals.UseVisualStyleBackColor = True
		Me.chkPrnRelease.AutoSize = True
		Me.chkPrnRelease.Checked = True
		Me.chkPrnRelease.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPrnRelease.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkPrnRelease.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPrnRelease.Location = New System.Drawing.Point(32, 386)
		Me.chkPrnRelease.Name = "chkPrnRelease"
		Me.chkPrnRelease.Size = New System.Drawing.Size(266, 21)
		Me.chkPrnRelease.TabIndex = 16
		Me.chkPrnRelease.Text = "Parental/Guardian Medical Release Form"
		Me.chkPrnRelease.UseVisualStyleBackColor = True
		Me.Label80.AutoSize = True
		Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label80.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label80.Location = New System.Drawing.Point(32, 465)
		Me.Label80.Name = "Label80"
		Me.Label80.Size = New System.Drawing.Size(340, 13)
		Me.Label80.TabIndex = 15
		Me.Label80.Text = "*Charts and attachments must be printed from their respective areas"
		Me.chkPrnCalories.AutoSize = True
		Me.chkPrnCalories.Checked = True
		Me.chkPrnCalories.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPrnCalories.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkPrnCalories.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPrnCalories.Location = New System.Drawing.Point(32, 301)
		Me.chkPrnCalories.Name = "chkPrnCalories"
		Me.chkPrnCalories.Size = New System.Drawing.Size(79, 21)
		Me.chkPrnCalories.TabIndex = 11
		Me.chkPrnCalories.Text = "Calories"
		Me.chkPrnCalories.UseVisualStyleBackColor = True
		Me.rtfPrinter.Location = New System.Drawing.Point(324, 366)
		Me.rtfPrinter.Name = "rtfPrinter"
		Me.rtfPrinter.Size = New System.Drawing.Size(88, 96)
		Me.rtfPrinter.TabIndex = 13
		Me.rtfPrinter.Text = ""
		Me.rtfPrinter.Visible = False
		Me.btnPrintNow.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnPrintNow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPrintNow.Location = New System.Drawing.Point(32, 436)
		Me.btnPrintNow.Name = "btnPrintNow"
		Me.btnPrintNow.Size = New System.Drawing.Size(88, 23)
		Me.btnPrintNow.TabIndex = 19
		Me.btnPrintNow.Text = "Print Now"
		Me.btnPrintNow.UseVisualStyleBackColor = True
		Me.chkPrnRecommend.AutoSize = True
		Me.chkPrnRecommend.Checked = True
		Me.chkPrnRecommend.CheckState = System.Windows.Forms.CheckState.Checked
	End Sub

#End Region

End Class
