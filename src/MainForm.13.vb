' Edits a user's health record from the main form: notes for known conditions and allergies, the
' user photo, font pickers, renaming dated entries, and the steps and calorie lists. Each handler
' builds an SQL string scoped by UserID, runs it through a short-lived SysDB connection, and then
' refreshes the matching control. Conditions and allergies share one rtfHistory editor, so
' LastConditionIndex, LastAllergyIndex and AllergyDeleting track which record's notes it holds,
' and those notes must be saved before another record is loaded. Errors are caught per handler and
' shown in an ErrorForm rather than passed on.
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Known Conditions"

    ''' <summary>
    ''' Writes the current rtfHistory RTF as the notes of record k, limited to k.ID and UserID.
    ''' Single quotes are doubled so the RTF fits inside the SQL literal; for example, "it's"
    ''' becomes "it''s". Because rtfHistory is shared, callers must run this before the editor is
    ''' filled with another record's notes. A failure shows an ErrorForm and returns normally, so
    ''' the caller carries on.
    ''' </summary>
    Private Sub SaveCondition(ByVal k As KnownCondition)
        Try
            Dim sdb As New SysDB
            Dim s As String = "update hdConditions set notes = '" & rtfHistory.Rtf.Replace("'", "''") & "' where id = " & k.ID & " and userid = " & UserID
            sdb.Execute(s)
            sdb.CloseConnection()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Known Condition")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when focus moves to the allergies list. It saves the condition whose notes are still in
    ''' the editor, then clears the condition selection so only one list owns rtfHistory.
    ''' </summary>
    Private Sub lbAllergies_GotFocus(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles lbAllergies.GotFocus

        If lbConditions.SelectedIndex <> -1 And LastConditionIndex <> -1 Then
            ' LastConditionIndex, not SelectedIndex, picks the record, because it names the item
            ' whose notes were last loaded into the editor.
            Dim k As KnownCondition = lbConditions.Items(LastConditionIndex)
            SaveCondition(k)
        End If
        lbConditions.SelectedIndices.Clear()
    End Sub

    Private Sub lbAllergies_SelectedIndexChanged(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles lbAllergies.SelectedIndexChanged
        ChangeAllergy()
    End Sub

    ''' <summary>
    ''' Saves the allergy that was shown before, then loads the newly selected allergy's notes and
    ''' records the new index. The save must come first, because loading the next item's notes
    ''' overwrites rtfHistory.
    ''' </summary>
    Private Sub ChangeAllergy()
        Try
            Dim s, k As String
            Dim sdb As New SysDB
            Dim sdbReader As OleDb.OleDbDataReader
            Dim k2 As KnownCondition

            ' When nothing is selected, k2 is Nothing, but it is only used inside the
            ' SelectedIndex guard below.
            k2 = lbAllergies.SelectedItem

            ' While AllergyDeleting is True, the previous notes are not written. The flag is reset
            ' at the end of this method, so it affects only one selection change. For example,
            ' with LastAllergyIndex 2 and a click on item 0, item 2's notes are saved, item 0's
            ' notes are loaded and LastAllergyIndex becomes 0.
            If LastAllergyIndex >= 0 And AllergyDeleting = False Then
                Dim k1 As KnownCondition = lbAllergies.Items(LastAllergyIndex)
                SaveCondition(k1)
            End If

            If lbAllergies.SelectedIndex <> -1 Then
                k = "select notes from hdConditions where id = " & k2.ID & " and userid = " & UserID
                sdbReader = sdb.GetReader(k)
                ' If the query returns no row, rtfHistory is left as it was and still shows the
                ' previous text.
                If sdbReader.Read Then rtfHistory.Rtf = sdbReader.Item("notes").ToString
                sdbReader.Close()
            End If
            sdb.CloseConnection()

            ' Storing -1 when nothing is selected makes the next change skip the save, because the
            ' save test is ">= 0".
            LastAllergyIndex = lbAllergies.SelectedIndex
            AllergyDeleting = False

        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Change Known Allergy")
            f.ShowDialog()
        End Try
    End Sub

#End Region

    Private Sub btnSavePersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePersonal.Click
        SaveNameInfo()
    End Sub


    ''' <summary>
    '''   Handles the click event when saving the information on the
    '''   insurance information page of the Personal tab.
    ''' </summary>
    Private Sub btnSaveInsurance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveInsurance.Click
        SaveInsurance()
    End Sub

    ''' <summary>
    ''' Forwards to SaveDoctorItem; the next two handlers likewise just forward to SaveContacts and
    ''' SaveHistory.
    ''' </summary>
    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        SaveDoctorItem()
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        SaveContacts()
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        SaveHistory()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, with No as the default button, then clears the photo column and shows
    ''' the default 136 by 96 image in pbPhoto.
    ''' </summary>
    Private Sub btnNoPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoPhoto.Click
        Try
            If MessageBox.Show("Are you sure you want to remove your photo?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Dim sdb As New SysDB
                Dim s As String = "update hdPersonal set photo = '' where userid = " & UserID
                sdb.Execute(s)
                sdb.CloseConnection()
                LoadDefaultImage(pbPhoto, 136, 96)
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Remove Photo")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub btnSelectPhotoSignin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPhotoSignin.Click
        SelectUserImage()
    End Sub

    ''' <summary>
    ''' Opens the Scan dialog for this user with UserImage set. On OK, it reads
    ''' UID&lt;UserID&gt;.png from WorkingFolder and builds two copies that keep the aspect ratio:
    ''' one 136 pixels high for pbPhoto and one 200 pixels high for pbSignin.
    ''' </summary>
    Private Sub ScanUserImage()

        Try
            Dim f1 As New Scan
            f1.StartPosition = FormStartPosition.CenterParent
            f1.UserID = UserID
            f1.WorkingFolder = WorkingFolder
            f1.UserImage = True

            If f1.ShowDialog(Me) = DialogResult.OK Then
                Dim bm As New Bitmap(WorkingFolder & "/UID" & UserID & ".png")
                ' Width is the aspect ratio times the target height. A scan of 800 by 600 gives
                ' CInt(181.33) = 181 wide at height 136, and 267 wide at height 200.
                Dim bm2 As New Bitmap(CInt(bm.Width / bm.Height * 136), 136)

                Dim g As Graphics = Graphics.FromImage(bm2)
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                ' Drawing one pixel past the target size makes the interpolated image reach the
                ' last column and row.
                g.DrawImage(bm, 0, 0, bm2.Width + 1, bm2.Height + 1)
                pbPhoto.Image = bm2
                pbPhoto.Width = bm2.Width

                Dim bm3 As New Bitmap(CInt(bm.Width / bm.Height * 200), 200)

                Dim g2 As Graphics = Graphics.FromImage(bm3)
                g2.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                g2.DrawImage(bm, 0, 0, bm3.Width + 1, bm3.Height + 1)
                pbSignin.Image = bm3
                pbSignin.Width = bm3.Width
                ' The result of "/" is a Double and is rounded when assigned. With GroupBox3 300
                ' wide and an image 267 wide, 16.5 becomes 16 under banker's rounding.
                pbSignin.Left = (GroupBox3.Width - pbSignin.Width) / 2
                ' The source bitmap is disposed so the file is not held open. The scaled bitmaps
                ' stay alive because the picture boxes display them.
                bm.Dispose()
                g.Dispose()
                g2.Dispose()

                btnNoPhoto.Enabled = True
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Scan Photo")
            f.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick an image, copies it into WorkingFolder as UID&lt;UserID&gt; with the
    ''' original extension (replacing any earlier copy), stores that bare file name in the photo
    ''' column, and then renders the same two scaled previews as ScanUserImage.
    ''' </summary>
    Private Sub SelectUserImage()
        Try
            Dim f As New OpenFileDialog
            f.Filter = "Images (*.jpg,*.gif,*.png,*.bmp)|*.jpg;*.gif;*.png;*.bmp"
            f.FilterIndex = 0
            f.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            f.Multiselect = False
            f.Title = "Attach Photograph"
            If f.ShowDialog(Me) = DialogResult.OK Then
                ' For C:\Pics\me.jpeg and UserID 7, fn is "UID7.jpeg". A chosen name with no dot
                ' makes LastIndexOf return -1, so Substring throws and the ErrorForm is shown.
                Dim fn As String = "UID" & UserID.ToString & f.FileName.Substring(f.FileName.LastIndexOf("."c))
                ' The copy is skipped when the chosen file already is the target, so a file is
                ' never copied onto itself.
                If f.FileName <> WorkingFolder & "\" & fn Then File.Copy(f.FileName, WorkingFolder & "\" & fn, True)

                Environment.CurrentDirectory = WorkingFolder

                Dim sdb As New SysDB
                ' Only the file name is stored, not a full path, so the photo value is relative to
                ' WorkingFolder.
                Dim s As String = "update hdPersonal set photo = '" & fn.Replace("'", "''") & "' where userid = " & UserID
                sdb.Execute(s)
                sdb.CloseConnection()

                Dim bm As New Bitmap(WorkingFolder & "/" & fn)
                Dim bm2 As New Bitmap(CInt(bm.Width / bm.Height * 136), 136)

                Dim g As Graphics = Graphics.FromImage(bm2)
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(bm, 0, 0, bm2.Width + 1, bm2.Height + 1)
                pbPhoto.Image = bm2
                pbPhoto.Width = bm2.Width

                Dim bm3 As New Bitmap(CInt(bm.Width / bm.Height * 200), 200)

                Dim g2 As Graphics = Graphics.FromImage(bm3)
                g2.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                g2.DrawImage(bm, 0, 0, bm3.Width + 1, bm3.Height + 1)
                pbSignin.Image = bm3
                pbSignin.Width = bm3.Width
                pbSignin.Left = (GroupBox3.Width - pbSignin.Width) / 2
                bm.Dispose()
                g.Dispose()
                g2.Dispose()

                btnNoPhoto.Enabled = True
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Select Photo")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        SaveGalsaLia()
    End Sub

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        SaveRecommend()
    End Sub

    Private Sub btnSavePrescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePrescription.Click
        SavePrescription()
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        SaveSupplement()
    End Sub

    Private Sub btnSaveEyeExams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveEyeExams.Click
        SaveEyeExam()
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        SaveResearch()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        SaveDiet()
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        SaveOptions()
    End Sub

#Region "Multi-Threaded Font Population"

    ''' <summary>
    ''' Can be called from any thread. Invoke runs PopulateFontCombo on the thread that owns the
    ''' form and waits until it returns.
    ''' </summary>
    Private Sub LoadFonts(ByVal control As ComboBox, ByVal defaultfont As String)

        Dim ph As New PopulateFontComboHandler(AddressOf PopulateFontCombo)
        Me.Invoke(ph, New Object() {control, defaultfont})
    End Sub

    ''' <summary>
    ''' Fills the combo with the name of every installed font family. It then sets the default
    ''' through a second Invoke; because this already runs on the form's thread, that call runs at
    ''' once, so the list is full before the text is set.
    ''' </summary>
    Private Sub PopulateFontCombo(ByVal control As ComboBox, ByVal defaultfont As String)
        control.Items.Clear()
        Dim collection As New Drawing.Text.InstalledFontCollection
        For Each family As System.Drawing.FontFamily In collection.Families()
            control.Items.Add(family.Name)
        Next

        Dim ph As New PopulateFontComboCompleteHandler(AddressOf PopulateFontComboComplete)
        Me.Invoke(ph, New Object() {control, defaultfont})
    End Sub

    Private Sub PopulateFontComboComplete(ByVal control As ComboBox, ByVal defaultfont As String)
        ' Setting Text after the items are loaded lets the combo match defaultfont against an
        ' existing entry.
        control.Text = defaultfont
    End Sub

#End Region

    ''' <summary>
    ''' Owner-draw handler shared by cbPrinterFont and cbDefaultFont. It draws each name in its own
    ''' font at 10 points so the list previews the fonts. The focused item gets the system highlight
    ''' colours; other items get the combo's BackColor and black text. The index check skips the -1
    ''' index raised when there is no item to draw, and any exception, such as a font that cannot be
    ''' created, leaves that item undrawn.
    ''' </summary>
    Private Sub cbDefaultFont_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cbPrinterFont.DrawItem, cbDefaultFont.DrawItem
        Dim cb As ComboBox = CType(sender, ComboBox)

        Try
            If e.Index >= 0 And e.Index < cb.Items.Count Then
                Dim fontname As String = cb.Items(e.Index).ToString


                Using f As Font = New Font(fontname, 10)

                    ' The And on the enum gives a non-zero value only when the Focus flag is set,
                    ' and that value converts to True.
                    If (e.State And DrawItemState.Focus) Then
                        e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
                        e.Graphics.DrawString(fontname, f, SystemBrushes.HighlightText, e.Bounds.Left, e.Bounds.Top)
                    Else
                        Using br As New SolidBrush(cb.BackColor)
                            e.Graphics.FillRectangle(br, e.Bounds)
                        End Using
                        e.Graphics.DrawString(fontname, f, Brushes.Black, e.Bounds.Left, e.Bounds.Top)
                    End If
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sizes each entry to its own 10-point font plus 2 pixels of padding; for example, a font
    ''' Height of 16 gives an ItemHeight of 18. The width follows DropDownWidth. If the font fails,
    ''' the default size is kept.
    ''' </summary>
    Private Sub cbDefaultFont_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cbPrinterFont.MeasureItem, cbDefaultFont.MeasureItem
        Dim cb As ComboBox = CType(sender, ComboBox)

        If e.Index >= 0 And e.Index < cb.Items.Count Then
            Try
                Dim fontname As String = cb.Items(e.Index).ToString


                Using f As Font = New Font(fontname, 10)

                    e.ItemHeight = f.Height + 2
                    e.ItemWidth = cb.DropDownWidth
                End Using
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the rename dialog on the selected eye exam. The dialog gets the same Symptom instance
    ''' plus its current title and date. On OK, the dialog's values are written to hdOptometry and
    ''' copied back to the object.
    ''' </summary>
    Private Sub btnRenameEyeExam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameEyeExam.Click
        Try
            If cbEyeExamDate.SelectedIndex <> -1 Then
                Dim f As New AddNewEyeExam
                Dim s As Symptom = cbEyeExamDate.SelectedItem
                f.s = s
                f.mytitle = s.Title
                f.mydate = s.DateStamp
                If f.ShowDialog(Me) = DialogResult.OK Then
                    Dim sdb As New SysDB
                    ' The date is written as a Jet #...# literal built from DateStamp in
                    ' month-first invariant form.
                    Dim k As String = "update hdOptometry set title = '" & f.s.Title.Replace("'", "''") & "', datestamp = #" & f.s.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "# where id = " & s.ID & " and userid = " & UserID
                    sdb.Execute(k)
                    sdb.CloseConnection()
                    s.Title = f.s.Title
                    s.DateStamp = f.s.DateStamp
                    ' Putting the object back at its own index makes the combo redraw the entry
                    ' with the new title.
                    cbEyeExamDate.Items(cbEyeExamDate.SelectedIndex) = s
                End If

            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Rename Eye Exam Title")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the eye exam rename, applied to the selected symptom in hdSymptoms.
    ''' </summary>
    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        Try
            If cbSymptoms.SelectedIndex <> -1 Then
                Dim f As New AddNewSymptom
                Dim s As Symptom = cbSymptoms.SelectedItem
                f.s = s
                f.mytitle = s.Title
                f.mydate = s.DateStamp
                If f.ShowDialog(Me) = DialogResult.OK Then
                    Dim sdb As New SysDB
                    Dim k As String = "update hdSymptoms set title = '" & f.s.Title.Replace("'", "''") & "', datestamp = #" & f.s.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "# where id = " & s.ID & " and userid = " & UserID
                    sdb.Execute(k)
                    sdb.CloseConnection()
                    s.Title = f.s.Title
                    s.DateStamp = f.s.DateStamp
                    cbSymptoms.Items(cbSymptoms.SelectedIndex) = s
                End If

            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Rename Symptom Title")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow again, for a Recommendation in hdRecommendations.
    ''' </summary>
    Private Sub btnRenameRecommend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameRecommend.Click
        Try
            If cbRecommendDate.SelectedIndex <> -1 Then
                Dim f As New AddNewRecommend
                Dim r As Recommendation = cbRecommendDate.SelectedItem
                f.r = r
                f.mytitle = r.Title
                f.mydate = r.DateStamp
                If f.ShowDialog(Me) = DialogResult.OK Then
                    Dim sdb As New SysDB
                    Dim k As String = "update hdRecommendations set title = '" & f.r.Title.Replace("'", "''") & "', datestamp = #" & f.r.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "# where id = " & r.ID & " and userid = " & UserID
                    sdb.Execute(k)
                    sdb.CloseConnection()
                    r.Title = f.r.Title
                    r.DateStamp = f.r.DateStamp
                    cbRecommendDate.Items(cbRecommendDate.SelectedIndex) = r
                End If

            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Rename Recommendation Title")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The steps chart is reloaded whatever the dialog result is.
    ''' </summary>
    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        Dim f1 As New AddSteps
        f1.UserID = UserID
        f1.ShowDialog(Me)
        LoadStepsChart()
    End Sub

    ''' <summary>
    ''' Only the first selected row is edited. Its Tag must hold the CSteps record that AddSteps
    ''' updates.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        If lvSteps.SelectedItems.Count > 0 Then
            Dim f1 As New AddSteps
            f1.UserID = UserID
            f1.Updating = True
            f1.s = lvSteps.SelectedItems(0).Tag
            f1.ShowDialog(Me)
            LoadStepsChart()
        End If
    End Sub

    ''' <summary>
    ''' Deletes every selected steps row after one confirmation, whose wording depends on whether
    ''' one or several rows are selected. One SysDB connection serves all the deletes, and each row
    ''' is deleted in the database before it is removed from the list.
    ''' </summary>
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        Try
            If lvSteps.SelectedIndices.Count > 0 Then
                Dim s As String

                If lvSteps.SelectedIndices.Count = 1 Then
                    s = "Are you sure you want to remove this item?"
                Else
                    s = "Are you sure you want to remove these items?"
                End If

                If MessageBox.Show(s, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Dim li As ListViewItem
                    Dim sdb As New SysDB
                    For Each li In lvSteps.SelectedItems
                        Dim c As CSteps = li.Tag

                        Dim k As String = "delete from hdSteps where id = " & c.ID.ToString & " and userid = " & UserID
                        sdb.Execute(k)

                        lvSteps.Items.Remove(li)
                    Next
                    sdb.CloseConnection()
                End If
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Remove Steps")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub btnAddFoodItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFoodItem.Click
        Dim f As New AddFoodItem
        f.UserID = UserID
        ' Combines the date chosen in dtDiet with the current time of day by formatting both as
        ' short strings and parsing them back with _ci. For example, the picker's day plus "2:30
        ' PM" gives that day at 2:30 PM, without seconds. _ci must read the short formats of the
        ' current culture for the parse to succeed.
        f.CalDate = Convert.ToDateTime(dtDiet.Value.ToShortDateString & " " & Date.Now.ToShortTimeString, _ci)
        f.ShowDateTime = chkShowDateTime.Checked
        f.ShowDialog(Me)
        LoadCalorieChart()
    End Sub

    ''' <summary>
    ''' Edits the first selected food entry, which is taken from its Tag, then reloads the chart
    ''' whatever the dialog result is.
    ''' </summary>
    Private Sub btnEditFoodItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFoodItem.Click
        If lvCalories.SelectedItems.Count > 0 Then
            Dim f As New AddFoodItem
            f.UserID = UserID
            f.Updating = True
            f.c = lvCalories.SelectedItems(0).Tag
            f.ShowDateTime = chkShowDateTime.Checked
            f.ShowDialog(Me)
            LoadCalorieChart()
        End If
    End Sub

    ''' <summary>
    ''' Same confirmation and per-row delete as for steps, then reloads the calorie chart so it
    ''' matches the remaining rows.
    ''' </summary>
    Private Sub btnRemoveFoodItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFoodItem.Click
        Try
            If lvCalories.SelectedIndices.Count > 0 Then
                Dim s As String

                If lvCalories.SelectedIndices.Count = 1 Then
                    s = "Are you sure you want to remove this item?"
                Else
                    s = "Are you sure you want to remove these items?"
                End If

                If MessageBox.Show(s, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    Dim li As ListViewItem
                    Dim sdb As New SysDB
                    For Each li In lvCalories.SelectedItems
                        Dim c As CCalories = li.Tag

                        Dim k As String = "delete from hdCalories where id = " & c.ID.ToString & " and userid = " & UserID
                        sdb.Execute(k)

                        lvCalories.Items.Remove(li)
                    Next
                    sdb.CloseConnection()
                    LoadCalorieChart()
                End If
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Remove Calories")
            f.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Any change to dtDiet.Value, including one made in code, reloads the chart.
    ''' </summary>
    Private Sub dtDiet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDiet.ValueChanged
        LoadCalorieChart()
    End Sub

    ''' <summary>
    ''' Double-click reuses the edit button's handler. PerformClick raises it only when the button
    ''' can be selected, so a disabled button also blocks double-click editing.
    ''' </summary>
    Private Sub lvCalories_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvCalories.DoubleClick
        If lvCalories.SelectedIndices.Count > 0 Then
            btnEditFoodItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for steps, routed through Button50's edit handler.
    ''' </summary>
    Private Sub lvSteps_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvSteps.DoubleClick
        If lvSteps.SelectedIndices.Count > 0 Then
            Button50.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Opens the Pedometer dialog for this user, centred on the form. Nothing is reloaded when it
    ''' closes.
    ''' </summary>
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        Dim f As New Pedometer
        f.UserID = UserID
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Both scan buttons share ScanUserImage, which updates pbPhoto and pbSignin together.
    ''' </summary>
    Private Sub btnScanPhotoSignin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanPhotoSignin.Click
        ScanUserImage()
    End Sub

    Private Sub btnScanPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanPhoto.Click
        ScanUserImage()
    End Sub
End Class
