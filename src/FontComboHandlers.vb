''' <summary>
''' The calls LoadFonts and PopulateFontCombo hand to Control.Invoke: fill a font list, then pick
''' the default name in it.
''' </summary>
Public Delegate Sub PopulateFontComboHandler(ByVal control As ComboBox, ByVal defaultfont As String)
Public Delegate Sub PopulateFontComboCompleteHandler(ByVal control As ComboBox, ByVal defaultfont As String)
