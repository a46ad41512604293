<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ExtraNotes
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtraNotes))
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
    Me.ToolBarButton119 = New System.Windows.Forms.ToolBarButton
    Me.ToolBarButton120 = New System.Windows.Forms.ToolBarButton
    Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
    Me.MyMenu = New System.Windows.Forms.MainMenu(Me.components)
    Me.MenuItem1 = New System.Windows.Forms.MenuItem
    Me.MenuItem2 = New System.Windows.Forms.MenuItem
    Me.MenuItem3 = New System.Windows.Forms.MenuItem
    Me.MenuItem4 = New System.Windows.Forms.MenuItem
    Me.MenuItem5 = New System.Windows.Forms.MenuItem
    Me.HighlightContext = New System.Windows.Forms.ContextMenu
    Me.HLYellow = New System.Windows.Forms.MenuItem
    Me.HLGreen = New System.Windows.Forms.MenuItem
    Me.HLPink = New System.Windows.Forms.MenuItem
    Me.HLBlue = New System.Windows.Forms.MenuItem
    Me.HLNone = New System.Windows.Forms.MenuItem
    Me.Speller = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
    Me.FontPicker = New System.Windows.Forms.FontDialog
    Me.rtfExtraNotes = New KeyotiRichTextBoxEx
    Me.SuspendLayout()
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
    Me.ToolBar8.Size = New System.Drawing.Size(433, 26)
    Me.ToolBar8.TabIndex = 1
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
    'MyMenu
    '
    Me.MyMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
    '
    'MenuItem1
    '
    Me.MenuItem1.Index = 0
    Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5})
    Me.MenuItem1.Text = "&File"
    '
    'MenuItem2
    '
    Me.MenuItem2.Index = 0
    Me.MenuItem2.Text = "&Save"
    '
    'MenuItem3
    '
    Me.MenuItem3.Index = 1
    Me.MenuItem3.Text = "S&ave and Close"
    '
    'MenuItem4
    '
    Me.MenuItem4.Index = 2
    Me.MenuItem4.Text = "-"
    '
    'MenuItem5
    '
    Me.MenuItem5.Index = 3
    Me.MenuItem5.Text = "&Close"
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
    'Speller
    '
    Me.Speller.AddMenuText = "Add"
    Me.Speller.AllowAnyCase = False
    Me.Speller.AllowMixedCase = False
    Me.Speller.CheckAsYouType = False
    Me.Speller.CheckCompoundWords = False
    Me.Speller.ConsiderationRange = 500
    Me.Speller.DictFilePath = Nothing
    Me.Speller.FindCapitalizedSuggestions = False
    Me.Speller.GUILanguage = CType(0, Keyoti.RapidSpell.LanguageType)
    Me.Speller.IgnoreAllMenuText = "Ignore All"
    Me.Speller.IgnoreCapitalizedWords = False
    Me.Speller.IgnoreURLsAndEmailAddresses = True
    Me.Speller.IgnoreWordsWithDigits = True
    Me.Speller.IgnoreXML = False
    Me.Speller.IncludeUserDictionaryInSuggestions = False
    Me.Speller.LanguageParser = CType(0, Keyoti.RapidSpell.LanguageType)
    Me.Speller.LookIntoHyphenatedText = True
    Me.Speller.SeparateHyphenWords = False
    Me.Speller.ShowAddMenuOption = True
    Me.Speller.ShowSuggestionsContextMenu = True
    Me.Speller.ShowSuggestionsWhenTextIsSelected = False
    Me.Speller.SuggestionsMethod = CType(1, Keyoti.RapidSpell.SuggestionsMethodType)
    Me.Speller.SuggestSplitWords = True
    Me.Speller.TextComponent = Me.rtfExtraNotes
    Me.Speller.UnderlineColor = System.Drawing.Color.Red
    Me.Speller.UnderlineStyle = CType(2, Keyoti.RapidSpell.UnderlineStyle)
    Me.Speller.UpdateAllTextBoxes = True
    Me.Speller.UserDictionaryFile = Nothing
    Me.Speller.V2Parser = True
    '
    'rtfExtraNotes
    '
    Me.rtfExtraNotes.Dock = System.Windows.Forms.DockStyle.Fill
    Me.rtfExtraNotes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.rtfExtraNotes.Location = New System.Drawing.Point(0, 26)
    Me.rtfExtraNotes.Name = "rtfExtraNotes"
    Me.rtfExtraNotes.ShowCutCopyPasteContextMenu = True
    Me.rtfExtraNotes.Size = New System.Drawing.Size(433, 267)
    Me.rtfExtraNotes.TabIndex = 14
    Me.rtfExtraNotes.Tag = ""
    Me.rtfExtraNotes.Text = ""
    Me.rtfExtraNotes.UnderlineYOffset = 0
    Me.rtfExtraNotes.UseUndoCompatibleTextAccess = False
    '
    'ExtraNotes
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Beige
    Me.ClientSize = New System.Drawing.Size(433, 293)
    Me.Controls.Add(Me.rtfExtraNotes)
    Me.Controls.Add(Me.ToolBar8)
    Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Menu = Me.MyMenu
    Me.Name = "ExtraNotes"
    Me.Text = "Research Notes"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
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
  Friend WithEvents rtfExtraNotes As KeyotiRichTextBoxEx
  Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
  Friend WithEvents MyMenu As System.Windows.Forms.MainMenu
  Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
  Friend WithEvents HighlightContext As System.Windows.Forms.ContextMenu
  Friend WithEvents HLYellow As System.Windows.Forms.MenuItem
  Friend WithEvents HLGreen As System.Windows.Forms.MenuItem
  Friend WithEvents HLPink As System.Windows.Forms.MenuItem
  Friend WithEvents HLBlue As System.Windows.Forms.MenuItem
  Friend WithEvents HLNone As System.Windows.Forms.MenuItem
  Friend WithEvents Speller As Keyoti.RapidSpell.RapidSpellAsYouType
  Friend WithEvents FontPicker As System.Windows.Forms.FontDialog
#End Region
End Class
