<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddCondition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddCondition))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Speller = New Keyoti.RapidSpell.RapidSpellAsYouType(Me.components)
        Me.txtCondition = New Keyoti.RapidSpell.AYTTextBox
        Me.EditContext = New System.Windows.Forms.ContextMenu
        Me.miUndo = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miCut = New System.Windows.Forms.MenuItem
        Me.miCopy = New System.Windows.Forms.MenuItem
        Me.miPaste = New System.Windows.Forms.MenuItem
        Me.miDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.miSelectAll = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(160, 48)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "&Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(72, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "&OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Name:"
        '
        'Speller
        '
        Me.Speller.AddMenuText = "Add"
        Me.Speller.AllowAnyCase = False
        Me.Speller.AllowMixedCase = False
        Me.Speller.CheckAsYouType = True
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
        Me.Speller.SuggestionsMethod = Keyoti.RapidSpell.SuggestionsMethodType.AlenTang
        Me.Speller.SuggestSplitWords = True
        Me.Speller.TextComponent = Me.txtCondition
        Me.Speller.UnderlineColor = System.Drawing.Color.Red
        Me.Speller.UnderlineStyle = Keyoti.RapidSpell.UnderlineStyle.Spline
        Me.Speller.UpdateAllTextBoxes = True
        Me.Speller.UserDictionaryFile = Nothing
        Me.Speller.V2Parser = True
        '
        'txtCondition
        '
        Me.txtCondition.ContextMenuStripDefault = Nothing
        Me.txtCondition.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCondition.GetFocusOnContextMenu = False
        Me.txtCondition.Location = New System.Drawing.Point(48, 16)
        Me.txtCondition.MaxLength = 255
        Me.txtCondition.Name = "txtCondition"
        Me.txtCondition.ShowCutCopyPasteContextMenu = True
        Me.txtCondition.Size = New System.Drawing.Size(240, 23)
        Me.txtCondition.TabIndex = 1
        Me.txtCondition.UnderlineYOffset = 0
        '
        'EditContext
        '
        Me.EditContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miUndo, Me.MenuItem2, Me.miCut, Me.miCopy, Me.miPaste, Me.miDelete, Me.MenuItem7, Me.miSelectAll})
        '
        'miUndo
        '
        Me.miUndo.Enabled = False
        Me.miUndo.Index = 0
        Me.miUndo.Text = "Undo"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'miCut
        '
        Me.miCut.Enabled = False
        Me.miCut.Index = 2
        Me.miCut.Text = "Cut"
        '
        'miCopy
        '
        Me.miCopy.Enabled = False
        Me.miCopy.Index = 3
        Me.miCopy.Text = "Copy"
        '
        'miPaste
        '
        Me.miPaste.Enabled = False
        Me.miPaste.Index = 4
        Me.miPaste.Text = "Paste"
        '
        'miDelete
        '
        Me.miDelete.Enabled = False
        Me.miDelete.Index = 5
        Me.miDelete.Text = "Delete"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "-"
        '
        'miSelectAll
        '
        Me.miSelectAll.Enabled = False
        Me.miSelectAll.Index = 7
        Me.miSelectAll.Text = "Select All"
        '
        'AddCondition
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(304, 82)
        Me.Controls.Add(Me.txtCondition)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddCondition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Known Conditions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Speller As Keyoti.RapidSpell.RapidSpellAsYouType
    Friend WithEvents txtCondition As Keyoti.RapidSpell.AYTTextBox
    Friend WithEvents EditContext As System.Windows.Forms.ContextMenu
    Friend WithEvents miUndo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents miCut As System.Windows.Forms.MenuItem
    Friend WithEvents miCopy As System.Windows.Forms.MenuItem
    Friend WithEvents miPaste As System.Windows.Forms.MenuItem
    Friend WithEvents miDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents miSelectAll As System.Windows.Forms.MenuItem
End Class
