<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddPeriod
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddPeriod))
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lbDetail = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.udChanges = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rtfNotes = New GalsaLia.KeyotiRichTextBoxEx
        Me.ToolBar8 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton103 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton104 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton105 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton106 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton107 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton108 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton109 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton110 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton111 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton112 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton113 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton114 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton115 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton116 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton117 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton118 = New System.Windows.Forms.ToolBarButton
        Me.HighlightContext = New System.Windows.Forms.ContextMenu
        Me.HLYellow = New System.Windows.Forms.MenuItem
        Me.HLGreen = New System.Windows.Forms.MenuItem
        Me.HLPink = New System.Windows.Forms.MenuItem
        Me.HLBlue = New System.Windows.Forms.MenuItem
        Me.HLNone = New System.Windows.Forms.MenuItem
        Me.ToolBarButton119 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton120 = New System.Windows.Forms.ToolBarButton
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Speller = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.FontPicker = New System.Windows.Forms.FontDialog
        Me.GroupBox1.SuspendLayout()
        CType(Me.udChanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(264, 416)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 22)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(336, 416)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 22)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lbDetail
        '
        Me.lbDetail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDetail.FormattingEnabled = True
        Me.lbDetail.IntegralHeight = False
        Me.lbDetail.ItemHeight = 16
        Me.lbDetail.Location = New System.Drawing.Point(8, 32)
        Me.lbDetail.Name = "lbDetail"
        Me.lbDetail.Size = New System.Drawing.Size(376, 88)
        Me.lbDetail.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbDetail)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.udChanges)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 400)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detail"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(256, 200)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(56, 22)
        Me.Button4.TabIndex = 20
        Me.Button4.Text = "Save"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'udChanges
        '
        Me.udChanges.Enabled = False
        Me.udChanges.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udChanges.Location = New System.Drawing.Point(256, 168)
        Me.udChanges.Name = "udChanges"
        Me.udChanges.Size = New System.Drawing.Size(56, 23)
        Me.udChanges.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(168, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Pad Changes"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rtfNotes)
        Me.Panel1.Controls.Add(Me.ToolBar8)
        Me.Panel1.Location = New System.Drawing.Point(8, 240)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(376, 152)
        Me.Panel1.TabIndex = 17
        '
        'rtfNotes
        '
        Me.rtfNotes.ContextMenuStripDefault = Nothing
        Me.rtfNotes.Enabled = False
        Me.rtfNotes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfNotes.Location = New System.Drawing.Point(0, 24)
        Me.rtfNotes.Name = "rtfNotes"
        Me.rtfNotes.ShowCutCopyPasteContextMenu = True
        Me.rtfNotes.Size = New System.Drawing.Size(376, 128)
        Me.rtfNotes.TabIndex = 15
        Me.rtfNotes.Tag = ""
        Me.rtfNotes.Text = ""
        Me.rtfNotes.UnderlineYOffset = 0
        Me.rtfNotes.UseUndoCompatibleTextAccess = False
        '
        'ToolBar8
        '
        Me.ToolBar8.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar8.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton103, Me.ToolBarButton104, Me.ToolBarButton105, Me.ToolBarButton106, Me.ToolBarButton107, Me.ToolBarButton108, Me.ToolBarButton109, Me.ToolBarButton110, Me.ToolBarButton111, Me.ToolBarButton112, Me.ToolBarButton113, Me.ToolBarButton114, Me.ToolBarButton115, Me.ToolBarButton116, Me.ToolBarButton117, Me.ToolBarButton118, Me.ToolBarButton119, Me.ToolBarButton120})
        Me.ToolBar8.ButtonSize = New System.Drawing.Size(16, 16)
        Me.ToolBar8.Divider = False
        Me.ToolBar8.DropDownArrows = True
        Me.ToolBar8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar8.ImageList = Me.ImageList2
        Me.ToolBar8.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar8.Name = "ToolBar8"
        Me.ToolBar8.ShowToolTips = True
        Me.ToolBar8.Size = New System.Drawing.Size(376, 26)
        Me.ToolBar8.TabIndex = 14
        Me.ToolBar8.Wrappable = False
        '
        'ToolBarButton103
        '
        Me.ToolBarButton103.ImageIndex = 0
        Me.ToolBarButton103.Name = "ToolBarButton103"
        Me.ToolBarButton103.Tag = "font"
        Me.ToolBarButton103.ToolTipText = "Font"
        '
        'ToolBarButton104
        '
        Me.ToolBarButton104.Name = "ToolBarButton104"
        Me.ToolBarButton104.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton105
        '
        Me.ToolBarButton105.ImageIndex = 1
        Me.ToolBarButton105.Name = "ToolBarButton105"
        Me.ToolBarButton105.Tag = "cut"
        Me.ToolBarButton105.ToolTipText = "Cut"
        '
        'ToolBarButton106
        '
        Me.ToolBarButton106.ImageIndex = 2
        Me.ToolBarButton106.Name = "ToolBarButton106"
        Me.ToolBarButton106.Tag = "copy"
        Me.ToolBarButton106.ToolTipText = "Copy"
        '
        'ToolBarButton107
        '
        Me.ToolBarButton107.ImageIndex = 3
        Me.ToolBarButton107.Name = "ToolBarButton107"
        Me.ToolBarButton107.Tag = "paste"
        Me.ToolBarButton107.ToolTipText = "Paste"
        '
        'ToolBarButton108
        '
        Me.ToolBarButton108.Name = "ToolBarButton108"
        Me.ToolBarButton108.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton109
        '
        Me.ToolBarButton109.ImageIndex = 7
        Me.ToolBarButton109.Name = "ToolBarButton109"
        Me.ToolBarButton109.Tag = "bold"
        Me.ToolBarButton109.ToolTipText = "Bold"
        '
        'ToolBarButton110
        '
        Me.ToolBarButton110.ImageIndex = 8
        Me.ToolBarButton110.Name = "ToolBarButton110"
        Me.ToolBarButton110.Tag = "italic"
        Me.ToolBarButton110.ToolTipText = "Italic"
        '
        'ToolBarButton111
        '
        Me.ToolBarButton111.ImageIndex = 9
        Me.ToolBarButton111.Name = "ToolBarButton111"
        Me.ToolBarButton111.Tag = "underline"
        Me.ToolBarButton111.ToolTipText = "Underline"
        '
        'ToolBarButton112
        '
        Me.ToolBarButton112.Name = "ToolBarButton112"
        Me.ToolBarButton112.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton113
        '
        Me.ToolBarButton113.ImageIndex = 4
        Me.ToolBarButton113.Name = "ToolBarButton113"
        Me.ToolBarButton113.Tag = "left"
        Me.ToolBarButton113.ToolTipText = "Left Align"
        '
        'ToolBarButton114
        '
        Me.ToolBarButton114.ImageIndex = 5
        Me.ToolBarButton114.Name = "ToolBarButton114"
        Me.ToolBarButton114.Tag = "center"
        Me.ToolBarButton114.ToolTipText = "Center"
        '
        'ToolBarButton115
        '
        Me.ToolBarButton115.ImageIndex = 6
        Me.ToolBarButton115.Name = "ToolBarButton115"
        Me.ToolBarButton115.Tag = "right"
        Me.ToolBarButton115.ToolTipText = "Right Align"
        '
        'ToolBarButton116
        '
        Me.ToolBarButton116.Name = "ToolBarButton116"
        Me.ToolBarButton116.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton117
        '
        Me.ToolBarButton117.ImageIndex = 13
        Me.ToolBarButton117.Name = "ToolBarButton117"
        Me.ToolBarButton117.Tag = "ul"
        Me.ToolBarButton117.ToolTipText = "Bullets"
        '
        'ToolBarButton118
        '
        Me.ToolBarButton118.DropDownMenu = Me.HighlightContext
        Me.ToolBarButton118.ImageIndex = 10
        Me.ToolBarButton118.Name = "ToolBarButton118"
        Me.ToolBarButton118.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton118.Tag = "highlight"
        Me.ToolBarButton118.ToolTipText = "Highlight Text"
        '
        'HighlightContext
        '
        Me.HighlightContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HLYellow, Me.HLGreen, Me.HLPink, Me.HLBlue, Me.HLNone})
        '
        'HLYellow
        '
        Me.HLYellow.Index = 0
        Me.HLYellow.OwnerDraw = True
        Me.HLYellow.Text = "Yellow"
        '
        'HLGreen
        '
        Me.HLGreen.Index = 1
        Me.HLGreen.OwnerDraw = True
        Me.HLGreen.Text = "Green"
        '
        'HLPink
        '
        Me.HLPink.Index = 2
        Me.HLPink.OwnerDraw = True
        Me.HLPink.Text = "Pink"
        '
        'HLBlue
        '
        Me.HLBlue.Index = 3
        Me.HLBlue.OwnerDraw = True
        Me.HLBlue.Text = "Blue"
        '
        'HLNone
        '
        Me.HLNone.Index = 4
        Me.HLNone.OwnerDraw = True
        Me.HLNone.Text = "(None)"
        '
        'ToolBarButton119
        '
        Me.ToolBarButton119.ImageIndex = 11
        Me.ToolBarButton119.Name = "ToolBarButton119"
        Me.ToolBarButton119.Tag = "hrule"
        Me.ToolBarButton119.ToolTipText = "Horizontal Rule"
        '
        'ToolBarButton120
        '
        Me.ToolBarButton120.ImageIndex = 14
        Me.ToolBarButton120.Name = "ToolBarButton120"
        Me.ToolBarButton120.Tag = "spell"
        Me.ToolBarButton120.ToolTipText = "Spell Check"
        '
        'ImageList2
        '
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
        '
        'ComboBox1
        '
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"No Flow", "Very Light", "Light", "Medium", "Heavy", "Extra Heavy"})
        Me.ComboBox1.Location = New System.Drawing.Point(56, 200)
        Me.ComboBox1.MaxLength = 50
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(96, 24)
        Me.ComboBox1.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Flow"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Date"
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.CustomFormat = "MM/dd/yyyy"
        Me.DateTimePicker3.Enabled = False
        Me.DateTimePicker3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.Location = New System.Drawing.Point(56, 168)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(96, 23)
        Me.DateTimePicker3.TabIndex = 13
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(296, 128)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(88, 23)
        Me.Button5.TabIndex = 11
        Me.Button5.Text = "Remove Entry"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(200, 128)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(88, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Add Entry"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Dates and Detail"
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
        Me.Speller.GUILanguage = Keyoti.RapidSpell.LanguageType.ENGLISH
        Me.Speller.IgnoreAllMenuText = "Ignore All"
        Me.Speller.IgnoreCapitalizedWords = False
        Me.Speller.IgnoreURLsAndEmailAddresses = True
        Me.Speller.IgnoreWordsWithDigits = True
        Me.Speller.IgnoreXML = False
        Me.Speller.IncludeUserDictionaryInSuggestions = False
        Me.Speller.LanguageParser = Keyoti.RapidSpell.LanguageType.ENGLISH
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
        'AddPeriod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(408, 447)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddPeriod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Menstrual Cycle"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udChanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lbDetail As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rtfNotes As GalsaLia.KeyotiRichTextBoxEx
    Friend WithEvents ToolBar8 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton103 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton104 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton105 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton106 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton107 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton108 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton109 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton110 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton111 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton112 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton113 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton114 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton115 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton116 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton117 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton118 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton119 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton120 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udChanges As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents HighlightContext As System.Windows.Forms.ContextMenu
    Friend WithEvents HLYellow As System.Windows.Forms.MenuItem
    Friend WithEvents HLGreen As System.Windows.Forms.MenuItem
    Friend WithEvents HLPink As System.Windows.Forms.MenuItem
    Friend WithEvents HLBlue As System.Windows.Forms.MenuItem
    Friend WithEvents HLNone As System.Windows.Forms.MenuItem
    Friend WithEvents Speller As Keyoti.RapidSpell.RapidSpellAsYouType
    Friend WithEvents FontPicker As System.Windows.Forms.FontDialog
End Class
