' Handles profile switching on the main window and the edit, add and remove actions for several
' health-record lists: conditions and allergies, weight, blood pressure, blood glucose and dated
' recommendations. Most actions read the selected list entry, whose item object or Tag carries the
' record ID, and build SQL for a SysDB connection filtered by the shared UserID field. They then
' either remove the row from the list or open a dialog and reload the matching chart. Profile
' selection is what assigns UserID, so it comes before any record action touches a profile. Inline
' list editing and recommendation switching pass state between paired methods through shared
' fields such as CurrentlbItem, LastRecommendIndex and RecommendDeleting.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Keyoti.RapidSpell

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " SysLog Functions "

    Private Sub btnRemoveAllergy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveAllergy.Click
        ' Focus is moved to the list first, so that an open inline editor inside it can lose focus
        ' and save through lbEditor_Leave before the item is deleted.
        lbAllergies.Focus()

        Try

            If lbAllergies.SelectedIndex <> -1 Then
                Dim r As DialogResult
                r = MessageBox.Show("Are you sure you want to remove this item?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If r = DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim kc As KnownCondition
                    kc = lbAllergies.SelectedItem
                    Dim q As String
                    ' The condition row and its scans are both keyed by the KnownCondition ID. The
                    ' scans are further narrowed by the 'allergies' type, so scans attached to
                    ' other record kinds with the same refid stay.
                    q = "delete from hdConditions where id = " & kc.ID & " and userid = " & UserID
                    db.Execute(q)

                    q = "delete from hdScans where refid = " & kc.ID.ToString() & " and userid = " & UserID & " and type = 'allergies'"
                    db.Execute(q)
                    db.CloseConnection()

                    ' Raised before RemoveAt, because removing the selected entry can change the
                    ' list's selection and raise its selection events while the row is being
                    ' deleted.
                    AllergyDeleting = True

                    lbAllergies.Items.RemoveAt(lbAllergies.SelectedIndex)

                    ' The history view is emptied because it may still show text for the entry
                    ' that was just removed.
                    rtfHistory.Clear()
                End If
            End If

        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Known Allergy")
            myerror.ShowDialog()
        End Try

    End Sub

    Private Sub btnViewWeightChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewWeightChart.Click
        Dim w As New Weight
        w.UserID = UserID
        w.StartPosition = FormStartPosition.CenterParent
        ' The chart form is modal and receives only UserID. It reads nothing from lvWeight.
        w.ShowDialog(Me)
    End Sub

    Private Sub btnAddWeightItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddWeightItem.Click
        Dim awfrm As New AddWeight
        awfrm.UserID = UserID
        awfrm.ShowDialog(Me)
        ' The chart is reloaded after the dialog closes whatever the result was, so a cancelled
        ' add simply redraws the same data.
        LoadWeightChart()
    End Sub

    Private Sub btnRemoveWeightItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveWeightItem.Click
        Try
            If lvWeight.SelectedIndices.Count > 0 Then
                Dim prompttext As String
                ' The prompt wording follows the selection count. One row gets the singular
                ' message and two or more get the plural.
                If lvWeight.SelectedIndices.Count = 1 Then
                    prompttext = "Are you sure you want to remove this item?"
                Else
                    prompttext = "Are you sure you want to remove these items?"
                End If

                Dim r As DialogResult
                r = MessageBox.Show(prompttext, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If r = DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim li As ListViewItem
                    Dim q As String
                    ' Each row's Tag holds the WeightClass whose ID keys the delete. Rows are
                    ' removed from the view one by one right after their own delete, so if a
                    ' delete throws, rows already handled are gone and the rest stay listed.
                    For Each li In lvWeight.SelectedItems  'delete off server
                        Dim item As WeightClass
                        item = li.Tag
                        q = "delete from hdWeight where id = " & item.ID.ToString() & " and userid = " & UserID
                        db.Execute(q)
                        lvWeight.Items.Remove(li) 'delete from listview
                    Next
                    db.CloseConnection()
                End If
            End If

        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Weight")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnEditWeightItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditWeightItem.Click
        Try
            If lvWeight.SelectedItems.Count > 0 Then
                Dim w As New AddWeight
                w.UserID = UserID
                w.Updating = True
                Dim li As ListViewItem
                ' Only the first selected row is edited, even when several are selected.
                li = lvWeight.SelectedItems.Item(0)
                Dim wc As WeightClass
                wc = li.Tag
                ' The dialog gets the WeightClass object from the row's Tag together with Updating
                ' = True. LoadWeightChart then rebuilds the view from the stored data afterwards.
                w.w = wc
                w.ShowDialog(Me)
                LoadWeightChart()
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Edit Weight")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnBrowsePhoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowsePhoto.Click
        SelectUserImage()
    End Sub

    Private Sub cbUserName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUserName.SelectedIndexChanged
        Try
            ' Everything shown for the previous profile is unloaded first, so the form is left
            ' empty if the selection is cleared or the lookup below fails.
            UnloadAll()
            If cbUserName.SelectedIndex <> -1 Then
                Dim db As New SysDB
                Dim r As OleDb.OleDbDataReader
                Dim q As String
                Dim username As String
                username = ""
                ' "<New Profile>" is a placeholder entry in the combo, not a real user. While the
                ' shared loading flag is True, the entry falls through and is treated as an
                ' ordinary user name.
                If cbUserName.SelectedItem.ToString() = "<New Profile>" And loading = False Then
                    Dim s As Boolean = True
                    s = True
                    If s Then
                        Dim newf As New UserForm
                        If newf.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            ' Adding the new name and selecting it raises this handler again, and
                            ' that second pass loads the new profile. The Return below ends the
                            ' current pass so it does not also try to load "<New Profile>".
                            cbUserName.SelectedIndex = cbUserName.Items.Add(newf.NewUserName)
                        End If
                    Else
                        Dim up As New Upgrade
                        up.ShowDialog(Me)
                        cbUserName.SelectedIndex = -1
                    End If
                    btnSelectPhotoSignin.Focus()
                    Return
                Else
                    username = cbUserName.SelectedItem.ToString()
                End If

                If username <> "" Then
                    ' Single quotes are doubled so that a name such as O'Neil stays inside the SQL
                    ' string literal.
                    q = "select userid from hdUsers where username = '" & username.Replace("'", "''") & "'"
                    r = db.GetReader(q)
                    r.Read()
                    ' UserID is assigned here, before anything else in the handler. The photo
                    ' query below and every delete and update in this class filter by it.
                    UserID = Convert.ToInt32(r.Item("userid"))
                    r.Close()

                    Dim img As String
                    q = "select photo from hdPersonal where userid = " & UserID
                    r = db.GetReader(q)
                    If r.Read Then
                        'load photo if found
                        img = r.Item("photo").ToString()
                        If img <> "" And File.Exists(WorkingFolder + "\" + img) Then

                            Dim i As New System.Drawing.Bitmap(WorkingFolder + "/" + img)
                            Dim thumb As System.Drawing.Bitmap
                            ' The thumbnail keeps the photo's aspect ratio at the picture box's
                            ' current height. For example, an 800×600 photo with a 200-pixel box
                            ' gives a width of CInt(1.333×200) = 267.
                            thumb = New System.Drawing.Bitmap(CInt((i.Width / i.Height) * (pbSignin.Height)), (pbSignin.Height))
                            Dim mygdi As System.Drawing.Graphics
                            mygdi = Graphics.FromImage(thumb)
                            pbSignin.Width = thumb.Width
                            mygdi.InterpolationMode = InterpolationMode.HighQualityBicubic
                            mygdi.DrawImage(i, 0, 0, thumb.Width + 1, thumb.Height + 1)
                            mygdi.Dispose()
                            pbSignin.Image = thumb
                            ' This centres the picture box horizontally in GroupBox3. A 400-pixel
                            ' group with a 267-pixel thumbnail gives 133/2 = 66.5, which is
                            ' rounded when assigned to the integer Left.
                            pbSignin.Left = ((GroupBox3.Width - pbSignin.Width) / 2)
                            i.Dispose()
                        Else
                            ' The value 168 matches the width LoadDefaultImage produces for a
                            ' height of 200 (0.84×200), so the placeholder image is centred the
                            ' same way a photo is.
                            LoadDefaultImage(pbSignin, 200, ((GroupBox3.Width - 168) / 2))
                        End If
                    Else
                        LoadDefaultImage(pbSignin, 200, ((GroupBox3.Width - 168) / 2))
                    End If
                    r.Close()

                    db.CloseConnection()

                    btnSelectPhotoSignin.Enabled = True
                    btnScanPhotoSignin.Enabled = True

                    ' Profile data and settings are loaded only after the connection is closed and
                    ' UserID is set. The colour scheme is then applied from the freshly loaded
                    ' settings.
                    LoadAll()

                    settings.LoadSettings()
                    ChangeColorScheme(settings.ColorScheme)
                Else
                    ' An empty user name clears the selection, which raises this handler once more
                    ' with SelectedIndex -1. That pass only unloads the form and moves focus.
                    cbUserName.SelectedIndex = -1
                End If

            End If
            btnSelectPhotoSignin.Focus()

        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Change Profile")
            myerror.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Functions "

    ''' <summary>
    ''' Applies one font to all eight rich-text panes, so they stay visually consistent whenever the
    ''' font changes.
    ''' </summary>
    Private Sub SetRTFFont(ByVal fnt As System.Drawing.Font)
        rtfInsurance.Font = fnt
        rtfDocNotes.Font = fnt
        rtfContacts.Font = fnt
        rtfHistory.Font = fnt
        rtfGalsaLia.Font = fnt
        rtfRecommend.Font = fnt
        rtfEye.Font = fnt
        rtfResearch.Font = fnt
    End Sub

    ''' <summary>
    ''' Sizes the picture box to height h and a width of 0.84×h, for example 168 for h = 200. It
    ''' places the box at left l and fills it with the bundled nopic resource scaled to that size.
    ''' btnNoPhoto is disabled because no user photo is shown.
    ''' </summary>
    Private Sub LoadDefaultImage(ByVal pb As PictureBox, ByVal h As Integer, ByVal l As Integer)
        Try
            pb.Height = h
            pb.Width = (0.84 * h)
            pb.Left = l
            Dim thumb As System.Drawing.Bitmap
            thumb = New System.Drawing.Bitmap(pb.Width, pb.Height)
            Dim mygdi As System.Drawing.Graphics
            mygdi = Graphics.FromImage(thumb)
            mygdi.DrawImage(My.Resources.nopic, 0, 0, thumb.Width, thumb.Height)
            mygdi.Dispose()
            pb.Image = thumb
            btnNoPhoto.Enabled = False
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Default Image")
            myerror.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Right Click Edit Functions "

    Private Sub btnEditCondition_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditCondition.Click
        lbConditions.Focus()
        EditlbEditor(lbConditions)
    End Sub

    Private Sub lbConditions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbConditions.DoubleClick
        EditlbEditor(lbConditions)
    End Sub

    ''' <summary>
    ''' Enter commits the inline edit. Leaving the editor commits it as well (see lbEditor_Leave),
    ''' so either path ends editing.
    ''' </summary>
    Private Sub lbEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbEditor.KeyDown
        If e.KeyCode = Keys.Enter Then
            SavelbEditor(CurrentlbEditCtrl)
        End If
    End Sub

    Private Sub lbEditor_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbEditor.Leave
        SavelbEditor(CurrentlbEditCtrl)
    End Sub

    ''' <summary>
    ''' Overlays the shared lbEditor text box on the selected entry's rectangle by adding it as a
    ''' child of the list. It records the list and index in CurrentlbEditCtrl and CurrentlbItem for
    ''' SavelbEditor to use. Nothing happens when no entry is selected.
    ''' </summary>
    Private Sub EditlbEditor(ByVal ctrl As ListBox)
        Try
            If ctrl.SelectedIndex <> -1 Then
                Dim r As Rectangle
                r = ctrl.GetItemRectangle(ctrl.SelectedIndex)
                CurrentlbEditCtrl = ctrl
                CurrentlbItem = ctrl.SelectedIndex
                ctrl.Controls.Add(lbEditor)
                lbEditor.Location = New Point(r.Left, r.Top)
                lbEditor.Size = New Size(r.Right - r.Left, r.Bottom - r.Top)
                lbEditor.Text = ctrl.SelectedItem.ToString()
                lbEditor.Visible = True
                lbEditor.Enabled = True

                ' All the text is selected and focus is given to the editor, so typing replaces
                ' the old text at once.
                lbEditor.SelectAll()
                lbEditor.Focus()
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Label Editor")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub SavelbEditor(ByVal ctrl As ListBox)
        Try
            ' CurrentlbItem is -1 when no edit is active. Enter followed by Leave therefore saves
            ' only once, because the first save resets it.
            If CurrentlbItem >= 0 Then
                Dim db As New SysDB
                Dim q As String
                q = ""
                Select Case ctrl.Name
                    Case "lbConditions"
                        ' The row is matched by user, type ('V' for conditions, 'A' for allergies)
                        ' and the old text, not by ID. If a user had two conditions both named
                        ' "Asthma", renaming one updates both rows in the database.
                        q = "update hdConditions set condition = '" & lbEditor.Text.Replace("'", "''") & "' where userid = " & UserID & " and type = 'V' and condition = '" & ctrl.Items(CurrentlbItem).ToString().Replace("'", "''") & "'"
                    Case "lbAllergies"
                        q = "update hdConditions set condition = '" & lbEditor.Text.Replace("'", "''") & "' where userid = " & UserID & " and type = 'A' and condition = '" & ctrl.Items(CurrentlbItem).ToString().Replace("'", "''") & "'"
                End Select
                ' A list whose Name matches neither case produces no SQL. The in-memory item is
                ' still renamed below.
                If q <> "" Then
                    db.Execute(q)
                End If
                CurrentlbEditCtrl = Nothing

                Dim kc As KnownCondition
                kc = ctrl.Items(CurrentlbItem)
                kc.Condition = lbEditor.Text
                ' Writing the item back into Items(index) makes the ListBox redisplay it with the
                ' new text.
                ctrl.Items(CurrentlbItem) = kc
                CurrentlbItem = -1
                ' The editor is detached from the list and hidden so that the next EditlbEditor
                ' call can attach it to either list.
                ctrl.Controls.Remove(lbEditor)
                lbEditor.Text = ""
                lbEditor.Visible = False
                lbEditor.Enabled = False

                db.CloseConnection()
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Save Label Editor")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnEditAllergy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditAllergy.Click
        lbAllergies.Focus()
        EditlbEditor(lbAllergies)
    End Sub

    Private Sub lbAllergies_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbAllergies.DoubleClick
        EditlbEditor(lbAllergies)
    End Sub

#End Region

#Region " Prescription Name Editor"

    ''' <summary>
    ''' Enter renames the selected Prescription only in memory and in the list. No database write
    ''' happens here. It expects an entry to be selected in lbPrescriptions.
    ''' </summary>
    Private Sub txtPrescName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrescName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim p As Prescription
            p = lbPrescriptions.SelectedItem
            p.PrescriptionName = txtPrescName.Text
            lbPrescriptions.Items(lbPrescriptions.SelectedIndex) = p
            ShowPresc(p)
            txtPrescName.SelectAll()
        End If
    End Sub

#End Region

#Region " Supplement Name Editor "

    ''' <summary>
    ''' This is the supplement counterpart of the prescription rename. It updates the in-memory
    ''' Supplement and the list entry on Enter, with no database write.
    ''' </summary>
    Private Sub txtSuppName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuppName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim p As Supplement
            p = lbSupplements.SelectedItem
            p.SupplementName = txtSuppName.Text
            lbSupplements.Items(lbSupplements.SelectedIndex) = p
            ShowSupp(p)
            txtSuppName.SelectAll()
        End If
    End Sub

#End Region

#Region " Weight Tab Edit "

    ''' <summary>
    ''' Double-clicking does the same as btnEditWeightItem, minus the error dialog: the first
    ''' selected row is edited and the chart is reloaded.
    ''' </summary>
    Private Sub lvWeight_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvWeight.DoubleClick
        If lvWeight.SelectedItems.Count > 0 Then
            Dim w As New AddWeight
            w.UserID = UserID
            w.Updating = True
            Dim li As ListViewItem
            li = lvWeight.SelectedItems.Item(0)
            Dim wc As WeightClass
            wc = li.Tag
            w.w = wc
            w.ShowDialog(Me)
            LoadWeightChart()
        End If
    End Sub

#End Region

#Region " Blood Pressure And Glucose Tab "

    Private Sub btnAddBPressure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddBPressure.Click
        Dim addbp As New AddBPressure
        addbp.UserID = UserID
        addbp.ShowDialog(Me)
        LoadBPressureChart()
    End Sub

    ''' <summary>
    ''' Adds a blood glucose reading through the AddBGlucose dialog and then reloads the glucose
    ''' chart.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button29.Click
        Dim addbg As New AddBGlucose
        addbg.UserID = UserID
        addbg.ShowDialog(Me)
        LoadBGlucoseChart()
    End Sub

    Private Sub btnEditBPressure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditBPressure.Click
        If lvBPressure.SelectedItems.Count > 0 Then
            Dim w As New AddBPressure
            w.UserID = UserID
            w.Updating = True
            Dim li As ListViewItem
            li = lvBPressure.SelectedItems.Item(0)
            Dim wc As CBloodPressure
            wc = li.Tag
            w.bp = wc
            w.ShowDialog(Me)
            LoadBPressureChart()
        End If
    End Sub

    ''' <summary>
    ''' Edits the first selected blood glucose row. The CBloodGlucose in its Tag is handed to the
    ''' dialog with Updating = True.
    ''' </summary>
    Private Sub Button27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button27.Click
        If lvBGlucose.SelectedItems.Count > 0 Then
            Dim w As New AddBGlucose
            w.UserID = UserID
            w.Updating = True
            Dim li As ListViewItem
            li = lvBGlucose.SelectedItems.Item(0)
            Dim wc As CBloodGlucose
            wc = li.Tag
            w.bg = wc
            w.ShowDialog(Me)
            LoadBGlucoseChart()
        End If
    End Sub

    Private Sub btnRemoveBPressure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveBPressure.Click
        Try
            If lvBPressure.SelectedIndices.Count > 0 Then
                Dim prompttext As String
                If lvBPressure.SelectedIndices.Count = 1 Then
                    prompttext = "Are you sure you want to remove this item?"
                Else
                    prompttext = "Are you sure you want to remove these items?"
                End If

                Dim r As DialogResult
                r = MessageBox.Show(prompttext, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If r = DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim li As ListViewItem
                    Dim q As String
                    ' Works like the weight removal. Each row's CBloodPressure ID keys a delete in
                    ' hdBloodPressure, and the row leaves the view right after its own delete.
                    For Each li In lvBPressure.SelectedItems  'delete off server
                        Dim item As CBloodPressure
                        item = li.Tag
                        q = "delete from hdBloodPressure where id = " & item.ID.ToString() & " and userid = " & UserID
                        db.Execute(q)
                        lvBPressure.Items.Remove(li) 'delete from listview
                    Next
                    db.CloseConnection()
                End If
            End If

        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Blood Pressure Item")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected blood glucose rows from hdBloodGlucose, following the same
    ''' confirm-then-delete-each-row pattern as blood pressure.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button28.Click
        Try
            If lvBGlucose.SelectedIndices.Count > 0 Then
                Dim prompttext As String
                If lvBGlucose.SelectedIndices.Count = 1 Then
                    prompttext = "Are you sure you want to remove this item?"
                Else
                    prompttext = "Are you sure you want to remove these items?"
                End If

                Dim r As DialogResult
                r = MessageBox.Show(prompttext, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If r = DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim li As ListViewItem
                    Dim q As String
                    For Each li In lvBGlucose.SelectedItems  'delete off server
                        Dim item As CBloodGlucose
                        item = li.Tag
                        q = "delete from hdBloodGlucose where id = " & item.ID.ToString() & " and userid = " & UserID
                        db.Execute(q)
                        lvBGlucose.Items.Remove(li) 'delete from listview
                    Next
                    db.CloseConnection()
                End If
            End If

        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Blood Glucose Item")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub lvBPressure_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvBPressure.DoubleClick
        If lvBPressure.SelectedItems.Count > 0 Then
            Dim w As New AddBPressure
            w.UserID = UserID
            w.Updating = True
            Dim li As ListViewItem
            li = lvBPressure.SelectedItems.Item(0)
            Dim wc As CBloodPressure
            wc = li.Tag
            w.bp = wc
            w.ShowDialog(Me)
            LoadBPressureChart()
        End If
    End Sub

    Private Sub lvBGlucose_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvBGlucose.DoubleClick
        If lvBGlucose.SelectedItems.Count > 0 Then
            Dim w As New AddBGlucose
            w.UserID = UserID
            w.Updating = True
            Dim li As ListViewItem
            li = lvBGlucose.SelectedItems.Item(0)
            Dim wc As CBloodGlucose
            wc = li.Tag
            w.bg = wc
            w.ShowDialog(Me)
            LoadBGlucoseChart()
        End If
    End Sub

    Private Sub btnViewBPressure_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewBPressure.Click
        Dim bp As New BloodPressure
        bp.UserID = UserID
        bp.StartPosition = FormStartPosition.CenterParent
        bp.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens the blood glucose chart form modally, centred on this window, for the current user.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim bp As New BloodGlucose
        bp.UserID = UserID
        bp.StartPosition = FormStartPosition.CenterParent
        bp.ShowDialog(Me)
    End Sub

#End Region

#Region " More Info - Recommend Tab "

    Private Sub cbRecommendDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRecommendDate.SelectedIndexChanged
        ChangeRecommend()
    End Sub

    ''' <summary>
    ''' Before loading the newly selected recommendation's notes, the notes of the previously shown
    ''' one (LastRecommendIndex) are saved, unless a deletion has just happened. LastRecommendIndex
    ''' is then updated and RecommendDeleting is reset, so the next switch saves normally.
    ''' </summary>
    Private Sub ChangeRecommend()
        If cbRecommendDate.SelectedIndex < 0 Then Return
        Try
            Dim r As Recommendation
            r = cbRecommendDate.SelectedItem
            Dim db As New SysDB

            ' Saving is skipped after a delete because LastRecommendIndex still points at the old
            ' position. With items 0 to 2 showing item 2, deleting it selects item 1, and Items(2)
            ' no longer exists.
            If LastRecommendIndex >= 0 And RecommendDeleting = False Then
                SaveRecommend(cbRecommendDate.Items(LastRecommendIndex))
            End If

            Dim q As String
            Dim rec As OleDb.OleDbDataReader
            q = "select notes from hdRecommendations where id = " & r.ID.ToString() & " and userid = " & UserID
            rec = db.GetReader(q)
            ' If no row matches, the pane keeps its previous text.
            If rec.Read Then
                rtfRecommend.Rtf = rec.Item("notes").ToString()
            End If
            rec.Close()
            db.CloseConnection()
            LastRecommendIndex = cbRecommendDate.SelectedIndex
            RecommendDeleting = False
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Change Recommendation Index")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnNewRecommend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewRecommend.Click
        Try
            Dim newrecommend As New AddNewRecommend
            newrecommend.mytitle = ""
            newrecommend.mydate = DateTime.Now
            newrecommend.r = Nothing
            If newrecommend.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim db As New SysDB
                Dim q As String
                Dim ReselectFirstItem As Boolean
                ReselectFirstItem = False
                ' When the list is empty, the text already typed in the pane is stored as the
                ' first recommendation's notes. Later recommendations start with no notes.
                If cbRecommendDate.Items.Count = 0 Then
                    q = "insert into hdRecommendations(title, datestamp, userid, notes) values('" & newrecommend.r.Title.Replace("'", "''") & "', #" & newrecommend.r.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#, " & UserID & ", '" & rtfRecommend.Rtf.Replace("'", "''") & "')"
                Else
                    q = "insert into hdRecommendations(title, datestamp, userid) values('" & newrecommend.r.Title.Replace("'", "''") & "', #" & newrecommend.r.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#, " & UserID & ")"
                End If
                db.Execute(q)
                db.Reopen()
                ' The newest row for this user is read back by descending id to get the ID the
                ' insert produced.
                q = "select * from hdRecommendations where userid = " & UserID & " order by id desc"
                Dim r As OleDb.OleDbDataReader
                r = db.GetReader(q)
                r.Read()

                If cbRecommendDate.Items.Count = 0 Then
                    ReselectFirstItem = True
                End If

                ' Selecting the added entry raises ChangeRecommend. That saves the notes of the
                ' previously shown recommendation and loads the new entry's notes.
                cbRecommendDate.SelectedIndex = cbRecommendDate.Items.Add(New Recommendation(Convert.ToInt32(r.Item("id")), r.Item("title").ToString(), Convert.ToDateTime(r.Item("datestamp"), _ci), r.Item("notes").ToString()))
                r.Close()
                db.CloseConnection()

                ' For an added entry after the first, the pane is cleared so it starts empty. The
                ' first entry keeps the text that was just stored with it.
                If ReselectFirstItem = False Then
                    rtfRecommend.Clear()
                End If
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Add Recommendation")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub btnRemoveRecommend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveRecommend.Click
        Try
            Dim res As DialogResult
            res = MessageBox.Show("Are you sure you want to remove this Recommendation?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            ' The prompt appears even when nothing is selected, and then nothing is deleted.
            If res = DialogResult.Yes And cbRecommendDate.SelectedIndex >= 0 Then

                Dim db As New SysDB
                Dim r As Recommendation
                r = cbRecommendDate.SelectedItem
                Dim i As Integer
                i = cbRecommendDate.SelectedIndex

                Dim q As String
                q = "delete from hdRecommendations where id = " & r.ID.ToString() & " and userid = " & UserID
                db.Execute(q)

                ' Scans attached to the recommendation are removed by refid with type 'recommend'.
                q = "delete from hdScans where refid = " & r.ID & " and userid = " & UserID & " and type = 'recommend'"
                db.Execute(q)
                db.CloseConnection()

                ' Raised before RemoveAt, so the selection changes that follow do not save notes
                ' through the stale LastRecommendIndex.
                RecommendDeleting = True

                cbRecommendDate.Items.RemoveAt(i)

                If cbRecommendDate.Items.Count > 0 Then
                    ' This keeps the selection at the same position. If the removed entry was
                    ' last, the new last entry is selected instead. With 3 entries, removing index
                    ' 2 selects 1, and removing index 0 selects the entry that moved into 0.
                    If i + 1 > cbRecommendDate.Items.Count Then
                        cbRecommendDate.SelectedIndex = i - 1
                    Else
                        cbRecommendDate.SelectedIndex = i
                    End If
                Else
                    rtfRecommend.Rtf = ""
                End If
            End If

        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Remove Recommendation")
            myerror.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Undo for Textbox "

    ''' <summary>
    ''' The menu item's parent context menu reports which control opened it. x is declared without a
    ''' type, so Undo is resolved at run time on either a KeyotiRichTextBoxEx or a TextBox. Any
    ''' other source control makes the TextBox cast throw.
    ''' </summary>
    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mymi As MenuItem = sender
        Dim mycm As ContextMenu = mymi.Parent
        Dim x
        If TypeOf mycm.SourceControl Is KeyotiRichTextBoxEx Then
            x = DirectCast(mycm.SourceControl, KeyotiRichTextBoxEx)
        Else
            x = DirectCast(mycm.SourceControl, TextBox)
        End If
        x.Undo()
    End Sub

#End Region

End Class
