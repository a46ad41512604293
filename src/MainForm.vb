' Declares the state and controls of the program's main WinForms window, whose other members can
' come from further Partial declarations of MainForm. The few Private fields hold working state: a
' culture, registration data, a user name, settings, a print list, a font, single Panel and
' ListBox references, and two pain-calendar dates. The Friend WithEvents fields make up the
' screen: section panels for each topic, several GroupBoxes that each pair a ListView with add,
' edit, remove and view buttons, and rich-text toolbars with a highlight colour menu.
Imports System.Web
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Keyoti.RapidSpell
Imports System.Globalization.CultureInfo
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Typed with the full CultureInfo name even though CultureInfo is imported above. Importing a
    ''' class brings only its Shared members into scope, such as CurrentCulture, so they can be used
    ''' unqualified. It does not shorten the type name itself.
    ''' </summary>
    Private _ci As System.Globalization.CultureInfo
    Private regme As RegInfo
    Private UserName As String
    ''' <summary>
    ''' Holds a single Panel reference, while the form declares many section panels (pnlInsurance,
    ''' pnlDoctor, pnlHistory, pnlImmune and others). Because it is not declared WithEvents, no
    ''' Handles clause can bind to it. Panel, ListBox, Font and ArrayList are not covered by this
    ''' file's Imports, so they resolve through project-level imports or the project's own
    ''' namespace.
    ''' </summary>
    Private OpenPanel As Panel
    ''' <summary>
    ''' A single ListBox reference. The only ListBox among the fields declared here is
    ''' lbSupplements; every other list in the file is a ListView.
    ''' </summary>
    Private CurrentlbEditCtrl As ListBox
    Private settings As AppSettings
    ''' <summary>
    ''' A non-generic ArrayList stores its items as Object. Any code reading it must cast each item
    ''' back to its real type, and a wrong cast fails only at run time.
    ''' </summary>
    Private prnarraylist As ArrayList
    Private rtffont As Font
    Private dtPainData1 As Date 'First date on pain calendar
    Private dtPainData2 As Date 'Second date on pain calendar
#End Region
    ''' <summary>
    ''' Friend WithEvents lets handlers written with Handles clauses follow whichever instance is in
    ''' the field. Assigning a new control detaches the old instance's handlers and attaches them to
    ''' the new one, so these fields should be reassigned only deliberately.
    ''' </summary>
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents chkPrnImmune As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The estrogen group uses the same layout as the fatigue, height, infant length and infant
    ''' weight groups: one ListView with two or three ColumnHeaders, plus Add, Edit, Remove and View
    ''' buttons named after the group.
    ''' </summary>
    Friend WithEvents grpEstrogen As System.Windows.Forms.GroupBox
    Friend WithEvents btnEditEstrogen As System.Windows.Forms.Button
    Friend WithEvents btnRemoveEstrogen As System.Windows.Forms.Button
    Friend WithEvents btnAddEstrogen As System.Windows.Forms.Button
    Friend WithEvents lvEstrogen As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnViewEstrogen As System.Windows.Forms.Button
    ''' <summary>
    ''' ColumnHeader46 is declared apart from ColumnHeader44 and 45. Field order has no effect on
    ''' column order, which follows the order in which headers are added to the ListView's Columns
    ''' collection.
    ''' </summary>
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPrintPainData As System.Windows.Forms.Button
    Friend WithEvents grpFatigue As System.Windows.Forms.GroupBox
    Friend WithEvents lvFatigue As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnViewFatigue As System.Windows.Forms.Button
    Friend WithEvents btnEditFatigue As System.Windows.Forms.Button
    Friend WithEvents btnRemoveFatigue As System.Windows.Forms.Button
    Friend WithEvents btnAddFatigue As System.Windows.Forms.Button
    Friend WithEvents btnPrintBPressure As System.Windows.Forms.Button
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents lblRegistrationName As System.Windows.Forms.Label
    Friend WithEvents chkPrnImages As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The end picker is declared before the start picker. Neither tab order nor layout depends on
    ''' field order; they come from each control's TabIndex, Location and the order it is added to
    ''' its parent's Controls.
    ''' </summary>
    Friend WithEvents dtApptEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtApptStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents chkPrnAppointments As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Unlike the surrounding controls, this Panel is Private and not WithEvents. Other classes in
    ''' the assembly cannot reach it, and no Handles clause can bind to its events.
    ''' </summary>
    Private startuppanel As System.Windows.Forms.Panel

    ''' <summary>
    ''' Declared against the IContainer interface, so any container implementation can be assigned
    ''' without changing this declaration.
    ''' </summary>
    Private components As IContainer
    Friend WithEvents btnPrintAppts As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents grpHeight As System.Windows.Forms.GroupBox
    Friend WithEvents btnEditHeight As System.Windows.Forms.Button
    Friend WithEvents btnRemoveHeight As System.Windows.Forms.Button
    Friend WithEvents btnAddHeight As System.Windows.Forms.Button
    Friend WithEvents lvHeight As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnViewHeight As System.Windows.Forms.Button
    Friend WithEvents grpInfantLength As System.Windows.Forms.GroupBox
    Friend WithEvents btnEditInfantLength As System.Windows.Forms.Button
    Friend WithEvents btnRemoveInfantLength As System.Windows.Forms.Button
    Friend WithEvents btnAddInfantLength As System.Windows.Forms.Button
    Friend WithEvents lvInfantLength As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnViewInfantLength As System.Windows.Forms.Button
    Friend WithEvents grpInfantWeight As System.Windows.Forms.GroupBox
    Friend WithEvents btnEditInfantWeight As System.Windows.Forms.Button
    Friend WithEvents btnRemoveInfantWeight As System.Windows.Forms.Button
    Friend WithEvents btnAddInfantWeight As System.Windows.Forms.Button
    Friend WithEvents lvInfantWeight As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnViewInfantWeight As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LinkImmune As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlImmune As System.Windows.Forms.Panel
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents lvImmune As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The only control here whose type is not fully qualified. Its name resolves through the
    ''' file's Imports, such as Keyoti.RapidSpell, or through project-level imports.
    ''' </summary>
    Friend WithEvents rtfImmune As KeyotiRichTextBoxEx
    Friend WithEvents ToolBar9 As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' TextBox.Text returns an empty string, never Nothing, when a box is cleared. Reads of these
    ''' name, address, phone, fax and email fields need no null check, but an empty value still has
    ''' to be handled as a valid result.
    ''' </summary>
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnlInsurance As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A ToolBar raises one ButtonClick event for the whole bar and passes the clicked
    ''' ToolBarButton in its event arguments. These tb button fields therefore exist mainly so a
    ''' handler can tell which button was pressed by comparing references. The separators tbSep1 to
    ''' tbSep4 count among the bar's seventeen buttons.
    ''' </summary>
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents tbFont As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbBold As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbItalic As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbUnderline As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbLeft As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbCenter As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbRight As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbBulletList As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbHighlight As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbHRule As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents FontPicker As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' The highlight menu holds yellow, green, pink and blue items. HLNone, declared much further
    ''' down, belongs to the same family of MenuItem fields. Each MenuItem raises its own Click
    ''' event, unlike toolbar buttons.
    ''' </summary>
    Friend WithEvents HighlightContext As System.Windows.Forms.ContextMenu
    Friend WithEvents HLYellow As System.Windows.Forms.MenuItem
    Friend WithEvents HLGreen As System.Windows.Forms.MenuItem
    Friend WithEvents HLPink As System.Windows.Forms.MenuItem
    Friend WithEvents HLBlue As System.Windows.Forms.MenuItem
    Friend WithEvents pnlDoctor As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cbGender As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtBirthDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlHistory As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ToolBar2 and ToolBar3 each declare seventeen generically numbered buttons, the same count as
    ''' ToolBar1's named tb buttons. Buttons are matched by reference, so a handler serving more
    ''' than one bar has to compare against the fields of the bar that raised the event.
    ''' </summary>
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton15 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton16 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton17 As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlGalsaLia As System.Windows.Forms.Panel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pnlPrescriptions As System.Windows.Forms.Panel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemovePrescription As System.Windows.Forms.Button
    Friend WithEvents btnNewPrescription As System.Windows.Forms.Button
    Friend WithEvents pnlSupplements As System.Windows.Forms.Panel
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents lbSupplements As System.Windows.Forms.ListBox
    Friend WithEvents pnlEye As System.Windows.Forms.Panel
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The chart panel groups separate GroupBoxes for blood glucose, blood pressure and weight.
    ''' btnPrintBPressure, declared near the top, pairs by name with grpBPressure, but field
    ''' placement does not decide which container a control sits in.
    ''' </summary>
    Friend WithEvents pnlChart As System.Windows.Forms.Panel
    Friend WithEvents grpBGlucose As System.Windows.Forms.GroupBox
    Friend WithEvents grpBPressure As System.Windows.Forms.GroupBox
    Friend WithEvents grpWeight As System.Windows.Forms.GroupBox
    Friend WithEvents pnlResearch As System.Windows.Forms.Panel
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The research title combo box sits beside the topic buttons btnNewTopic, btnRenameTopic and
    ''' btnRemoveTopic. ComboBox.SelectedIndex is -1 when nothing is selected, so code reading the
    ''' current topic has to allow for that case.
    ''' </summary>
    Friend WithEvents cbResearchTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar3 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton18 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton19 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton20 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton21 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton22 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton23 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton24 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton25 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton26 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton27 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton28 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton29 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton30 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton31 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton32 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton33 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton34 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnRemoveTopic As System.Windows.Forms.Button
    Friend WithEvents btnRenameTopic As System.Windows.Forms.Button
    Friend WithEvents btnNewTopic As System.Windows.Forms.Button
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlHelp As System.Windows.Forms.Panel
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' LinkLabel clicks arrive through the LinkClicked event rather than Click. LinkClicked carries
    ''' the clicked Link in its event arguments, which matters when a label holds more than one
    ''' link.
    ''' </summary>
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents HLNone As System.Windows.Forms.MenuItem
    Friend WithEvents LabelAge As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' The prescription fields (name, number, directions, doctor name and doctor phone) are plain
    ''' TextBoxes with no typed validation. Numbers and phone values reach code as free text.
    ''' </summary>
    Friend WithEvents txtPrescName As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDirections As System.Windows.Forms.TextBox
    Friend WithEvents txtDocPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPrescNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal limited to the range from Minimum to Maximum, which is 0 to
    ''' 100 unless changed. Setting Value outside that range throws ArgumentOutOfRangeException. For
    ''' example, assigning 150 with the default range fails instead of clamping.
    ''' </summary>
    Friend WithEvents udUnit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDocName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' LinkNotes, like LinkImmune, is a LinkLabel, so it responds through LinkClicked. It is the
    ''' last control declared in this part of MainForm.
    ''' </summary>
    Friend WithEvents LinkNotes As System.Windows.Forms.LinkLabel

End Class
