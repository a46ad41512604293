#Region "Imports"
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Win32
Imports Keyoti.RapidSpell
Imports Atalasoft.Dtwain
Imports Atalasoft.Imaging.ImageOperations
Imports Atalasoft.Imaging
Imports Atalasoft.PrintPreviewDialog
Imports GalsaLia.SharedFunctions
#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Designer Code "


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.chkPrnRecommend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnRecommend.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnRecommend.Location = New System.Drawing.Point(221, 64)
        Me.chkPrnRecommend.Name = "chkPrnRecommend"
        Me.chkPrnRecommend.Size = New System.Drawing.Size(179, 21)
        Me.chkPrnRecommend.TabIndex = 6
        Me.chkPrnRecommend.Text = "Doctor Recommendations"
        Me.chkPrnRecommend.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(16, 22)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(131, 16)
        Me.Label48.TabIndex = 10
        Me.Label48.Text = "Print the following:"
        '
        'chkPrnResearch
        '
        Me.chkPrnResearch.AutoSize = True
        Me.chkPrnResearch.Checked = True
        Me.chkPrnResearch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnResearch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnResearch.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnResearch.Location = New System.Drawing.Point(221, 156)
        Me.chkPrnResearch.Name = "chkPrnResearch"
        Me.chkPrnResearch.Size = New System.Drawing.Size(133, 21)
        Me.chkPrnResearch.TabIndex = 10
        Me.chkPrnResearch.Text = "Medical Research"
        Me.chkPrnResearch.UseVisualStyleBackColor = True
        '
        'chkPrnEyeExam
        '
        Me.chkPrnEyeExam.AutoSize = True
        Me.chkPrnEyeExam.Checked = True
        Me.chkPrnEyeExam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnEyeExam.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnEyeExam.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnEyeExam.Location = New System.Drawing.Point(221, 133)
        Me.chkPrnEyeExam.Name = "chkPrnEyeExam"
        Me.chkPrnEyeExam.Size = New System.Drawing.Size(158, 21)
        Me.chkPrnEyeExam.TabIndex = 9
        Me.chkPrnEyeExam.Text = "Eye Exam Information"
        Me.chkPrnEyeExam.UseVisualStyleBackColor = True
        '
        'chkPrnSupplements
        '
        Me.chkPrnSupplements.AutoSize = True
        Me.chkPrnSupplements.Checked = True
        Me.chkPrnSupplements.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnSupplements.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnSupplements.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnSupplements.Location = New System.Drawing.Point(221, 110)
        Me.chkPrnSupplements.Name = "chkPrnSupplements"
        Me.chkPrnSupplements.Size = New System.Drawing.Size(161, 21)
        Me.chkPrnSupplements.TabIndex = 8
        Me.chkPrnSupplements.Text = "Vitamins/Supplements"
        Me.chkPrnSupplements.UseVisualStyleBackColor = True
        '
        'chkPrnPrescriptions
        '
        Me.chkPrnPrescriptions.AutoSize = True
        Me.chkPrnPrescriptions.Checked = True
        Me.chkPrnPrescriptions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnPrescriptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnPrescriptions.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnPrescriptions.Location = New System.Drawing.Point(221, 87)
        Me.chkPrnPrescriptions.Name = "chkPrnPrescriptions"
        Me.chkPrnPrescriptions.Size = New System.Drawing.Size(106, 21)
        Me.chkPrnPrescriptions.TabIndex = 7
        Me.chkPrnPrescriptions.Text = "Prescriptions"
        Me.chkPrnPrescriptions.UseVisualStyleBackColor = True
        '
        'chkPrnGalsaLia
        '
        Me.chkPrnGalsaLia.AutoSize = True
        Me.chkPrnGalsaLia.Checked = True
        Me.chkPrnGalsaLia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnGalsaLia.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnGalsaLia.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnGalsaLia.Location = New System.Drawing.Point(32, 179)
        Me.chkPrnGalsaLia.Name = "chkPrnGalsaLia"
        Me.chkPrnGalsaLia.Size = New System.Drawing.Size(171, 21)
        Me.chkPrnGalsaLia.TabIndex = 5
        Me.chkPrnGalsaLia.Text = "GalsaLia!™ Symptom List"
        Me.chkPrnGalsaLia.UseVisualStyleBackColor = True
        '
        'chkPrnHistory
        '
        Me.chkPrnHistory.AutoSize = True
        Me.chkPrnHistory.Checked = True
        Me.chkPrnHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnHistory.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnHistory.Location = New System.Drawing.Point(32, 156)
        Me.chkPrnHistory.Name = "chkPrnHistory"
        Me.chkPrnHistory.Size = New System.Drawing.Size(119, 21)
        Me.chkPrnHistory.TabIndex = 4
        Me.chkPrnHistory.Text = "Medical History"
        Me.chkPrnHistory.UseVisualStyleBackColor = True
        '
        'chkPrnContacts
        '
        Me.chkPrnContacts.AutoSize = True
        Me.chkPrnContacts.Checked = True
        Me.chkPrnContacts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnContacts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnContacts.Location = New System.Drawing.Point(32, 133)
        Me.chkPrnContacts.Name = "chkPrnContacts"
        Me.chkPrnContacts.Size = New System.Drawing.Size(149, 21)
        Me.chkPrnContacts.TabIndex = 3
        Me.chkPrnContacts.Text = "Emergency Contacts"
        Me.chkPrnContacts.UseVisualStyleBackColor = True
        '
        'chkPrnDoctor
        '
        Me.chkPrnDoctor.AutoSize = True
        Me.chkPrnDoctor.Checked = True
        Me.chkPrnDoctor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnDoctor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnDoctor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnDoctor.Location = New System.Drawing.Point(32, 110)
        Me.chkPrnDoctor.Name = "chkPrnDoctor"
        Me.chkPrnDoctor.Size = New System.Drawing.Size(140, 21)
        Me.chkPrnDoctor.TabIndex = 2
        Me.chkPrnDoctor.Text = "Doctor Information"
        Me.chkPrnDoctor.UseVisualStyleBackColor = True
        '
        'chkPrnInsurance
        '
        Me.chkPrnInsurance.AutoSize = True
        Me.chkPrnInsurance.Checked = True
        Me.chkPrnInsurance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnInsurance.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnInsurance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnInsurance.Location = New System.Drawing.Point(32, 87)
        Me.chkPrnInsurance.Name = "chkPrnInsurance"
        Me.chkPrnInsurance.Size = New System.Drawing.Size(159, 21)
        Me.chkPrnInsurance.TabIndex = 1
        Me.chkPrnInsurance.Text = "Insurance Information"
        Me.chkPrnInsurance.UseVisualStyleBackColor = True
        '
        'chkPrnPersonal
        '
        Me.chkPrnPersonal.AutoSize = True
        Me.chkPrnPersonal.Checked = True
        Me.chkPrnPersonal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrnPersonal.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPrnPersonal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrnPersonal.Location = New System.Drawing.Point(32, 64)
        Me.chkPrnPersonal.Name = "chkPrnPersonal"
        Me.chkPrnPersonal.Size = New System.Drawing.Size(152, 21)
        Me.chkPrnPersonal.TabIndex = 0
        Me.chkPrnPersonal.Text = "Personal Information"
        Me.chkPrnPersonal.UseVisualStyleBackColor = True
        '
        'pnlRecommend
        '
        Me.pnlRecommend.BackColor = System.Drawing.Color.Beige
        Me.pnlRecommend.Controls.Add(Me.Button12)
        Me.pnlRecommend.Controls.Add(Me.Button44)
        Me.pnlRecommend.Controls.Add(Me.GroupBox23)
        Me.pnlRecommend.Controls.Add(Me.PictureBox17)
        Me.pnlRecommend.Controls.Add(Me.Label63)
        Me.pnlRecommend.Enabled = False
        Me.pnlRecommend.Location = New System.Drawing.Point(452, 169)
        Me.pnlRecommend.Name = "pnlRecommend"
        Me.pnlRecommend.Size = New System.Drawing.Size(440, 552)
        Me.pnlRecommend.TabIndex = 25
        Me.pnlRecommend.Tag = "recommend"
        Me.pnlRecommend.Visible = False
        '
        'Button12
        '
        Me.Button12.Image = Global.GalsaLia.My.Resources.Resources.picts2
        Me.Button12.Location = New System.Drawing.Point(336, 8)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(43, 40)
        Me.Button12.TabIndex = 28
        Me.ttMessage.SetToolTip(Me.Button12, "Attachments")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Image = CType(resources.GetObject("Button44.Image"), System.Drawing.Image)
        Me.Button44.Location = New System.Drawing.Point(384, 8)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(43, 40)
        Me.Button44.TabIndex = 6
        Me.ttMessage.SetToolTip(Me.Button44, "Save Now")
        Me.Button44.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.btnRenameRecommend)
        Me.GroupBox23.Controls.Add(Me.Label64)
        Me.GroupBox23.Controls.Add(Me.cbRecommendDate)
        Me.GroupBox23.Controls.Add(Me.Panel2)
        Me.GroupBox23.Controls.Add(Me.btnRemoveRecommend)
        Me.GroupBox23.Controls.Add(Me.btnNewRecommend)
        Me.GroupBox23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox23.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox23.TabIndex = 27
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Recommendations"
        '
        'btnRenameRecommend
        '
        Me.btnRenameRecommend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRenameRecommend.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenameRecommend.Location = New System.Drawing.Point(280, 80)
        Me.btnRenameRecommend.Name = "btnRenameRecommend"
        Me.btnRenameRecommend.Size = New System.Drawing.Size(64, 23)
        Me.btnRenameRecommend.TabIndex = 3
        Me.btnRenameRecommend.Text = "Rename"
        Me.btnRenameRecommend.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(8, 24)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(67, 16)
        Me.Label64.TabIndex = 11
        Me.Label64.Text = "Entry Date"
        '
        'cbRecommendDate
        '
        Me.cbRecommendDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbRecommendDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRecommendDate.FormattingEnabled = True
        Me.cbRecommendDate.Location = New System.Drawing.Point(8, 48)
        Me.cbRecommendDate.Name = "cbRecommendDate"
        Me.cbRecommendDate.Size = New System.Drawing.Size(408, 24)
        Me.cbRecommendDate.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rtfRecommend)
        Me.Panel2.Controls.Add(Me.ToolBar4)
        Me.Panel2.Location = New System.Drawing.Point(8, 120)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(408, 360)
        Me.Panel2.TabIndex = 10
        '
        'rtfRecommend
        '
        Me.rtfRecommend.ContextMenuStripDefault = Nothing
        Me.rtfRecommend.Location = New System.Drawing.Point(0, 32)
        Me.rtfRecommend.Name = "rtfRecommend"
        Me.rtfRecommend.ShowCutCopyPasteContextMenu = True
        Me.rtfRecommend.ShowCutCopyPasteContextMenuStrip = False
        Me.rtfRecommend.Size = New System.Drawing.Size(408, 328)
        Me.rtfRecommend.TabIndex = 5
        Me.rtfRecommend.Text = ""
        Me.rtfRecommend.UnderlineYOffset = 0
        Me.rtfRecommend.UseUndoCompatibleTextAccess = False
        '
        'ToolBar4
        '
        Me.ToolBar4.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar4.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton35, Me.ToolBarButton36, Me.ToolBarButton37, Me.ToolBarButton38, Me.ToolBarButton39, Me.ToolBarButton40, Me.ToolBarButton41, Me.ToolBarButton42, Me.ToolBarButton43, Me.ToolBarButton44, Me.ToolBarButton45, Me.ToolBarButton46, Me.ToolBarButton47, Me.ToolBarButton48, Me.ToolBarButton49, Me.ToolBarButton50, Me.ToolBarButton51, Me.ToolBarButton123})
        Me.ToolBar4.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar4.Divider = False
        Me.ToolBar4.DropDownArrows = True
        Me.ToolBar4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar4.ImageList = Me.ImageList2
        Me.ToolBar4.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar4.Name = "ToolBar4"
        Me.ToolBar4.ShowToolTips = True
        Me.ToolBar4.Size = New System.Drawing.Size(408, 26)
        Me.ToolBar4.TabIndex = 2
        Me.ToolBar4.Wrappable = False
        '
        'ToolBarButton35
        '
        Me.ToolBarButton35.ImageIndex = 0
        Me.ToolBarButton35.Name = "ToolBarButton35"
        Me.ToolBarButton35.Tag = "font"
        Me.ToolBarButton35.ToolTipText = "Font"
        '
        'ToolBarButton36
        '
        Me.ToolBarButton36.Name = "ToolBarButton36"
        Me.ToolBarButton36.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton37
        '
        Me.ToolBarButton37.ImageIndex = 1
        Me.ToolBarButton37.Name = "ToolBarButton37"
        Me.ToolBarButton37.Tag = "cut"
        Me.ToolBarButton37.ToolTipText = "Cut"
        '
        'ToolBarButton38
        '
        Me.ToolBarButton38.ImageIndex = 2
        Me.ToolBarButton38.Name = "ToolBarButton38"
        Me.ToolBarButton38.Tag = "copy"
        Me.ToolBarButton38.ToolTipText = "Copy"
        '
        'ToolBarButton39
        '
        Me.ToolBarButton39.ImageIndex = 3
        Me.ToolBarButton39.Name = "ToolBarButton39"
        Me.ToolBarButton39.Tag = "paste"
        Me.ToolBarButton39.ToolTipText = "Paste"
        '
        'ToolBarButton40
        '
        Me.ToolBarButton40.Name = "ToolBarButton40"
        Me.ToolBarButton40.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton41
        '
        Me.ToolBarButton41.ImageIndex = 7
        Me.ToolBarButton41.Name = "ToolBarButton41"
        Me.ToolBarButton41.Tag = "bold"
        Me.ToolBarButton41.ToolTipText = "Bold"
        '
        'ToolBarButton42
        '
        Me.ToolBarButton42.ImageIndex = 8
        Me.ToolBarButton42.Name = "ToolBarButton42"
        Me.ToolBarButton42.Tag = "italic"
        Me.ToolBarButton42.ToolTipText = "Italic"
        '
        'ToolBarButton43
        '
        Me.ToolBarButton43.ImageIndex = 9
        Me.ToolBarButton43.Name = "ToolBarButton43"
        Me.ToolBarButton43.Tag = "underline"
        Me.ToolBarButton43.ToolTipText = "Underline"
        '
        'ToolBarButton44
        '
        Me.ToolBarButton44.Name = "ToolBarButton44"
        Me.ToolBarButton44.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton45
        '
        Me.ToolBarButton45.ImageIndex = 4
        Me.ToolBarButton45.Name = "ToolBarButton45"
        Me.ToolBarButton45.Tag = "left"
        Me.ToolBarButton45.ToolTipText = "Left Align"
        '
        'ToolBarButton46
        '
        Me.ToolBarButton46.ImageIndex = 5
        Me.ToolBarButton46.Name = "ToolBarButton46"
        Me.ToolBarButton46.Tag = "center"
        Me.ToolBarButton46.ToolTipText = "Center"
        '
        'ToolBarButton47
        '
        Me.ToolBarButton47.ImageIndex = 6
        Me.ToolBarButton47.Name = "ToolBarButton47"
        Me.ToolBarButton47.Tag = "right"
        Me.ToolBarButton47.ToolTipText = "Right Align"
        '
        'ToolBarButton48
        '
        Me.ToolBarButton48.Name = "ToolBarButton48"
        Me.ToolBarButton48.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton49
        '
        Me.ToolBarButton49.ImageIndex = 13
        Me.ToolBarButton49.Name = "ToolBarButton49"
        Me.ToolBarButton49.Tag = "ul"
        Me.ToolBarButton49.ToolTipText = "Bullets"
        '
        'ToolBarButton50
        '
        Me.ToolBarButton50.DropDownMenu = Me.HighlightContext
        Me.ToolBarButton50.ImageIndex = 10
        Me.ToolBarButton50.Name = "ToolBarButton50"
        Me.ToolBarButton50.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton50.Tag = "highlight"
        Me.ToolBarButton50.ToolTipText = "Highlight Text"
        '
        'ToolBarButton51
        '
        Me.ToolBarButton51.ImageIndex = 11
        Me.ToolBarButton51.Name = "ToolBarButton51"
        Me.ToolBarButton51.Tag = "hrule"
        Me.ToolBarButton51.ToolTipText = "Horizontal Rule"
        '
        'ToolBarButton123
        '
        Me.ToolBarButton123.ImageIndex = 14
        Me.ToolBarButton123.Name = "ToolBarButton123"
        Me.ToolBarButton123.Tag = "spell"
        Me.ToolBarButton123.ToolTipText = "Spell Check"
        '
        'btnRemoveRecommend
        '
        Me.btnRemoveRecommend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveRecommend.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveRecommend.Location = New System.Drawing.Point(352, 80)
        Me.btnRemoveRecommend.Name = "btnRemoveRecommend"
        Me.btnRemoveRecommend.Size = New System.Drawing.Size(64, 23)
        Me.btnRemoveRecommend.TabIndex = 4
        Me.btnRemoveRecommend.Text = "Remove"
        Me.btnRemoveRecommend.UseVisualStyleBackColor = True
        '
        'btnNewRecommend
        '
        Me.btnNewRecommend.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNewRecommend.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewRecommend.Location = New System.Drawing.Point(208, 80)
        Me.btnNewRecommend.Name = "btnNewRecommend"
        Me.btnNewRecommend.Size = New System.Drawing.Size(64, 23)
        Me.btnNewRecommend.TabIndex = 2
        Me.btnNewRecommend.Text = "New"
        Me.btnNewRecommend.UseVisualStyleBackColor = True
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 26
        Me.PictureBox17.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(56, 16)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(283, 25)
        Me.Label63.TabIndex = 25
        Me.Label63.Text = "Doctor Recommendations"
        '
        'Speller
        '
        Me.Speller.AddMenuText = "Add"
        Me.Speller.AllowAnyCase = False
        Me.Speller.AllowMixedCase = False
        Me.Speller.CheckAsYouType = False
        Me.Speller.CheckCompoundWords = False
        Me.Speller.ConsiderationRange = 500
        Me.Speller.ContextMenuStripEnabled = True
        Me.Speller.DictFilePath = Nothing
        Me.Speller.FindCapitalizedSuggestions = False
        Me.Speller.GUILanguage = Keyoti.RapidSpell.LanguageType.English
        Me.Speller.IgnoreAllMenuText = "Ignore All"
        Me.Speller.IgnoreCapitalizedWords = False
        Me.Speller.IgnoreURLsAndEmailAddresses = True
        Me.Speller.IgnoreWordsWithDigits = True
        Me.Speller.IgnoreXML = False
        Me.Speller.IncludeUserDictionaryInSuggestions = False
        Me.Speller.LanguageParser = Keyoti.RapidSpell.LanguageType.English
        Me.Speller.LookIntoHyphenatedText = True
        Me.Speller.SeparateHyphenWords = False
        Me.Speller.ShowAddMenuOption = True
        Me.Speller.ShowSuggestionsContextMenu = True
        Me.Speller.ShowSuggestionsWhenTextIsSelected = False
        Me.Speller.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.HashingSuggestions
        Me.Speller.SuggestSplitWords = True
        Me.Speller.TextComponent = Nothing
        Me.Speller.UnderlineColor = System.Drawing.Color.Red
        Me.Speller.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.Wavy
        Me.Speller.UpdateAllTextBoxes = True
        Me.Speller.UserDictionaryFile = Nothing
        Me.Speller.V2Parser = True
        '
        'fldBrowse
        '
        Me.fldBrowse.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'dlgPrint
        '
        Me.dlgPrint.UseEXDialog = True
        '
        'pnlDiet
        '
        Me.pnlDiet.BackColor = System.Drawing.Color.Beige
        Me.pnlDiet.Controls.Add(Me.Button10)
        Me.pnlDiet.Controls.Add(Me.GroupBox11)
        Me.pnlDiet.Controls.Add(Me.Button49)
        Me.pnlDiet.Controls.Add(Me.GroupBox25)
        Me.pnlDiet.Controls.Add(Me.PictureBox18)
        Me.pnlDiet.Controls.Add(Me.Label67)
        Me.pnlDiet.Enabled = False
        Me.pnlDiet.Location = New System.Drawing.Point(482, 138)
        Me.pnlDiet.Name = "pnlDiet"
        Me.pnlDiet.Size = New System.Drawing.Size(440, 552)
        Me.pnlDiet.TabIndex = 26
        Me.pnlDiet.Tag = "diet"
        Me.pnlDiet.Visible = False
        '
        'Button10
        '
        Me.Button10.Image = Global.GalsaLia.My.Resources.Resources.picts2
        Me.Button10.Location = New System.Drawing.Point(336, 8)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(43, 40)
        Me.Button10.TabIndex = 32
        Me.ttMessage.SetToolTip(Me.Button10, "Attachments")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.btnCalculate)
        Me.GroupBox11.Controls.Add(Me.lblAvgCalories)
        Me.GroupBox11.Controls.Add(Me.dtAvgEnd)
        Me.GroupBox11.Controls.Add(Me.dtAvgStart)
        Me.GroupBox11.Controls.Add(Me.Label77)
        Me.GroupBox11.Controls.Add(Me.Label79)
        Me.GroupBox11.Controls.Add(Me.Label78)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(8, 400)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(424, 144)
        Me.GroupBox11.TabIndex = 31
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Average Daily Calories"
        '
        'btnCalculate
        '
        Me.btnCalculate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalculate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.Location = New System.Drawing.Point(56, 88)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(88, 23)
        Me.btnCalculate.TabIndex = 9
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lblAvgCalories
        '
        Me.lblAvgCalories.AutoSize = True
        Me.lblAvgCalories.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAvgCalories.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvgCalories.Location = New System.Drawing.Point(176, 120)
        Me.lblAvgCalories.Name = "lblAvgCalories"
        Me.lblAvgCalories.Size = New System.Drawing.Size(0, 16)
        Me.lblAvgCalories.TabIndex = 12
        '
        'dtAvgEnd
        '
        Me.dtAvgEnd.CustomFormat = "MM/dd/yyyy"
        Me.dtAvgEnd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtAvgEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtAvgEnd.Location = New System.Drawing.Point(56, 56)
        Me.dtAvgEnd.Name = "dtAvgEnd"
        Me.dtAvgEnd.Size = New System.Drawing.Size(96, 23)
        Me.dtAvgEnd.TabIndex = 8
        '
        'dtAvgStart
        '
        Me.dtAvgStart.CustomFormat = "MM/dd/yyyy"
        Me.dtAvgStart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtAvgStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtAvgStart.Location = New System.Drawing.Point(56, 24)
        Me.dtAvgStart.Name = "dtAvgStart"
        Me.dtAvgStart.Size = New System.Drawing.Size(96, 23)
        Me.dtAvgStart.TabIndex = 7
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(16, 120)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(159, 16)
        Me.Label77.TabIndex = 7
        Me.Label77.Text = "Average Daily Calories:"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(24, 60)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(23, 16)
        Me.Label79.TabIndex = 11
        Me.Label79.Text = "To"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(16, 28)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(38, 16)
        Me.Label78.TabIndex = 10
        Me.Label78.Text = "From"
        '
        'Button49
        '
        Me.Button49.Image = CType(resources.GetObject("Button49.Image"), System.Drawing.Image)
        Me.Button49.Location = New System.Drawing.Point(384, 8)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(43, 40)
        Me.Button49.TabIndex = 10
        Me.ttMessage.SetToolTip(Me.Button49, "Save Now")
        Me.Button49.UseVisualStyleBackColor = True
        Me.Button49.Visible = False
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Button18)
        Me.GroupBox25.Controls.Add(Me.btnPrintToday)
        Me.GroupBox25.Controls.Add(Me.btnViewDietChart)
        Me.GroupBox25.Controls.Add(Me.chkShowDateTime)
        Me.GroupBox25.Controls.Add(Me.lblCalories)
        Me.GroupBox25.Controls.Add(Me.btnRemoveFoodItem)
        Me.GroupBox25.Controls.Add(Me.btnEditFoodItem)
        Me.GroupBox25.Controls.Add(Me.btnAddFoodItem)
        Me.GroupBox25.Controls.Add(Me.lvCalories)
        Me.GroupBox25.Controls.Add(Me.dtDiet)
        Me.GroupBox25.Controls.Add(Me.Label68)
        Me.GroupBox25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox25.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(424, 336)
        Me.GroupBox25.TabIndex = 29
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Diet Information"
        '
        'Button18
        '
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(216, 40)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(112, 23)
        Me.Button18.TabIndex = 8
        Me.Button18.Text = "Print Worksheet"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'btnPrintToday
        '
        Me.btnPrintToday.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintToday.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintToday.Location = New System.Drawing.Point(128, 40)
        Me.btnPrintToday.Name = "btnPrintToday"
        Me.btnPrintToday.Size = New System.Drawing.Size(83, 23)
        Me.btnPrintToday.TabIndex = 7
        Me.btnPrintToday.Text = "Print Today"
        Me.btnPrintToday.UseVisualStyleBackColor = True
        '
        'btnViewDietChart
        '
        Me.btnViewDietChart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewDietChart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDietChart.Location = New System.Drawing.Point(336, 280)
        Me.btnViewDietChart.Name = "btnViewDietChart"
        Me.btnViewDietChart.Size = New System.Drawing.Size(83, 23)
        Me.btnViewDietChart.TabIndex = 6
        Me.btnViewDietChart.Text = "View Chart"
        Me.btnViewDietChart.UseVisualStyleBackColor = True
        '
        'chkShowDateTime
        '
        Me.chkShowDateTime.AutoSize = True
        Me.chkShowDateTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowDateTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowDateTime.Location = New System.Drawing.Point(16, 80)
        Me.chkShowDateTime.Name = "chkShowDateTime"
        Me.chkShowDateTime.Size = New System.Drawing.Size(165, 21)
        Me.chkShowDateTime.TabIndex = 1
        Me.chkShowDateTime.Text = "Show Dates and Times"
        Me.chkShowDateTime.UseVisualStyleBackColor = True
        '
        'lblCalories
        '
        Me.lblCalories.AutoSize = True
        Me.lblCalories.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalories.Location = New System.Drawing.Point(176, 312)
        Me.lblCalories.Name = "lblCalories"
        Me.lblCalories.Size = New System.Drawing.Size(139, 16)
        Me.lblCalories.TabIndex = 6
        Me.lblCalories.Text = "Total Daily Calories: "
        '
        'btnRemoveFoodItem
        '
        Me.btnRemoveFoodItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveFoodItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveFoodItem.Location = New System.Drawing.Point(336, 152)
        Me.btnRemoveFoodItem.Name = "btnRemoveFoodItem"
        Me.btnRemoveFoodItem.Size = New System.Drawing.Size(83, 23)
        Me.btnRemoveFoodItem.TabIndex = 5
        Me.btnRemoveFoodItem.Text = "Remove"
        Me.btnRemoveFoodItem.UseVisualStyleBackColor = True
        '
        'btnEditFoodItem
        '
        Me.btnEditFoodItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditFoodItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditFoodItem.Location = New System.Drawing.Point(336, 128)
        Me.btnEditFoodItem.Name = "btnEditFoodItem"
        Me.btnEditFoodItem.Size = New System.Drawing.Size(83, 23)
        Me.btnEditFoodItem.TabIndex = 4
        Me.btnEditFoodItem.Text = "Edit"
        Me.btnEditFoodItem.UseVisualStyleBackColor = True
        '
        'btnAddFoodItem
        '
        Me.btnAddFoodItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddFoodItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddFoodItem.Location = New System.Drawing.Point(336, 104)
        Me.btnAddFoodItem.Name = "btnAddFoodItem"
        Me.btnAddFoodItem.Size = New System.Drawing.Size(83, 23)
        Me.btnAddFoodItem.TabIndex = 3
        Me.btnAddFoodItem.Text = "Add"
        Me.btnAddFoodItem.UseVisualStyleBackColor = True
        '
        'lvCalories
        '
        Me.lvCalories.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lvCalories.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvCalories.FullRowSelect = True
        Me.lvCalories.Location = New System.Drawing.Point(8, 104)
        Me.lvCalories.Name = "lvCalories"
        Me.lvCalories.Size = New System.Drawing.Size(320, 200)
        Me.lvCalories.TabIndex = 2
        Me.lvCalories.UseCompatibleStateImageBehavior = False
        Me.lvCalories.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Food Item"
        Me.ColumnHeader10.Width = 214
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Calories"
        Me.ColumnHeader11.Width = 64
        '
        'dtDiet
        '
        Me.dtDiet.CustomFormat = "MM/dd/yyyy"
        Me.dtDiet.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDiet.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDiet.Location = New System.Drawing.Point(8, 40)
        Me.dtDiet.Name = "dtDiet"
        Me.dtDiet.Size = New System.Drawing.Size(112, 23)
        Me.dtDiet.TabIndex = 0
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(8, 24)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(34, 16)
        Me.Label68.TabIndex = 1
        Me.Label68.Text = "Date"
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 28
        Me.PictureBox18.TabStop = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(56, 16)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(117, 25)
        Me.Label67.TabIndex = 27
        Me.Label67.Text = "Diet Diary"
        '
        'pnlWelcome
        '
        Me.pnlWelcome.BackColor = System.Drawing.Color.Beige
        Me.pnlWelcome.Controls.Add(Me.GroupBox27)
        Me.pnlWelcome.Controls.Add(Me.PictureBox20)
        Me.pnlWelcome.Controls.Add(Me.Label69)
        Me.pnlWelcome.Enabled = False
        Me.pnlWelcome.Location = New System.Drawing.Point(290, 328)
        Me.pnlWelcome.Name = "pnlWelcome"
        Me.pnlWelcome.Size = New System.Drawing.Size(440, 552)
        Me.pnlWelcome.TabIndex = 28
        Me.pnlWelcome.Tag = "welcome"
        Me.pnlWelcome.Visible = False
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.PictureBox25)
        Me.GroupBox27.Controls.Add(Me.PictureBox22)
        Me.GroupBox27.Controls.Add(Me.rtfWelcome)
        Me.GroupBox27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox27.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox27.TabIndex = 29
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Welcome to GalsaLia!™"
        '
        'PictureBox25
        '
        Me.PictureBox25.Image = Global.GalsaLia.My.Resources.Resources.wplogo
        Me.PictureBox25.Location = New System.Drawing.Point(8, 433)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(100, 45)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox25.TabIndex = 2
        Me.PictureBox25.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.Image = Global.GalsaLia.My.Resources.Resources.athena_sm
        Me.PictureBox22.Location = New System.Drawing.Point(8, 24)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(100, 150)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox22.TabIndex = 1
        Me.PictureBox22.TabStop = False
        '
        'rtfWelcome
        '
        Me.rtfWelcome.BackColor = System.Drawing.Color.Beige
        Me.rtfWelcome.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfWelcome.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfWelcome.Location = New System.Drawing.Point(112, 24)
        Me.rtfWelcome.Name = "rtfWelcome"
        Me.rtfWelcome.ReadOnly = True
        Me.rtfWelcome.Size = New System.Drawing.Size(304, 456)
        Me.rtfWelcome.TabIndex = 0
        Me.rtfWelcome.Text = resources.GetString("rtfWelcome.Text")
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 28
        Me.PictureBox20.TabStop = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(56, 16)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(115, 25)
        Me.Label69.TabIndex = 27
        Me.Label69.Text = "Welcome!"
        '
        'pnlSpecial
        '
        Me.pnlSpecial.BackColor = System.Drawing.Color.Beige
        Me.pnlSpecial.Controls.Add(Me.GroupBox13)
        Me.pnlSpecial.Controls.Add(Me.GroupBox28)
        Me.pnlSpecial.Controls.Add(Me.PictureBox21)
        Me.pnlSpecial.Controls.Add(Me.Label70)
        Me.pnlSpecial.Enabled = False
        Me.pnlSpecial.Location = New System.Drawing.Point(274, 343)
        Me.pnlSpecial.Name = "pnlSpecial"
        Me.pnlSpecial.Size = New System.Drawing.Size(440, 552)
        Me.pnlSpecial.TabIndex = 29
        Me.pnlSpecial.Tag = "special"
        Me.pnlSpecial.Visible = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.LinkLabel6)
        Me.GroupBox13.Controls.Add(Me.LinkLabel7)
        Me.GroupBox13.Controls.Add(Me.Label106)
        Me.GroupBox13.Controls.Add(Me.Label107)
        Me.GroupBox13.Controls.Add(Me.Label108)
        Me.GroupBox13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(424, 184)
        Me.GroupBox13.TabIndex = 30
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Contact"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.Location = New System.Drawing.Point(152, 160)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(165, 16)
        Me.LinkLabel6.TabIndex = 4
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "http://www.galsalia.example"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.Location = New System.Drawing.Point(152, 136)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(149, 16)
        Me.LinkLabel7.TabIndex = 3
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "support@galsalia.example"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label106.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(8, 160)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(59, 16)
        Me.Label106.TabIndex = 2
        Me.Label106.Text = "Website:"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label107.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(8, 136)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(58, 16)
        Me.Label107.TabIndex = 1
        Me.Label107.Text = "Support:"
        '
        'Label108
        '
        Me.Label108.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label108.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(8, 24)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(408, 112)
        Me.Label108.TabIndex = 0
        Me.Label108.Text = "GalsaLia!™" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P.O. Box 100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Springfield, " & _
            "ST  00000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "USA"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Label71)
        Me.GroupBox28.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox28.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(424, 88)
        Me.GroupBox28.TabIndex = 29
        Me.GroupBox28.TabStop = False
        '
        'Label71
        '
        Me.Label71.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(8, 24)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(408, 56)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "Promote your website, company, hospital etc. with a special edition of GalsaLia! - " & _
            "branded with your logo, name, and custom-written information page. Please contac" & _
            "t us for more information."
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 28
        Me.PictureBox21.TabStop = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(56, 16)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(165, 25)
        Me.Label70.TabIndex = 27
        Me.Label70.Text = "Special Edition"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(392, 88)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(103, 25)
        Me.Label114.TabIndex = 31
        Me.Label114.Text = "Loading..."
        '
        'Button17
        '
        Me.Button17.Image = Global.GalsaLia.My.Resources.Resources.picts2
        Me.Button17.Location = New System.Drawing.Point(336, 8)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(43, 40)
        Me.Button17.TabIndex = 33
        Me.ttMessage.SetToolTip(Me.Button17, "Attachments")
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'Button19
        '
        Me.Button19.Image = Global.GalsaLia.My.Resources.Resources.picts2
        Me.Button19.Location = New System.Drawing.Point(336, 8)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(43, 40)
        Me.Button19.TabIndex = 32
        Me.ttMessage.SetToolTip(Me.Button19, "Attachments")
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Image = CType(resources.GetObject("Button20.Image"), System.Drawing.Image)
        Me.Button20.Location = New System.Drawing.Point(384, 8)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(43, 40)
        Me.Button20.TabIndex = 31
        Me.ttMessage.SetToolTip(Me.Button20, "Save Now")
        Me.Button20.UseVisualStyleBackColor = True
        '
        'pnlAppointments
        '
        Me.pnlAppointments.BackColor = System.Drawing.Color.Beige
        Me.pnlAppointments.Controls.Add(Me.Button17)
        Me.pnlAppointments.Controls.Add(Me.GroupBox16)
        Me.pnlAppointments.Controls.Add(Me.PictureBox19)
        Me.pnlAppointments.Controls.Add(Me.Label119)
        Me.pnlAppointments.Enabled = False
        Me.pnlAppointments.Location = New System.Drawing.Point(257, 357)
        Me.pnlAppointments.Name = "pnlAppointments"
        Me.pnlAppointments.Size = New System.Drawing.Size(440, 552)
        Me.pnlAppointments.TabIndex = 32
        Me.pnlAppointments.Tag = "appt"
        Me.pnlAppointments.Visible = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.btnPrintAppts)
        Me.GroupBox16.Controls.Add(Me.btnRemoveAppt)
        Me.GroupBox16.Controls.Add(Me.btnEditAppt)
        Me.GroupBox16.Controls.Add(Me.btnAddAppt)
        Me.GroupBox16.Controls.Add(Me.dtApptTo)
        Me.GroupBox16.Controls.Add(Me.Label117)
        Me.GroupBox16.Controls.Add(Me.dtApptFrom)
        Me.GroupBox16.Controls.Add(Me.Label116)
        Me.GroupBox16.Controls.Add(Me.Label76)
        Me.GroupBox16.Controls.Add(Me.lvAppointments)
        Me.GroupBox16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(8, 55)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(424, 488)
        Me.GroupBox16.TabIndex = 30
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Appointments"
        '
        'btnPrintAppts
        '
        Me.btnPrintAppts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintAppts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintAppts.Location = New System.Drawing.Point(328, 456)
        Me.btnPrintAppts.Name = "btnPrintAppts"
        Me.btnPrintAppts.Size = New System.Drawing.Size(80, 23)
        Me.btnPrintAppts.TabIndex = 9
        Me.btnPrintAppts.Text = "Print"
        Me.btnPrintAppts.UseVisualStyleBackColor = True
        '
        'btnRemoveAppt
        '
        Me.btnRemoveAppt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveAppt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub


#End Region

End Class
