''' <summary>
''' Holds a dialog for editing the dated entries that make up one cycle record for one user, kept in
''' the hdMenstrualCycle table under a parent row in hdMenstrual. The caller sets UserID, CycleID
''' and p before showing it. Load fills lbDetail from the rows for p.ID. Selecting, adding, saving
''' or closing copies the editor controls into the chosen CPeriodDetail and writes it through
''' SaveDetail, which first creates the parent row when CycleID is still -1. After each write or
''' delete, UpdateMain resets the parent's startdate and lastday from the earliest and latest entry
''' dates. The lastdetailindex and changing fields keep the list's selection events from clashing
''' with saves, and a toolbar and highlight menu format the RTF notes.
''' </summary>
Public Class AddPeriod
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Culture used to parse datestamp values read back from the database; it is assigned in Load,
    ''' just before LoadDetail needs it.
    ''' </summary>
    Private _ci As Globalization.CultureInfo
    ''' <summary>
    ''' Every query and update filters on this value as well as on the record ids.
    ''' </summary>
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    ''' <summary>
    ''' Id of the parent hdMenstrual row; -1 means none exists yet, and SaveDetail then inserts one
    ''' and stores its id here before writing any entry.
    ''' </summary>
    Public CycleID As Integer = -1

    ''' <summary>
    ''' Only LoadDetail reads this, taking its ID to choose which entries to show; saves use CycleID
    ''' instead.
    ''' </summary>
    Public p As CPeriod = Nothing

    ''' <summary>
    ''' Index of the item whose values are in the editor controls, or -1 when none is shown;
    ''' SaveDetailItem writes back to this index before showing a newly selected item.
    ''' </summary>
    Private lastdetailindex As Integer = -1
    ''' <summary>
    ''' Set while a list item is replaced, so a SelectedIndexChanged raised by that change skips
    ''' saving. It is cleared right after, and by the handler every time.
    ''' </summary>
    Private changing As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting DialogResult closes a modal form, which raises FormClosing and so saves the
        ' selected entry.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Appends one CPeriodDetail per stored entry of cycle p.ID, ordered by datestamp, so the list
    ''' opens in date order. Notes come back as the RTF text that the save methods store from
    ''' rtfNotes.Rtf.
    ''' </summary>
    Private Sub LoadDetail()
        If Not p Is Nothing Then
            Dim db As New SysDB
            Dim r As Data.OleDb.OleDbDataReader
            Dim sql As String
            sql = "select * from hdMenstrualCycle where cycleid = " & p.ID & " and userid = " & UserID & " order by datestamp"
            r = db.GetReader(sql)
            While r.Read()
                lbDetail.Items.Add(New CPeriodDetail(Convert.ToInt32(r.Item("id")), _
                                                     Convert.ToInt32(r.Item("cycleid")), _
                                                     Convert.ToDateTime(r.Item("datestamp"), _ci), _
                                                     r.Item("flow").ToString(), _
                                                     Convert.ToInt32(r.Item("changes")), _
                                                     r.Item("notes").ToString()))
            End While
            ' The reader is closed before the connection that produced it.
            r.Close()
            db.CloseConnection()
        End If
    End Sub

    Private Sub AddPeriod_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves edits to the selected entry that were never saved explicitly; with nothing
        ' selected SaveCurrent does nothing.
        SaveCurrent()
    End Sub


    Private Sub AddPeriod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' _ci must be set before LoadDetail, because that method parses each datestamp with it.
        _ci = System.Globalization.CultureInfo.CurrentCulture

        LoadDetail()
    End Sub

    Public Sub New()
        MyBase.New()

        'Required for Windows Form Designer support
        InitializeComponent()
        ' The speller is bound here because rtfNotes only exists once InitializeComponent has run.
        Speller.TextComponent = rtfNotes
    End Sub

    ''' <summary>
    ''' Paired with TextBox1_Enter: the first click after entering the box selects everything again,
    ''' since the click would otherwise move the caret, then clears the tag so later clicks place
    ''' the caret normally.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)
            If t.Tag.ToString() = "enter" Then
                t.SelectAll()
                t.Tag = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the box as just entered so the following Click can redo the select-all.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)
            t.SelectAll()
            t.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)
            t.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the tag on leave stops a stale "enter" mark from affecting the next click.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)
            t.Tag = ""
        End If
    End Sub

    Private Sub lbDetail_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbDetail.SelectedIndexChanged
        ' When the flag is not set, a real selection change saves the previously shown item and
        ' loads the new one through SaveDetailItem.
        If Not changing Then
            If lbDetail.SelectedIndex <> -1 Then
                Dim pd As CPeriodDetail = CType(lbDetail.Items.Item(lbDetail.SelectedIndex), CPeriodDetail)
                SaveDetailItem()
            End If
        End If
        ' The flag is reset on every call, so it suppresses at most one event and never blocks the
        ' next user selection.
        changing = False
    End Sub

    ''' <summary>
    ''' Copies the editor values into the selected item and stores it. With no selection pd stays
    ''' Nothing, and the overload ignores it.
    ''' </summary>
    Private Sub SaveDetail()
        Dim pd As CPeriodDetail = Nothing
        pd = CType(lbDetail.SelectedItem, CPeriodDetail)
        If Not pd Is Nothing Then
            pd.CurrentDate = DateTimePicker3.Value
            pd.Changes = Convert.ToInt32(udChanges.Value)
            pd.Flow = ComboBox1.Text
            pd.Notes = rtfNotes.Rtf
        End If
        SaveDetail(pd)
    End Sub

    ''' <summary>
    ''' Writes one entry. An ID of 0 or more updates the existing row, while a negative ID, as given
    ''' to new items, inserts a row and then stores the new id back into the item. Afterwards the
    ''' parent's date range is refreshed.
    ''' </summary>
    Private Sub SaveDetail(ByVal pd As CPeriodDetail)
        If Not pd Is Nothing Then
            Dim db As New SysDB
            Dim r As Data.OleDb.OleDbDataReader
            Dim first As Boolean = True
            Dim sql As String
            ' First save for a new cycle: the parent row starts with this entry's date as both
            ' startdate and lastday. Its id is then read back as the user's highest hdMenstrual
            ' id.
            If CycleID = -1 Then
                sql = "insert into hdMenstrual(startdate, lastday, userid) values(#" & SqlDate(pd.CurrentDate) & "#, #" & SqlDate(pd.CurrentDate) & "#, " & UserID & ")"
                db.Execute(sql)
                db.Reopen()
                sql = "select id from hdMenstrual where userid = " & UserID & " order by id desc"
                r = db.GetReader(sql)
                r.Read()
                CycleID = Convert.ToInt32(r.Item("id"))
                r.Close()
            End If


            If pd.ID >= 0 Then

                ' Text values have single quotes doubled so they stay inside their quoted
                ' literals, e.g. a flow of O'Brien becomes 'O''Brien'. Dates go between # signs in
                ' SqlDate's format.
                sql = "update hdMenstrualCycle set datestamp = #" & SqlDate(pd.CurrentDate) & "#, changes = " & pd.Changes & ", flow = '" & Replace(pd.Flow, "'", "''") & "', notes = '" & pd.Notes.Replace("'", "''") & "' where id = " & pd.ID & " and userid = " & UserID
                db.Execute(sql)
            Else
                sql = "insert into hdMenstrualCycle (cycleid, userid, datestamp, flow, changes, notes) values(" & CycleID & ", " & UserID & ", #" & SqlDate(pd.CurrentDate) & "#, '" & Replace(pd.Flow, "'", "''") & "', " & pd.Changes & ", '" & pd.Notes.Replace("'", "''") & "')"
                db.Execute(sql)
                db.Reopen()
                ' The new entry's id is taken as the highest hdMenstrualCycle id for this user,
                ' the first row of a descending sort.
                sql = "select id from hdMenstrualCycle where userid = " & UserID & " order by id desc"
                r = db.GetReader(sql)
                r.Read()
                pd.ID = Convert.ToInt32(r.Item("id"))
                r.Close()
                ' Replacing a list item can raise SelectedIndexChanged; the flag makes that
                ' handler skip SaveDetailItem while this save is still running.
                changing = True
                lbDetail.Items.Item(lbDetail.SelectedIndex) = pd
                changing = False
            End If
            db.CloseConnection()
            ' Runs after every insert or update so the parent's start and last day always follow
            ' the current entries.
            UpdateMain()
        End If
    End Sub

    ''' <summary>
    ''' Scans the cycle's entries in ascending date order. The first row sets sd and every row
    ''' overwrites ld, so ld ends as the latest. For entries on the 3rd, 5th and 4th, the rows
    ''' arrive as 3rd, 4th, 5th, giving sd = 3rd and ld = 5th. With no rows both keep Date's default
    ''' value, and that value is what gets written.
    ''' </summary>
    Private Sub UpdateMain()
        Dim db As New SysDB
        Dim r As Data.OleDb.OleDbDataReader
        Dim first As Boolean = True
        Dim sd As Date
        Dim ld As Date
        Dim sql As String
        sql = "select datestamp from hdMenstrualCycle where cycleid = " & CycleID & " and userid = " & UserID & " order by datestamp"
        r = db.GetReader(sql)
        While r.Read()
            If first Then
                sd = Convert.ToDateTime(r.Item("datestamp"), _ci)
                first = False
            End If
            ld = Convert.ToDateTime(r.Item("datestamp"), _ci)
        End While
        r.Close()
        sql = "update hdMenstrual set startdate = #" & SqlDate(sd) & "#, lastday = #" & SqlDate(ld) & "# where id = " & CycleID & " and userid = " & UserID
        db.Execute(sql)
        db.CloseConnection()
    End Sub

    ''' <summary>
    ''' Formats month first with the invariant culture, so the literal does not change with the
    ''' user's regional settings. The 7th of March at 14:05:09 becomes "03/07/&lt;year&gt;
    ''' 14:05:09".
    ''' </summary>
    Private Shared Function SqlDate(ByVal d As Date) As String
        Return d.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub SaveDetailItem()
        ' Acts only when the selection has really moved, so a repeated event for the same index
        ' neither saves nor reloads.
        If lastdetailindex <> lbDetail.SelectedIndex Then
            Dim newpd As CPeriodDetail = CType(lbDetail.SelectedItem, CPeriodDetail)


            If Not lastdetailindex < 0 Then
                ' The editor's current values are wrapped in a temporary item so IsEqual can
                ' compare them with the stored item. Only a changed item is written and redrawn in
                ' the list.
                Dim tmppd As New CPeriodDetail(-1, CycleID, DateTimePicker3.Value, ComboBox1.Text, Convert.ToInt32(udChanges.Value), rtfNotes.Rtf)
                Dim pd As CPeriodDetail = CType(lbDetail.Items.Item(lastdetailindex), CPeriodDetail)
                If Not pd.IsEqual(tmppd) Then
                    pd.CurrentDate = tmppd.CurrentDate
                    pd.Flow = tmppd.Flow
                    pd.Changes = tmppd.Changes
                    pd.Notes = tmppd.Notes
                    SaveDetail(pd)
                    lbDetail.Items.Item(lastdetailindex) = pd
                End If
            End If
            ' Shows the newly selected item in the editor. If nothing is selected now, newpd is
            ' Nothing and the controls are enabled but keep their current values.
            EnableDetail(newpd)

            ' Recorded last, so the save above still targets the item that was shown before.
            lastdetailindex = lbDetail.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Resets the editor to now, the first flow choice, zero changes and empty notes.
    ''' </summary>
    Private Sub ClearAll()
        DateTimePicker3.Value = System.DateTime.Now
        ComboBox1.SelectedIndex = 0
        udChanges.Value = 0
        rtfNotes.Clear()
    End Sub

    ''' <summary>
    ''' Enables the editor without changing any of its values.
    ''' </summary>
    Private Sub EnableDetail()
        EnableDetail(Nothing)
    End Sub

    ''' <summary>
    ''' Enables every editor control and, when an item is given, loads its date, flow, change count
    ''' and RTF notes into them.
    ''' </summary>
    Private Sub EnableDetail(ByVal pd As CPeriodDetail)
        Label1.Enabled = True
        Label4.Enabled = True
        Label5.Enabled = True
        Button5.Enabled = True
        Button4.Enabled = True
        DateTimePicker3.Enabled = True
        ComboBox1.Enabled = True
        udChanges.Enabled = True
        rtfNotes.Enabled = True
        If Not pd Is Nothing Then
            DateTimePicker3.Value = pd.CurrentDate
            ComboBox1.Text = pd.Flow
            udChanges.Value = pd.Changes
            rtfNotes.Rtf = pd.Notes
        End If
    End Sub

    ''' <summary>
    ''' Values are reset before the controls are disabled; SelectedIndex -1 leaves the flow box
    ''' blank rather than showing a choice.
    ''' </summary>
    Private Sub DisableDetail()
        Label1.Enabled = False
        Label4.Enabled = False
        Label5.Enabled = False
        Button5.Enabled = False
        Button4.Enabled = False
        DateTimePicker3.Value = System.DateTime.Now
        ComboBox1.SelectedIndex = -1
        udChanges.Value = 0
        rtfNotes.Clear()
        DateTimePicker3.Enabled = False
        ComboBox1.Enabled = False
        udChanges.Enabled = False
        rtfNotes.Enabled = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Items.Add returns the new index, and selecting it raises SelectedIndexChanged first.
        ' That saves the previous item and loads the new item's defaults (ID -1, now, "Very
        ' Light", 0, empty notes) into the editor. SaveCurrent then reads those controls and
        ' inserts the row.
        lbDetail.SelectedIndex = lbDetail.Items.Add(New CPeriodDetail(-1, CycleID, System.DateTime.Now, "Very Light", 0, ""))
        Me.SaveCurrent()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Explicit save of the selected entry with the editor's values.
        SaveCurrent()
    End Sub

    ''' <summary>
    ''' Copies the editor into the selected item and assigns it back to the list so its display
    ''' refreshes. SaveDetail then copies the same values again and persists them. Nothing happens
    ''' when no item is selected.
    ''' </summary>
    Private Sub SaveCurrent()
        If lbDetail.SelectedIndex <> -1 Then
            Dim pd As CPeriodDetail
            pd = CType(lbDetail.Items.Item(lbDetail.SelectedIndex), CPeriodDetail)
            pd.CurrentDate = DateTimePicker3.Value
            pd.Changes = Convert.ToInt32(Me.udChanges.Value)
            pd.Flow = Me.ComboBox1.Text
            pd.Notes = Me.rtfNotes.Rtf
            lbDetail.Items.Item(lbDetail.SelectedIndex) = pd
            Me.SaveDetail()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected entry after confirmation, with No as the default button. For an item
    ''' whose ID is still -1 the delete matches no row.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Me.lbDetail.SelectedIndex <> -1 Then
            Dim dr As DialogResult = MessageBox.Show("Are you sure you want to remove this entry?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If dr = Windows.Forms.DialogResult.Yes Then
                Dim db As SysDB
                Dim sql As String
                Dim pd As CPeriodDetail = CType(Me.lbDetail.SelectedItem, CPeriodDetail)

                db = New SysDB
                sql = "delete from hdMenstrualCycle where id = " & pd.ID
                db.Execute(sql)
                db.CloseConnection()

                Me.lbDetail.Items.Remove(pd)
                Me.lbDetail.SelectedIndex = -1
                ' Reset to -1 so the next selection does not try to write the editor back to the
                ' removed index.
                Me.lastdetailindex = -1
                Me.DisableDetail()
                ' The parent's date range is recomputed from the entries that remain.
                Me.UpdateMain()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the notes toolbar, dispatching on the clicked button's Tag string; tags not listed do
    ''' nothing.
    ''' </summary>
    Private Sub ToolBar8_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar8.ButtonClick
        Dim t As ToolBar = CType(sender, ToolBar)
        Dim MyFont As Font
        Dim tmpRTF As KeyotiRichTextBoxEx = Nothing
        tmpRTF = rtfNotes

        ' SelectionFont is Nothing when the selection mixes fonts. The selection is then collapsed
        ' to its start to read that font and restored, so the bold, italic and underline toggles
        ' below follow the first character.
        If tmpRTF.SelectionFont Is Nothing Then
            Dim tmpStart As Integer = tmpRTF.SelectionStart
            Dim tmpLength As Integer = tmpRTF.SelectionLength
            tmpRTF.Select(tmpStart, 0)
            MyFont = tmpRTF.SelectionFont
            tmpRTF.Select(tmpStart, tmpLength)

        Else
            MyFont = tmpRTF.SelectionFont
        End If

        Select Case e.Button.Tag.ToString()
            Case "spell"
                Speller.CheckAsYouType = Not Speller.CheckAsYouType
            Case "font"
                FontPicker.Font = tmpRTF.SelectionFont
                FontPicker.ShowColor = True
                FontPicker.ShowEffects = True
                If FontPicker.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    tmpRTF.SelectionFont = FontPicker.Font
                End If

            Case "cut"
                tmpRTF.Cut()
            Case "copy"
                tmpRTF.Copy()
            Case "paste"
                tmpRTF.Paste()
            Case "bold"
                If Not MyFont.Bold Then
                    tmpRTF.SetSelectionBold(True)
                Else
                    tmpRTF.SetSelectionBold(False)
                End If
            Case "italic"
                If Not MyFont.Italic Then
                    tmpRTF.SetSelectionItalic(True)
                Else
                    tmpRTF.SetSelectionItalic(False)
                End If
            Case "underline"
                If Not MyFont.Underline Then
                    tmpRTF.SetSelectionUnderlined(True)
                Else
                    tmpRTF.SetSelectionUnderlined(False)
                End If
            Case "left"
                tmpRTF.SelectionAlignment = HorizontalAlignment.Left
            Case "right"
                tmpRTF.SelectionAlignment = HorizontalAlignment.Right
            Case "center"
                tmpRTF.SelectionAlignment = HorizontalAlignment.Center
            Case "ul"
                If tmpRTF.SelectionBullet Then
                    tmpRTF.SelectionBullet = False
                Else
                    tmpRTF.SelectionBullet = True
                End If
            Case "hrule"
                ' Inserts the fixed RTF fragment in r at the selection, replacing any selected
                ' text.
                Dim r As String = "{\rtf1\ansi {\pict{\*\picprop\shplid1025{\sp{\sn shapeType}{\sv 1}}{\sp{\sn fFlipH}{\sv 0}}{\sp{\sn fFlipV}{\sv 0}}{\sp{\sn fillColor}{\sv 10070188}}{\sp{\sn fFilled}{\sv 1}}{\sp{\sn fLine}{\sv 0}}{\sp{\sn pctHR}{\sv 800}}{\sp{\sn alignHR}{\sv 1}}{\sp{\sn dxHeightHR}{\sv 30}}{\sp{\sn dxWidthHR}{\sv 6912}}{\sp{\sn fStandardHR}{\sv 1}}{\sp{\sn fHorizRule}{\sv 1}}{\sp{\sn fLayoutInCell}{\sv 1}}}\picscalex691\picscaley6\piccropl0\piccropr0\piccropt0\piccropb0\picw1764\pich882\picwgoal1000\pichgoal500\wmetafile8\bliptag445557813\blipupi362{\*\blipuid 1a8eac35cbbb9ea30040b8c48ba310d9}010009000003bb00000006001c00000000000400000003010800050000000b0200000000050000000c0235008a08040000002e0118001c000000fb021000070000000000bc02000000000102022253797374656d00008a08000023cf0000c853110070838239501b1c000c020000040000002d0100001c000000fb02c4ff0000000000009001000000000440001254696d6573204e657720526f6d616e0000000000000000000000000000000000040000002d0101000400000002010100050000000902000000020d000000320a3600ffff01000400000000007f08350020ea1b00030000001e0007000000fc020000aca899000000040000002d01020008000000fa02050000000000ffffff00040000002d0103000e00000024030500ffffffffffff32007e0832007e08ffffffffffff08000000fa0200000000000000000000040000002d01040007000000fc020000ffffff000000040000002d010500040000002701ffff040000002d010000030000000000}}"
                tmpRTF.SelectedRtf = r
        End Select

    End Sub

    Private Sub HLYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HLYellow.Click
        ' Highlight menu items set the selection background through GetCurrentRTF. HLNone removes
        ' the background with ClearBackColor.
        GetCurrentRTF().SelectionBackColor = Color.FromArgb(255, 255, 0)
    End Sub

    Private Sub HLGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HLGreen.Click
        GetCurrentRTF().SelectionBackColor = Color.FromArgb(204, 255, 153)
    End Sub

    Private Sub HLPink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HLPink.Click
        GetCurrentRTF().SelectionBackColor = Color.FromArgb(255, 189, 227)
    End Sub

    Private Sub HLBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HLBlue.Click
        GetCurrentRTF().SelectionBackColor = Color.FromArgb(203, 255, 255)
    End Sub

    Private Sub HLNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HLNone.Click
        GetCurrentRTF().ClearBackColor()
    End Sub

    ''' <summary>
    ''' The highlight items are owner-drawn. The four colour swatches measure 16 by 60 and the
    ''' "(None)" item 20 by 60.
    ''' </summary>
    Private Sub HLYellow_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLYellow.MeasureItem
        ' Set the height of the current item.
        e.ItemHeight = 16
        e.ItemWidth = 60
    End Sub

    Private Sub HLYellow_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLYellow.DrawItem
        ' Each swatch is drawn at fixed coordinates instead of e.Bounds: yellow at y = 1, then
        ' green 18, pink 35, blue 52 and "(None)" 69, each 68 by 14 and about 17 apart.
        Using b As New SolidBrush(Color.FromArgb(255, 255, 0))
            e.Graphics.FillRectangle(b, New RectangleF(1, 1, 68, 14))
        End Using
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(1, 1, 68, 14))
    End Sub

    Private Sub HLGreen_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLGreen.MeasureItem
        ' Set the height of the current item.
        e.ItemHeight = 16
        e.ItemWidth = 60
    End Sub

    Private Sub HLGreen_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLGreen.DrawItem
        Using b As New SolidBrush(Color.FromArgb(204, 255, 153))
            e.Graphics.FillRectangle(b, New RectangleF(1, 18, 68, 14))
        End Using
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(1, 18, 68, 14))
    End Sub

    Private Sub HLPink_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLPink.MeasureItem
        ' Set the height of the current item.
        e.ItemHeight = 16
        e.ItemWidth = 60
    End Sub

    Private Sub HLPink_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLPink.DrawItem
        Using b As New SolidBrush(Color.FromArgb(255, 189, 227))
            e.Graphics.FillRectangle(b, New RectangleF(1, 35, 68, 14))
        End Using
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(1, 35, 68, 14))
    End Sub

    Private Sub HLBlue_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLBlue.MeasureItem
        ' Set the height of the current item.
        e.ItemHeight = 16
        e.ItemWidth = 60
    End Sub

    Private Sub HLBlue_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLBlue.DrawItem
        Using b As New SolidBrush(Color.FromArgb(203, 255, 255))
            e.Graphics.FillRectangle(b, New RectangleF(1, 52, 68, 14))
        End Using
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(1, 52, 68, 14))
    End Sub

    Private Sub HLNone_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLNone.MeasureItem
        ' Set the height of the current item.
        e.ItemHeight = 20
        e.ItemWidth = 60
    End Sub

    Private Sub HLNone_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLNone.DrawItem
        ' Draw the text of the MenuItem, in this case its name.
        e.Graphics.DrawString("(None)", Me.Font, System.Drawing.Brushes.Black, New RectangleF(1, 69, 68, 14))
    End Sub

    ''' <summary>
    ''' Gives the highlight handlers the notes box they format, which is always rtfNotes.
    ''' </summary>
    Public Function GetCurrentRTF() As KeyotiRichTextBoxEx
        Return rtfNotes
    End Function
End Class
