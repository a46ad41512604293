' A Windows form for editing the rich-text notes of one row in the hdResearch table, chosen by the
' user and topic ids given to the constructor. Load reads the notes column into the rich text box
' while a loading flag suppresses change tracking, so only later edits mark the form dirty. On
' close, the form asks whether to save only when that dirty flag is set. The toolbar, highlight
' items and menu commands all work on the same box, and saving writes the box's whole RTF back
' with an update statement.
Imports System.Data.OleDb

Public Class ExtraNotes

#Region "Declarations"
  ''' <summary>
  ''' Together with m_UserID this is the row key for hdResearch; both are set once in the
  ''' constructor and used unchanged by the load and save queries.
  ''' </summary>
  Private m_TopicID As Integer
  Private m_UserID As Integer
  ''' <summary>
  ''' Dirty flag, set by TextChanged once loading is over and read on close; SaveNotes does not
  ''' reset it.
  ''' </summary>
  Private m_pressed As Boolean = False
  ''' <summary>
  ''' True only while Load fills the box, so that assigning Rtf from code is not counted as a user
  ''' edit.
  ''' </summary>
  Private m_loading As Boolean
#End Region

#Region "Constructor"
  ''' <summary>
  ''' The ids must be set before the form is shown, because Load builds its query from them.
  ''' </summary>
  Public Sub New(ByVal topicid As Integer, ByVal userid As Integer)
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    m_TopicID = topicid
    m_UserID = userid
  End Sub
#End Region

#Region "Form Closing"
  Private Sub ExtraNotes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' With no edits since loading, the form closes without a prompt.
    If Not m_pressed Then
      Exit Sub
    End If

    Dim Answer As DialogResult
    Answer = MessageBox.Show("Would you like to save?", "GalsaLia!" & ChrW(8482), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
    MessageBoxDefaultButton.Button1)
    ' Yes saves and No discards, and both close with OK; Cancel or dismissing the box sets
    ' e.Cancel, so the form stays open.
    If Answer = DialogResult.Yes Then
      SaveNotes()
      Me.DialogResult = DialogResult.OK
      Exit Sub
    ElseIf Answer = DialogResult.No Then
      Me.DialogResult = DialogResult.OK
      Exit Sub
    Else
      e.Cancel = True
      Exit Sub
    End If
  End Sub
#End Region

#Region "Load Notes"
  Private Sub ExtraNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    m_loading = True
    Dim SysDB As New SysDB
    Dim sql As String
    Dim cn As OleDbDataReader

    ' The integer ids are concatenated into the query text, and only the first row returned is
    ' read.
    sql = "select notes from hdResearch where userid = " & m_UserID & " and id = " & m_TopicID

    cn = SysDB.GetReader(sql)
    ' When no row matches, the box keeps its designer content, and the reader and connection are
    ' still closed.
    If cn.Read Then
      ' If the Rtf assignment throws, for example on text that is not valid RTF, the error is
      ' ignored and the form still opens.
      Try
        rtfExtraNotes.Rtf = cn("notes").ToString()
      Catch ex As Exception

      End Try
    End If

    cn.Close()
    SysDB.CloseConnection()


    ' Cleared only after the reader is done, so typing from here on sets m_pressed.
    m_loading = False

  End Sub
#End Region

#Region "Save"
  Private Sub SaveNotes()
    Dim SysDB As New SysDB
    Dim sql As String

    ' Single quotes in the RTF are doubled so they stay inside the SQL string literal; a stored
    ' "it's" becomes "it''s" in the statement. The whole notes column is overwritten with the
    ' current document.
    sql = "update hdResearch set notes = '" & rtfExtraNotes.Rtf.Replace("'", "''") & "' where userid = " & m_UserID & " and id = " & m_TopicID
    SysDB.Execute(sql)
    SysDB.CloseConnection()
  End Sub
#End Region

#Region "Text Changed"
  Private Sub rtfExtraNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfExtraNotes.TextChanged
    If Not m_loading Then
      m_pressed = True
    End If
  End Sub
#End Region

#Region "Buttonclick"
    Private Sub ToolBar8_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar8.ButtonClick
        'This event is raised when a button is clicked
        Dim i, a As Integer
        Dim myButton As ToolBar = CType(sender, ToolBar)
        Dim rtf As KeyotiRichTextBoxEx
        rtf = Nothing
        rtf = rtfExtraNotes

        Dim selFont As Font

        ' SelectionFont is Nothing when the selection mixes fonts. The selection is then briefly
        ' collapsed to its start to read the font there and is restored afterwards. For example,
        ' with 10 characters selected from position 5 and a bold first character, Select(5,0)
        ' reads bold, and clicking Bold clears bold on all 10.
        If rtf.SelectionFont Is Nothing Then
            i = rtf.SelectionStart
            a = rtf.SelectionLength

            rtf.Select(i, 0)
            selFont = rtf.SelectionFont

            rtf.Select(i, a)
        Else
            selFont = rtf.SelectionFont
        End If

        Dim cb As String
        ' Each toolbar button is identified by its Tag string, and a tag not listed below does
        ' nothing.
        cb = e.Button.Tag.ToString

        Select Case cb
            Case "spell"
                ' Each click flips as-you-type spell checking on or off.
                Speller.CheckAsYouType = Not Speller.CheckAsYouType

            Case "font"
                ' The dialog opens on the selection's current font, and only an OK result applies
                ' the chosen font to the selection.
                FontPicker.Font = rtf.SelectionFont
                FontPicker.ShowColor = True
                FontPicker.ShowEffects = True
                If FontPicker.ShowDialog(Me) = DialogResult.OK Then
                    rtf.SelectionFont = FontPicker.Font
                End If

            Case "cut"
                rtf.Cut()
            Case "copy"
                rtf.Copy()
            Case "paste"
                rtf.Paste()
            Case "bold"
                ' The toggle is decided by selFont, which is the first character's font when the
                ' selection is mixed, and is then applied to the whole selection.
                If selFont.Bold = False Then
                    rtf.SetSelectionBold(True)
                Else
                    rtf.SetSelectionBold(False)
                End If

            Case "italic"
                If selFont.Italic = False Then
                    rtf.SetSelectionItalic(True)
                Else
                    rtf.SetSelectionItalic(False)
                End If

            Case "underline"
                If selFont.Underline = False Then
                    rtf.SetSelectionUnderlined(True)
                Else
                    rtf.SetSelectionUnderlined(False)
                End If

            Case "left"
                rtf.SelectionAlignment = HorizontalAlignment.Left
            Case "right"
                rtf.SelectionAlignment = HorizontalAlignment.Right
            Case "center"
                rtf.SelectionAlignment = HorizontalAlignment.Center

            Case "ul"
                ' Flips the bullet state of the selected paragraphs.
                If rtf.SelectionBullet = True Then
                    rtf.SelectionBullet = False
                Else
                    rtf.SelectionBullet = True
                End If
            Case "hrule"
                Dim myRTF As String
                myRTF = "{\rtf1\ansi {\pict{\*\picprop\shplid1025{\sp{\sn shapeType}{\sv 1}}{\sp{\sn fFlipH}" & _
                        "{\sv 0}}{\sp{\sn fFlipV}{\sv 0}}{\sp{\sn fillColor}{\sv 10070188}}{\sp{\sn fFill" & _
                        "ed}{\sv 1}}{\sp{\sn fLine}{\sv 0}}{\sp{\sn pctHR}{\sv 800}}{\sp{\sn alignHR}{\sv" & _
                        " 1}}{\sp{\sn dxHeightHR}{\sv 30}}{\sp{\sn dxWidthHR}{\sv 6912}}{\sp{\sn fStandard" & _
                        "HR}{\sv 1}}{\sp{\sn fHorizRule}{\sv 1}}{\sp{\sn fLayoutInCell}{\sv 1}}}\picscalex" & _
                        "691\picscaley6\piccropl0\piccropr0\piccropt0\piccropb0\picw1764\pich882\picwgoal1" & _
                        "000\pichgoal500\wmetafile8\bliptag445557813\blipupi362{\*\blipuid 1a8eac35cbbb9e" & _
                        "a30040b8c48ba310d9}010009000003bb00000006001c00000000000400000003010800050000000" & _
                        "b0200000000050000000c0235008a08040000002e0118001c000000fb021000070000000000bc020" & _
                        "00000000102022253797374656d00008a08000023cf0000c853110070838239501b1c000c0200000" & _
                        "40000002d0100001c000000fb02c4ff0000000000009001000000000440001254696d6573204e657" & _
                        "720526f6d616e0000000000000000000000000000000000040000002d0101000400000002010100" & _
                        "050000000902000000020d000000320a3600ffff01000400000000007f08350020ea1b00030000001" & _
                        "e0007000000fc020000aca899000000040000002d01020008000000fa02050000000000ffffff00" & _
                        "040000002d0103000e00000024030500ffffffffffff32007e0832007e08ffffffffffff08000000" & _
                        "fa0200000000000000000000040000002d01040007000000fc020000ffffff000000040000002d0" & _
                        "10500040000002701ffff040000002d010000030000000000}}"

                ' Assigning SelectedRtf replaces the current selection with the RTF fragment, or
                ' inserts it at the caret when nothing is selected.
                rtf.SelectedRtf = myRTF


        End Select
    End Sub
#End Region

#Region "Highlighting"
  ''' <summary>
  ''' Each highlight item sets the selection's back colour; the matching DrawItem handler below
  ''' paints a swatch with the same RGB values, so the menu shows the colour that will be applied.
  ''' </summary>
  Private Sub HLYellow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HLYellow.Click
    rtfExtraNotes.SelectionBackColor = Color.FromArgb( _
     255, _
     255, _
     0)
  End Sub

  Private Sub HLGreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HLGreen.Click
    rtfExtraNotes.SelectionBackColor = Color.FromArgb( _
     204, _
     255, _
     153)
  End Sub

  Private Sub HLPink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HLPink.Click
    rtfExtraNotes.SelectionBackColor = Color.FromArgb( _
     255, _
     189, _
     227)
  End Sub

  Private Sub HLBlue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HLBlue.Click
    rtfExtraNotes.SelectionBackColor = Color.FromArgb( _
     203, _
     255, _
     255)
  End Sub

  Private Sub HLNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HLNone.Click
    ' Removes highlighting by calling the box's ClearBackColor instead of setting a colour.
    rtfExtraNotes.ClearBackColor()
  End Sub
#End Region

#Region "Highlight Colors"
  ''' <summary>
  ''' The highlight items are owner-drawn; each colour swatch is measured at 60 by 16, and the
  ''' (None) item is 20 high.
  ''' </summary>
  Private Sub HLYellow_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLYellow.MeasureItem
    e.ItemHeight = 16
    e.ItemWidth = 60
  End Sub

  Private Sub HLYellow_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLYellow.DrawItem
    Using br As New SolidBrush(Color.FromArgb(255, 255, 0))
      ' Positions are fixed instead of taken from e.Bounds: yellow at y=1, then green at 18, pink
      ' at 35, blue at 52 and the (None) text at 69, which matches the item order in the
      ' drop-down.
      e.Graphics.FillRectangle(br, New RectangleF(1, 1, 68, 14))
    End Using
    e.Graphics.DrawRectangle(Pens.Black, New Rectangle(1, 1, 68, 14))
  End Sub

  Private Sub HLGreen_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLGreen.MeasureItem
    e.ItemHeight = 16
    e.ItemWidth = 60
  End Sub

  Private Sub HLGreen_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLGreen.DrawItem
    Using br As New SolidBrush(Color.FromArgb(204, 255, 153))
      e.Graphics.FillRectangle(br, _
                                  New RectangleF(1, 18, 68, 14))
    End Using
    e.Graphics.DrawRectangle(Pens.Black, _
    New Rectangle(1, 18, 68, 14))
  End Sub

  Private Sub HLPink_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLPink.MeasureItem
    e.ItemHeight = 16
    e.ItemWidth = 60
  End Sub

  Private Sub HLPink_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLPink.DrawItem
    Using br As New SolidBrush(Color.FromArgb(255, 189, 227))
      e.Graphics.FillRectangle(br, _
                                  New RectangleF(1, 35, 68, 14))
    End Using
    e.Graphics.DrawRectangle(Pens.Black, _
    New Rectangle(1, 35, 68, 14))
  End Sub

  Private Sub HLBlue_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLBlue.MeasureItem
    e.ItemHeight = 16
    e.ItemWidth = 60
  End Sub

  Private Sub HLBlue_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLBlue.DrawItem
    Using br As New SolidBrush(Color.FromArgb(203, 255, 255))
      e.Graphics.FillRectangle(br, _
                                  New RectangleF(1, 52, 68, 14))
    End Using
    e.Graphics.DrawRectangle(Pens.Black, _
    New Rectangle(1, 52, 68, 14))
  End Sub

  Private Sub HLNone_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLNone.MeasureItem
    e.ItemHeight = 20
    e.ItemWidth = 60
  End Sub

  Private Sub HLNone_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLNone.DrawItem
    ' The label is drawn in the form's own font.
    e.Graphics.DrawString("(None)", MyBase.Font, Brushes.Black, _
    New RectangleF(1, 69, 68, 14))
  End Sub
#End Region

#Region "Menu"
  ''' <summary>
  ''' Saves and keeps the form open.
  ''' </summary>
  Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
    SaveNotes()
  End Sub

  ''' <summary>
  ''' Setting DialogResult on a modal form closes it, which runs FormClosing and its save prompt if
  ''' there are edits.
  ''' </summary>
  Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
    Me.DialogResult = DialogResult.OK
  End Sub

  ''' <summary>
  ''' Saves and then closes; because m_pressed stays set, FormClosing still asks whether to save.
  ''' </summary>
  Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
    SaveNotes()
    Me.DialogResult = DialogResult.OK
  End Sub

#End Region
End Class
