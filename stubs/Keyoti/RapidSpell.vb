' Stand-in for the Keyoti RapidSpell spell checker (a commercial library that no package
' registry serves). It keeps the settings the program gives it and checks nothing: no word is
' ever underlined and no suggestion is offered.
Imports System.ComponentModel

Namespace Keyoti.RapidSpell

    ' VB names are not case-sensitive, so this one member also answers to ENGLISH.
    Public Enum LanguageType
        English
    End Enum

    Public Enum SuggestionsMethodType
        AlenTang
        HashingSuggestions
    End Enum

    Public Enum UnderlineStyle
        Spline
        Squiggle
        Wavy
        WavyLine
    End Enum

    Public Class RapidSpellAsYouType
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AddMenuText As String
        Public Property AllowAnyCase As Boolean
        Public Property AllowMixedCase As Boolean
        Public Property CheckAsYouType As Boolean
        Public Property CheckCompoundWords As Boolean
        Public Property ConsiderationRange As Integer
        Public Property ContextMenuStripEnabled As Boolean
        Public Property DictFilePath As String
        Public Property FindCapitalizedSuggestions As Boolean
        Public Property GUILanguage As LanguageType
        Public Property IgnoreAllMenuText As String
        Public Property IgnoreCapitalizedWords As Boolean
        Public Property IgnoreURLsAndEmailAddresses As Boolean
        Public Property IgnoreWordsWithDigits As Boolean
        Public Property IgnoreXML As Boolean
        Public Property IncludeUserDictionaryInSuggestions As Boolean
        Public Property LanguageParser As LanguageType
        Public Property LookIntoHyphenatedText As Boolean
        Public Property SeparateHyphenWords As Boolean
        Public Property ShowAddMenuOption As Boolean
        Public Property ShowSuggestionsContextMenu As Boolean
        Public Property ShowSuggestionsWhenTextIsSelected As Boolean
        Public Property SuggestionsMethod As SuggestionsMethodType
        Public Property SuggestSplitWords As Boolean
        Public Property TextComponent As Control
        Public Property TextComponents As Control()
        Public Property UnderlineColor As Color
        Public Property UnderlineStyle As UnderlineStyle
        Public Property UpdateAllTextBoxes As Boolean
        Public Property UserDictionaryFile As String
        Public Property V2Parser As Boolean
    End Class

    Public Class AYTTextBox
        Inherits TextBox

        Public Property ContextMenuDefault As ContextMenu
        Public Property ContextMenuStripDefault As ContextMenuStrip
        Public Property GetFocusOnContextMenu As Boolean
        Public Property ShowCutCopyPasteContextMenu As Boolean
        Public Property ShowCutCopyPasteContextMenuStrip As Boolean
        Public Property UnderlineYOffset As Integer
        Public Property UseUndoCompatibleTextAccess As Boolean
    End Class

    Public Class AYTRichTextBox
        Inherits RichTextBox

        Public Property ContextMenuDefault As ContextMenu
        Public Property ContextMenuStripDefault As ContextMenuStrip
        Public Property GetFocusOnContextMenu As Boolean
        Public Property ShowCutCopyPasteContextMenu As Boolean
        Public Property ShowCutCopyPasteContextMenuStrip As Boolean
        Public Property UnderlineYOffset As Integer
        Public Property UseUndoCompatibleTextAccess As Boolean
    End Class

End Namespace
