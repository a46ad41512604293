Imports System.Data.OleDb

''' <summary>
''' The handlers of the controls no other part handles: the navigation links, the note boxes'
''' toolbars and highlight menu, the lists and buttons of the history, symptom diary,
''' prescriptions, supplements, eye exam, research, appointments and charts panels, and the age.
''' </summary>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Navigation "

    Private Sub LinkAppt_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAppt.LinkClicked
        ShowPanel(pnlAppointments)
    End Sub

    Private Sub LinkDiet_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDiet.LinkClicked
        ShowPanel(pnlDiet)
    End Sub

    Private Sub LinkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkHelp.LinkClicked
        ShowPanel(pnlHelp)
    End Sub

    Private Sub LinkImmune_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkImmune.LinkClicked
        ShowPanel(pnlImmune)
        HighlightContext.Tag = "immune"
    End Sub

    Private Sub LinkOptions_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkOptions.LinkClicked
        ShowPanel(pnlOptions)
    End Sub

    Private Sub LinkPrint_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPrint.LinkClicked
        ShowPanel(pnlPrint)
    End Sub

    Private Sub LinkSpecial_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSpecial.LinkClicked
        ShowPanel(pnlSpecial)
    End Sub

    ''' <summary>
    ''' Change Profile goes back to the sign-in panel and its profile list.
    ''' </summary>
    Private Sub LinkUser_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUser.LinkClicked
        ShowPanel(pnlSignin)
    End Sub

    Private Sub LinkWelcome_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkWelcome.LinkClicked
        ShowPanel(pnlWelcome)
    End Sub

    ''' <summary>
    ''' The contact mail addresses on the Help and Free Book panels open a new message.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked, LinkLabel7.LinkClicked
        Try
            Process.Start("mailto:" & CType(sender, LinkLabel).Text)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Open Mail Link")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The web addresses beside them open in the browser.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked, LinkLabel6.LinkClicked
        Try
            Process.Start(CType(sender, LinkLabel).Text)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Open Web Link")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Note Toolbars and Highlighting "

    ''' <summary>
    ''' One handler for every note toolbar, as ExtraNotes formats its own box. Each toolbar shares
    ''' its parent with the one note box it formats, and a button's Tag names what it does.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick, ToolBar2.ButtonClick, ToolBar3.ButtonClick, ToolBar4.ButtonClick, ToolBar5.ButtonClick, ToolBar6.ButtonClick, ToolBar7.ButtonClick, ToolBar8.ButtonClick, ToolBar9.ButtonClick
        Dim i, a As Integer
        Dim rtf As KeyotiRichTextBoxEx = Nothing
        For Each c As Control In CType(sender, ToolBar).Parent.Controls
            If TypeOf c Is KeyotiRichTextBoxEx Then rtf = c
        Next

        ' SelectionFont is Nothing when the selection mixes fonts, so the font at its start is read
        ' and the toggles follow that first character.
        Dim selFont As Font
        If rtf.SelectionFont Is Nothing Then
            i = rtf.SelectionStart
            a = rtf.SelectionLength
            rtf.Select(i, 0)
            selFont = rtf.SelectionFont
            rtf.Select(i, a)
        Else
            selFont = rtf.SelectionFont
        End If

        Select Case e.Button.Tag.ToString
            Case "spell"
                Speller.CheckAsYouType = Not Speller.CheckAsYouType
            Case "font"
                FontPicker.Font = selFont
                FontPicker.ShowColor = True
                FontPicker.ShowEffects = True
                If FontPicker.ShowDialog(Me) = DialogResult.OK Then
                    rtf.SelectionFont = FontPicker.Font
                    rtf.SelectionColor = FontPicker.Color
                End If
            Case "cut"
                rtf.Cut()
            Case "copy"
                rtf.Copy()
            Case "paste"
                rtf.Paste()
            Case "bold"
                rtf.SetSelectionBold(Not selFont.Bold)
            Case "italic"
                rtf.SetSelectionItalic(Not selFont.Italic)
            Case "underline"
                rtf.SetSelectionUnderlined(Not selFont.Underline)
            Case "left"
                rtf.SelectionAlignment = HorizontalAlignment.Left
            Case "center"
                rtf.SelectionAlignment = HorizontalAlignment.Center
            Case "right"
                rtf.SelectionAlignment = HorizontalAlignment.Right
            Case "ul"
                rtf.SelectionBullet = Not rtf.SelectionBullet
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
                ' The selection is replaced by a picture drawn as a horizontal rule.
                rtf.SelectedRtf = myRTF
            Case "popout"
                ' Only the research toolbar has it: the selected topic's notes open in ExtraNotes,
                ' which reads and writes them in hdResearch, so they are stored first and shown
                ' again afterwards.
                If cbResearchTitle.SelectedIndex <> -1 Then
                    Dim topic As ResearchItem = cbResearchTitle.SelectedItem
                    SaveResearch()
                    Dim f As New ExtraNotes(topic.ID, UserID)
                    f.ShowDialog(Me)
                    rtfResearch.Rtf = StoredNotes("hdResearch", topic.ID)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The highlight menu drops down from every toolbar. The links of the panels with a toolbar set
    ''' its Tag, which names the note box it colours.
    ''' </summary>
    Private Function HighlightBox() As KeyotiRichTextBoxEx
        Select Case HighlightContext.Tag
            Case "insurance"
                Return rtfInsurance
            Case "doctor"
                Return rtfDocNotes
            Case "contacts"
                Return rtfContacts
            Case "history"
                Return rtfHistory
            Case "galsalia"
                Return rtfGalsaLia
            Case "recommend"
                Return rtfRecommend
            Case "eyeexam"
                Return rtfEye
            Case "research"
                Return rtfResearch
            Case "immune"
                Return rtfImmune
        End Select
    End Function

    ''' <summary>
    ''' The colour of each highlight item, which its swatch shows too.
    ''' </summary>
    Private Function HighlightColor(ByVal item As Object) As Color
        If item Is HLYellow Then Return Color.FromArgb(255, 255, 0)
        If item Is HLGreen Then Return Color.FromArgb(204, 255, 153)
        If item Is HLPink Then Return Color.FromArgb(255, 189, 227)
        Return Color.FromArgb(203, 255, 255)
    End Function

    Private Sub HLYellow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HLYellow.Click, HLGreen.Click, HLPink.Click, HLBlue.Click
        HighlightBox().SelectionBackColor = HighlightColor(sender)
    End Sub

    Private Sub HLNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HLNone.Click
        HighlightBox().ClearBackColor()
    End Sub

    Private Sub HLYellow_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLYellow.MeasureItem, HLGreen.MeasureItem, HLPink.MeasureItem, HLBlue.MeasureItem
        e.ItemHeight = 16
        e.ItemWidth = 60
    End Sub

    Private Sub HLYellow_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLYellow.DrawItem, HLGreen.DrawItem, HLPink.DrawItem, HLBlue.DrawItem
        Using b As New SolidBrush(HighlightColor(sender))
            e.Graphics.FillRectangle(b, New Rectangle(e.Bounds.Left + 1, e.Bounds.Top + 1, 68, 14))
        End Using
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(e.Bounds.Left + 1, e.Bounds.Top + 1, 68, 14))
    End Sub

    ''' <summary>
    ''' The None item is taller than the swatches and shows its name.
    ''' </summary>
    Private Sub HLNone_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles HLNone.MeasureItem
        e.ItemHeight = 20
        e.ItemWidth = 60
    End Sub

    Private Sub HLNone_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles HLNone.DrawItem
        e.Graphics.DrawString("(None)", Me.Font, Brushes.Black, New RectangleF(e.Bounds.Left + 1, e.Bounds.Top + 1, 68, 14))
    End Sub

#End Region

#Region " History, Symptom Diary, Eye Exams and Research "

    ''' <summary>
    ''' The notes stored in row id of table for this profile, or an empty string.
    ''' </summary>
    Private Function StoredNotes(ByVal table As String, ByVal id As Integer) As String
        Dim db As New SysDB
        Dim r As OleDbDataReader = db.GetParamReader("select notes from " & table & " where id = ? and userid = ?", id, UserID)
        StoredNotes = ""
        If r.Read Then StoredNotes = r("notes").ToString
        r.Close()
        db.CloseConnection()
    End Function

    ''' <summary>
    ''' Stores notes as the notes of row id of table for this profile.
    ''' </summary>
    Private Sub StoreNotes(ByVal table As String, ByVal id As Integer, ByVal notes As String)
        Dim db As New SysDB
        db.ExecuteParams("update " & table & " set notes = ? where id = ? and userid = ?", notes, id, UserID)
        db.CloseConnection()
    End Sub

    ''' <summary>
    ''' AddCondition stores the new condition (type V) or allergy (type A). It is then listed and
    ''' selected, and the list's handler shows its notes.
    ''' </summary>
    Private Sub btnAddCondition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddCondition.Click, btnAddAllergy.Click
        Try
            Dim lb As ListBox = lbConditions
            Dim t As String = "V"
            If sender Is btnAddAllergy Then
                lb = lbAllergies
                t = "A"
            End If
            ' Focus saves the other list's notes and clears its selection, as a click there does.
            lb.Focus()
            Dim f As New AddCondition(t)
            f.UserID = UserID
            If f.ShowDialog(Me) = DialogResult.OK Then
                lb.SelectedIndex = lb.Items.Add(New KnownCondition(f.NewID, f.NewItem, t, ""))
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Add Known Condition")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnRemoveCondition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveCondition.Click
        lbConditions.Focus()
        Try
            If lbConditions.SelectedIndex <> -1 Then
                If MessageBox.Show("Are you sure you want to remove this item?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Dim kc As KnownCondition = lbConditions.SelectedItem
                    Dim db As New SysDB
                    db.ExecuteParams("delete from hdConditions where id = ? and userid = ?", kc.ID, UserID)
                    db.ExecuteParams("delete from hdScans where refid = ? and userid = ? and type = 'conditions'", kc.ID, UserID)
                    db.CloseConnection()
                    ' As for an allergy, the removed condition's notes are not saved back.
                    ConditionDeleting = True
                    lbConditions.Items.RemoveAt(lbConditions.SelectedIndex)
                    rtfHistory.Clear()
                End If
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Known Condition")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the dated entry s from its dialog in table and lists and selects it, as
    ''' btnNewRecommend_Click does: only the first entry takes the notes already in the editor.
    ''' </summary>
    Private Sub AddNotesEntry(ByVal table As String, ByVal combo As ComboBox, ByVal rtf As KeyotiRichTextBoxEx, ByVal s As Symptom)
        Dim notes As String = Nothing
        If combo.Items.Count = 0 Then notes = rtf.Rtf
        Dim db As New SysDB
        db.ExecuteParams("insert into " & table & "(title, datestamp, userid, notes) values(?, ?, ?, ?)", s.Title, s.DateStamp, UserID, notes)
        db.Reopen()
        Dim r As OleDbDataReader = db.GetParamReader("select id from " & table & " where userid = ? order by id desc", UserID)
        r.Read()
        combo.SelectedIndex = combo.Items.Add(New Symptom(Convert.ToInt32(r("id")), s.Title, s.DateStamp, notes))
        r.Close()
        db.CloseConnection()
    End Sub

    ''' <summary>
    ''' Removes the entry selected in combo from table, with its scans of scantype, and selects a
    ''' neighbour, as btnRemoveRecommend_Click does. lastindex, the entry the editor shows, is set
    ''' to -1 first, so its notes are not saved back.
    ''' </summary>
    Private Sub RemoveNotesEntry(ByVal table As String, ByVal scantype As String, ByVal combo As ComboBox, ByVal rtf As KeyotiRichTextBoxEx, ByRef lastindex As Integer)
        If combo.SelectedIndex <> -1 Then
            If MessageBox.Show("Are you sure you want to remove this item?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Dim i As Integer = combo.SelectedIndex
                Dim db As New SysDB
                db.ExecuteParams("delete from " & table & " where id = ? and userid = ?", combo.SelectedItem.ID, UserID)
                db.ExecuteParams("delete from hdScans where refid = ? and userid = ? and type = ?", combo.SelectedItem.ID, UserID, scantype)
                db.CloseConnection()
                lastindex = -1
                combo.Items.RemoveAt(i)
                If combo.Items.Count > 0 Then
                    combo.SelectedIndex = Math.Min(i, combo.Items.Count - 1)
                Else
                    rtf.Rtf = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' As ChangeRecommend: the editor's notes go back to the entry it showed, the one at lastindex,
    ''' then the entry selected in combo is shown and lastindex follows the selection.
    ''' </summary>
    Private Sub ChangeNotesEntry(ByVal table As String, ByVal combo As ComboBox, ByVal rtf As KeyotiRichTextBoxEx, ByRef lastindex As Integer)
        If lastindex >= 0 Then StoreNotes(table, combo.Items(lastindex).ID, rtf.Rtf)
        If combo.SelectedIndex <> -1 Then rtf.Rtf = StoredNotes(table, combo.SelectedItem.ID)
        lastindex = combo.SelectedIndex
    End Sub

    Private Sub cbSymptoms_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymptoms.SelectedIndexChanged
        Try
            ChangeNotesEntry("hdSymptoms", cbSymptoms, rtfGalsaLia, LastSymptomIndex)
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Change GalsaLia! Index")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim f As New AddNewSymptom
            f.mytitle = ""
            f.mydate = DateTime.Now
            If f.ShowDialog(Me) = DialogResult.OK Then AddNotesEntry("hdSymptoms", cbSymptoms, rtfGalsaLia, f.s)
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Add GalsaLia! Entry")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            RemoveNotesEntry("hdSymptoms", "galsalia", cbSymptoms, rtfGalsaLia, LastSymptomIndex)
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove GalsaLia! Entry")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Rename and Remove act on the selected exam, so they are enabled while one is selected.
    ''' </summary>
    Private Sub cbEyeExamDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEyeExamDate.SelectedIndexChanged
        Try
            ChangeNotesEntry("hdOptometry", cbEyeExamDate, rtfEye, LastEyeExamIndex)
            btnRenameEyeExam.Enabled = LastEyeExamIndex <> -1
            btnRemoveEyeExam.Enabled = LastEyeExamIndex <> -1
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Change Eye Exam Index")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnNewEyeExam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewEyeExam.Click
        Try
            Dim f As New AddNewEyeExam
            f.mytitle = ""
            f.mydate = DateTime.Now
            If f.ShowDialog(Me) = DialogResult.OK Then AddNotesEntry("hdOptometry", cbEyeExamDate, rtfEye, f.s)
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Add Eye Exam")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnRemoveEyeExam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveEyeExam.Click
        Try
            RemoveNotesEntry("hdOptometry", "eyeexam", cbEyeExamDate, rtfEye, LastEyeExamIndex)
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Eye Exam")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Rename and Remove act on the selected topic, so they are enabled while one is selected.
    ''' </summary>
    Private Sub cbResearchTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbResearchTitle.SelectedIndexChanged
        Try
            ChangeNotesEntry("hdResearch", cbResearchTitle, rtfResearch, LastResearchTopic)
            btnRenameTopic.Enabled = LastResearchTopic <> -1
            btnRemoveTopic.Enabled = LastResearchTopic <> -1
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Change Research Topic")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' As a new recommendation, only the first topic takes the notes already in the editor.
    ''' </summary>
    Private Sub btnNewTopic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewTopic.Click
        Try
            Dim f As New TopicEdit
            f.Topic = ""
            f.TopicNew = True
            f.UserID = UserID
            If f.ShowDialog(Me) = DialogResult.OK Then
                Dim notes As String = Nothing
                If cbResearchTitle.Items.Count = 0 Then notes = rtfResearch.Rtf
                Dim db As New SysDB
                db.ExecuteParams("insert into hdResearch(title, userid, notes) values(?, ?, ?)", f.Topic, UserID, notes)
                db.Reopen()
                Dim r As OleDbDataReader = db.GetParamReader("select id from hdResearch where userid = ? order by id desc", UserID)
                r.Read()
                cbResearchTitle.SelectedIndex = cbResearchTitle.Items.Add(New ResearchItem(Convert.ToInt32(r("id")), f.Topic))
                r.Close()
                db.CloseConnection()
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "New Research Topic")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnRenameTopic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRenameTopic.Click
        Try
            If cbResearchTitle.SelectedIndex <> -1 Then
                Dim topic As ResearchItem = cbResearchTitle.SelectedItem
                Dim f As New TopicEdit
                f.Topic = topic.Title
                f.TopicID = topic.ID
                f.TopicNew = False
                f.UserID = UserID
                If f.ShowDialog(Me) = DialogResult.OK Then
                    Dim db As New SysDB
                    db.ExecuteParams("update hdResearch set title = ? where id = ? and userid = ?", f.Topic, topic.ID, UserID)
                    db.CloseConnection()
                    topic.Title = f.Topic
                    ' Putting the item back in its slot makes the combo box show the new title.
                    cbResearchTitle.Items(cbResearchTitle.SelectedIndex) = topic
                End If
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Rename Research Topic")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnRemoveTopic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveTopic.Click
        Try
            RemoveNotesEntry("hdResearch", "research", cbResearchTitle, rtfResearch, LastResearchTopic)
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Research Topic")
            myerror.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Prescriptions and Supplements "

    ''' <summary>
    ''' As for the doctor list, a click and a selection change both save the prescription shown
    ''' and show the selected one; changingtext skips the one raised by a name edit.
    ''' </summary>
    Private Sub lbPrescriptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbPrescriptions.Click, lbPrescriptions.SelectedIndexChanged
        If Not changingtext Then
            ShowPresc(lbPrescriptions.SelectedItem)
        End If
        changingtext = False
    End Sub

    ''' <summary>
    ''' The new row starts with a placeholder name for the user to overwrite, as a new doctor does.
    ''' </summary>
    Private Sub btnNewPrescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewPrescription.Click
        Try
            Dim db As New SysDB
            db.ExecuteParams("insert into hdPrescriptions(drugname, unit, [current], userid) values(?, ?, ?, ?)", "[Prescription Name]", 1, False, UserID)
            db.Reopen()
            Dim r As OleDbDataReader = db.GetParamReader("select id from hdPrescriptions where userid = ? order by id desc", UserID)
            r.Read()
            lbPrescriptions.SelectedIndex = lbPrescriptions.Items.Add(New Prescription(Convert.ToInt32(r("id")), "[Prescription Name]", "", "", "", "", 1, "", False, ""))
            r.Close()
            db.CloseConnection()
            txtPrescName.Focus()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Add Prescription")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' LastPrescIndex goes to -1 before the removal, so the fields are not saved back to it.
    ''' </summary>
    Private Sub btnRemovePrescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemovePrescription.Click
        Try
            If lbPrescriptions.SelectedIndex <> -1 Then
                If MessageBox.Show("Are you sure you want to remove this prescription?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Dim p As Prescription = lbPrescriptions.SelectedItem
                    Dim db As New SysDB
                    db.ExecuteParams("delete from hdPrescriptions where id = ? and userid = ?", p.ID, UserID)
                    db.ExecuteParams("delete from hdScans where refid = ? and userid = ? and type = 'prescriptions'", p.ID, UserID)
                    db.CloseConnection()
                    LastPrescIndex = -1
                    lbPrescriptions.Items.Remove(p)
                    ShowPresc(Nothing)
                End If
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Prescription")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub lbSupplements_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbSupplements.Click, lbSupplements.SelectedIndexChanged
        If Not changingtext Then
            ShowSupp(lbSupplements.SelectedItem)
        End If
        changingtext = False
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim db As New SysDB
            db.ExecuteParams("insert into hdSupplements(vitamin, frequency, [current], userid) values(?, ?, ?, ?)", "[Supplement Name]", 1, False, UserID)
            db.Reopen()
            Dim r As OleDbDataReader = db.GetParamReader("select id from hdSupplements where userid = ? order by id desc", UserID)
            r.Read()
            lbSupplements.SelectedIndex = lbSupplements.Items.Add(New Supplement(Convert.ToInt32(r("id")), "[Supplement Name]", "", 1, "", False))
            r.Close()
            db.CloseConnection()
            txtSuppName.Focus()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Add Supplement")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Try
            If lbSupplements.SelectedIndex <> -1 Then
                If MessageBox.Show("Are you sure you want to remove this supplement?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Dim s As Supplement = lbSupplements.SelectedItem
                    Dim db As New SysDB
                    db.ExecuteParams("delete from hdSupplements where id = ? and userid = ?", s.ID, UserID)
                    db.ExecuteParams("delete from hdScans where refid = ? and userid = ? and type = 'supplements'", s.ID, UserID)
                    db.CloseConnection()
                    LastSuppIndex = -1
                    lbSupplements.Items.Remove(s)
                    ShowSupp(Nothing)
                End If
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Supplement")
            myerror.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Appointments, Charts and Age "

    ''' <summary>
    ''' A double-click edits the appointment through the Edit button.
    ''' </summary>
    Private Sub lvAppointments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvAppointments.DoubleClick
        If lvAppointments.SelectedIndices.Count > 0 Then
            btnEditAppt.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' As btnPrintPainData_Click: PrintBPData prints the readings from the first chosen day to the
    ''' end of the last.
    ''' </summary>
    Private Sub btnPrintBPressure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintBPressure.Click
        Dim frm As New PrintChartData
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dtPainData1 = frm.datefrom
            dtPainData2 = frm.dateto.AddDays(1)
            If dlgPrint.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                PrintTodayDoc.PrinterSettings = dlgPrint.PrinterSettings
                PrintTodayDoc.DocumentName = "GalsaLia Blood Pressure Data"
                PrintTodayDoc.Print()
            End If
        End If
    End Sub

    Private Sub btnViewFatigue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewFatigue.Click
        Dim frm As New FatigueChart
        frm.UserID = UserID
        frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        frm.ShowDialog(Me)
    End Sub

    Private Sub btnEditFatigue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFatigue.Click
        Try
            If lvFatigue.SelectedItems.Count > 0 Then
                Dim f As New AddFatigue
                f.UserID = UserID
                f.Updating = True
                f.fl = lvFatigue.SelectedItems(0).Tag
                f.ShowDialog(Me)
                LoadFatigueChart()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Edit Fatigue")
            w.ShowDialog()
        End Try
    End Sub

    Private Sub btnRemoveFatigue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFatigue.Click
        Try
            If lvFatigue.SelectedIndices.Count > 0 Then
                Dim Message As String = "Are you sure you want to remove this item?"
                If lvFatigue.SelectedIndices.Count > 1 Then Message = "Are you sure you want to remove these items?"
                If MessageBox.Show(Message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Dim db As New SysDB
                    For Each lvItem As ListViewItem In lvFatigue.SelectedItems
                        Dim item As EstrogenClass = lvItem.Tag
                        db.ExecuteParams("delete from hdFatigue where id = ? and userid = ?", item.ID, UserID)
                        lvFatigue.Items.Remove(lvItem)
                    Next
                    db.CloseConnection()
                End If
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Remove Fatigue")
            w.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The age in whole years, as the personal printout counts it: one less while this year's
    ''' birthday is still to come, and never below zero.
    ''' </summary>
    Private Sub dtBirthDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBirthDate.ValueChanged
        Dim age As Integer = DateDiff(DateInterval.Year, dtBirthDate.Value, DateTime.Now)
        If DateTime.Now < dtBirthDate.Value.AddYears(age) Then age = age - 1
        If age < 0 Then age = 0
        LabelAge.Text = age.ToString
    End Sub

#End Region

End Class
