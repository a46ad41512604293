' Event handlers on the main form that add, edit, remove and view a user's appointments, height,
' infant length, infant weight, immunizations, estrogen and fatigue records, plus a printout of
' pain chart data. Add and edit handlers open a modal dialog, pass it UserID, and reload the
' matching list or chart once it closes. Remove handlers ask for confirmation, read each selected
' ListView row's Tag as its record object, delete by ID and userid through one SysDB, and close
' the connection. Immunization notes depend on the shared LastImmuneIndex: ChangeImmunization
' saves the notes of the previously selected row before it loads the new row's notes into
' rtfImmune. Pain printing has two steps: btnPrintPainData_Click stores the date range in
' dtPainData1 and dtPainData2, and PrintPainData later reads that range to build the text in
' rtfPrinter.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Drawing

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Appointment "
    ''' <summary>
    ''' Only the first selected appointment is removed, even when several rows are selected. Its
    ''' reminder rows, keyed by apptid, are deleted before the appointment row, so no reminder is
    ''' left pointing at a deleted id.
    ''' </summary>
    Private Sub btnRemoveAppt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveAppt.Click
        If lvAppointments.SelectedIndices.Count > 0 Then
            ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter cancels the
            ' removal.
            Dim confirmRemove As DialogResult = MessageBox.Show("Are you sure you want to remove this appointment?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If confirmRemove = Windows.Forms.DialogResult.Yes Then
                Dim appt As AppointmentData
                Dim db As New SysDB
                ' The row's Tag is read as an AppointmentData, and its ID keys both deletes below.
                appt = lvAppointments.Items(lvAppointments.SelectedIndices(0)).Tag
                Dim sql As String = "delete from hdReminders where apptid = " & appt.ID
                db.Execute(sql)
                sql = "delete from hdAppointments where id = " & appt.ID
                db.Execute(sql)
                db.CloseConnection()
                ' The list is reloaded over the range in the two date pickers rather than edited
                ' in place, so the removed row disappears only through this reload.
                LoadAppts(dtApptFrom.Value, dtApptTo.Value)
            End If
        End If
    End Sub

    Private Sub btnAddAppt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAppt.Click
        ' An appointment needs a doctor, so the count of lbDoctorList items acts as the gate. With
        ' no doctors the dialog never opens and a warning is shown instead.
        If lbDoctorList.Items.Count > 0 Then
            Dim frm As New AddAppointment
            frm.UserID = UserID
            frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            frm.ShowDialog(Me)
            ' The reload runs whatever the dialog returns, so a cancelled dialog still refreshes
            ' the list.
            LoadAppts(dtApptFrom.Value, dtApptTo.Value)
        Else
            MessageBox.Show("You have not entered any doctors into GalsaLia!. Please enter at least one doctor before creating an appointment.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    ''' <summary>
    ''' Editing reuses AddAppointment with ForEdit set. The dialog receives only the appointment's
    ''' ID, not the record object, and the list is reloaded after it closes.
    ''' </summary>
    Private Sub btnEditAppt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAppt.Click
        If lvAppointments.SelectedIndices.Count > 0 Then
            Dim frm As New AddAppointment
            Dim appt As AppointmentData
            appt = lvAppointments.Items(lvAppointments.SelectedIndices(0)).Tag
            frm.UserID = UserID
            frm.ForEdit = True
            frm.AppointmentID = appt.ID
            frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            frm.ShowDialog(Me)
            LoadAppts(dtApptFrom.Value, dtApptTo.Value)
        End If
    End Sub


#End Region

#Region " Height "

    Private Sub btnViewHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewHeight.Click
        Dim frm As New HeightChart
        frm.UserID = UserID
        frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Unlike the chart viewer, AddHeight gets no StartPosition, so it opens at its default
    ''' placement. The chart reloads after any dialog result.
    ''' </summary>
    Private Sub btnAddHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddHeight.Click
        Dim frm As New AddHeight
        frm.UserID = UserID
        frm.ShowDialog(Me)
        LoadHeightChart()
    End Sub

    Private Sub btnRemoveHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveHeight.Click
        ' Rows already deleted before an exception stay deleted; the exception goes to ErrorForm
        ' and ends the loop.
        Try
            If lvHeight.SelectedIndices.Count > 0 Then
                Dim confirmRemove As DialogResult
                Dim Message As String
                ' The prompt wording depends on the selection count: one row gives the singular
                ' message, two or more give the plural one.
                If lvHeight.SelectedIndices.Count = 1 Then
                    Message = "Are you sure you want to remove this item?"
                Else
                    Message = "Are you sure you want to remove these items?"
                End If
                confirmRemove = MessageBox.Show(Message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If confirmRemove = Windows.Forms.DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim item As HeightClass
                    Dim lvItem As ListViewItem
                    Dim sql As String
                    ' Each selected row gets its own delete statement. The userid clause limits
                    ' the delete to the current user's rows, and each row leaves the ListView
                    ' directly instead of through a reload of the chart.
                    For Each lvItem In lvHeight.SelectedItems
                        item = lvItem.Tag
                        sql = "delete from hdHeight where id = " & item.ID.ToString & " and userid = " & UserID
                        db.Execute(sql)
                        lvHeight.Items.Remove(lvItem)
                    Next
                    db.CloseConnection()
                End If
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Remove Height")
            w.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Editing passes the selected row's HeightClass object itself through h, with Updating set, so
    ''' AddHeight works on that record rather than creating a new one. The chart is reloaded
    ''' afterwards in either case.
    ''' </summary>
    Private Sub btnEditHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditHeight.Click
        Try
            If lvHeight.SelectedItems.Count > 0 Then
                Dim AH As New AddHeight
                AH.UserID = UserID
                AH.Updating = True
                AH.h = lvHeight.SelectedItems(0).Tag
                AH.ShowDialog(Me)
                LoadHeightChart()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Edit Height")
            w.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Infant Length "

    Private Sub btnViewInfantLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewInfantLength.Click
        Dim frm As New InfantLengthChart
        frm.UserID = UserID
        frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Same add pattern as height: the AddInfantLength dialog opens at its default position, and
    ''' the infant length chart is rebuilt when it closes.
    ''' </summary>
    Private Sub btnAddInfantLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddInfantLength.Click
        Dim frm As New AddInfantLength
        frm.UserID = UserID
        frm.ShowDialog(Me)
        LoadInfantLengthChart()
    End Sub

    ''' <summary>
    ''' Mirrors height removal against hdInfantLength. Every selected row is deleted by its
    ''' InfantLength ID, scoped to UserID, and then taken out of lvInfantLength.
    ''' </summary>
    Private Sub btnRemoveInfantLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveInfantLength.Click
        Try
            If lvInfantLength.SelectedIndices.Count > 0 Then
                Dim confirmRemove As DialogResult
                Dim Message As String
                If lvInfantLength.SelectedIndices.Count = 1 Then
                    Message = "Are you sure you want to remove this item?"
                Else
                    Message = "Are you sure you want to remove these items?"
                End If
                confirmRemove = MessageBox.Show(Message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If confirmRemove = Windows.Forms.DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim item As InfantLength
                    Dim lvItem As ListViewItem
                    Dim sql As String
                    For Each lvItem In lvInfantLength.SelectedItems
                        item = lvItem.Tag
                        sql = "delete from hdInfantLength where id = " & item.ID.ToString & " and userid = " & UserID
                        db.Execute(sql)
                        lvInfantLength.Items.Remove(lvItem)
                    Next
                    db.CloseConnection()
                End If
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Remove Infant Length")
            w.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected row is edited, passed as an InfantLength object through il with
    ''' Updating set to True.
    ''' </summary>
    Private Sub btnEditInfantLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditInfantLength.Click
        Try
            If lvInfantLength.SelectedItems.Count > 0 Then
                Dim AH As New AddInfantLength
                AH.UserID = UserID
                AH.Updating = True
                AH.il = lvInfantLength.SelectedItems(0).Tag
                AH.ShowDialog(Me)
                LoadInfantLengthChart()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Edit Infant Length")
            w.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Infant Weight "

    Private Sub btnViewInfantWeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewInfantWeight.Click
        Dim frm As New InfantWeightChart
        frm.UserID = UserID
        frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The infant weight chart reloads after the add dialog closes, whether or not anything was
    ''' saved.
    ''' </summary>
    Private Sub btnAddInfantWeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddInfantWeight.Click
        Dim frm As New AddInfantWeight
        frm.UserID = UserID
        frm.ShowDialog(Me)
        LoadInfantWeightChart()
    End Sub

    ''' <summary>
    ''' Mirrors the other measurement removals against hdInfantWeight. Exceptions are reported under
    ''' the title Remove Infant Weight.
    ''' </summary>
    Private Sub btnRemoveInfantWeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveInfantWeight.Click
        Try
            If lvInfantWeight.SelectedIndices.Count > 0 Then
                Dim confirmRemove As DialogResult
                Dim Message As String
                If lvInfantWeight.SelectedIndices.Count = 1 Then
                    Message = "Are you sure you want to remove this item?"
                Else
                    Message = "Are you sure you want to remove these items?"
                End If
                confirmRemove = MessageBox.Show(Message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If confirmRemove = Windows.Forms.DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim item As InfantWeight
                    Dim lvItem As ListViewItem
                    Dim sql As String
                    For Each lvItem In lvInfantWeight.SelectedItems
                        item = lvItem.Tag
                        sql = "delete from hdInfantWeight where id = " & item.ID.ToString & " and userid = " & UserID
                        db.Execute(sql)
                        lvInfantWeight.Items.Remove(lvItem)
                    Next
                    db.CloseConnection()
                End If
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Remove Infant Weight")
            w.ShowDialog()
        End Try
    End Sub

    Private Sub btnEditInfantWeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditInfantWeight.Click
        Try
            If lvInfantWeight.SelectedItems.Count > 0 Then
                Dim AH As New AddInfantWeight
                AH.UserID = UserID
                AH.Updating = True
                ' The selected row's Tag goes to the dialog as an InfantWeight through iw. Any
                ' other Tag type would throw here and be reported by ErrorForm.
                AH.iw = lvInfantWeight.SelectedItems(0).Tag
                AH.ShowDialog(Me)
                LoadInfantWeightChart()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Edit Infant Weight")
            w.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Immunizations "

    Private Sub btnRemoveImmunization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveImmunization.Click
        If lvImmune.SelectedIndices.Count > 0 Then
            Try
                Dim confirmRemove As DialogResult = MessageBox.Show("Are you sure you want to remove this record?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                ' Removal goes ahead only when the answer is Yes.
                If confirmRemove = Windows.Forms.DialogResult.Yes And lvImmune.SelectedIndices.Count >= 0 Then
                    If confirmRemove = Windows.Forms.DialogResult.Yes Then
                        Dim db As New SysDB
                        Dim j As ImmuneRecord
                        Dim lvItem As ListViewItem
                        Dim sql As String
                        For Each lvItem In lvImmune.SelectedItems
                            j = lvItem.Tag
                            ' Each vaccination's scans are deleted with it: hdScans rows whose
                            ' refid is this ID and whose type is 'immune', the same type string
                            ' that Button19 gives to ScanItem.
                            sql = "delete from hdImmunizations where id = " & j.ID & " and userid = " & UserID
                            db.Execute(sql)
                            sql = "delete from hdScans where refid = " & j.ID & " and userid = " & UserID & " and type = 'immune'"
                            db.Execute(sql)
                            ' The index is reset before the row is removed. If the removal changes
                            ' the selection, ChangeImmunization then cannot save rtfImmune's notes
                            ' into whichever row now sits at the old index.
                            LastImmuneIndex = -1
                            lvImmune.Items.Remove(lvItem)
                        Next
                        db.CloseConnection()
                        ' The notes shown belonged to a removed record, so they are cleared.
                        rtfImmune.Clear()
                    End If
                End If
            Catch ex As Exception
                Dim w As New ErrorForm(ex, "Remove Vaccination")
                w.ShowDialog()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The dialog is seeded with the selected ImmuneRecord through i, along with its title and
    ''' date. Only an OK result writes the new name and date to hdImmunizations.
    ''' </summary>
    Private Sub btnEditImmunization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditImmunization.Click
        Try
            If lvImmune.SelectedIndices.Count > 0 Then
                Dim frm As New AddImmunization
                Dim j As ImmuneRecord
                frm.UserID = UserID
                j = lvImmune.Items(lvImmune.SelectedIndices(0)).Tag
                frm.i = j
                frm.mytitle = j.Vaccination
                frm.mydate = j.DateStamp
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim db As New SysDB
                    ' Single quotes in the name are doubled for the SQL literal. The date is
                    ' written in invariant MM/dd/yyyy HH:mm:ss inside # delimiters, so 5 March
                    ' 2021 at 14:07 becomes #03/05/2021 14:07:00# whatever the machine's culture.
                    Dim sql As String = "update hdImmunizations set vaccination = '" & frm.i.Vaccination.Replace("'", "''") & "', datestamp = #" & frm.i.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "# where id = " & j.ID & " and userid = " & UserID
                    db.Execute(sql)
                    db.CloseConnection()
                    ' The record and its row are updated in place, so the list shows the change at
                    ' once.
                    j.Vaccination = frm.i.Vaccination
                    j.DateStamp = frm.i.DateStamp
                    Dim lvRow As ListViewItem
                    lvRow = lvImmune.Items(lvImmune.SelectedIndices(0))
                    lvRow.Tag = j
                    lvRow.Text = j.Vaccination
                    lvRow.SubItems(1).Text = j.DateStamp.ToShortDateString
                End If
                ' LoadImmunizations runs even on Cancel, so the list is rebuilt after every edit
                ' attempt.
                LoadImmunizations()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Rename Vaccination")
            w.ShowDialog()
        End Try
    End Sub

    Private Sub btnAddImmunization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddImmunization.Click
        Try
            Dim frm As New AddImmunization

            frm.UserID = UserID
            frm.mytitle = ""
            frm.mydate = Date.Now
            ' i starts as Nothing. After OK the code reads frm.i.Vaccination, so the dialog must
            ' have set i; otherwise the NullReferenceException is reported by ErrorForm.
            frm.i = Nothing

            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim db As New SysDB
                Dim lv As ListViewItem
                Dim j As ImmuneRecord
                Dim sql As String
                Dim dr As OleDbDataReader
                Dim first As Boolean = False
                ' Only a user's first vaccination is stored with notes, taken from rtfImmune.
                ' Later inserts leave notes out, and a null there reads back through ToString as
                ' an empty string.
                If lvImmune.Items.Count = 0 Then
                    sql = "insert into hdImmunizations(vaccination, datestamp, userid, notes) values('" & frm.i.Vaccination.Replace("'", "''") & "', #" & frm.i.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#, " & UserID & ", '" & rtfImmune.Rtf.Replace("'", "''") & "')"
                Else
                    sql = "insert into hdImmunizations(vaccination, datestamp, userid) values('" & frm.i.Vaccination.Replace("'", "''") & "', #" & frm.i.DateStamp.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#, " & UserID & ")"
                End If
                db.Execute(sql)
                ' The connection is reopened after the insert, and the newest record is taken as
                ' the row with the highest id for this user. This assumes ids grow with each
                ' insert.
                db.Reopen()
                sql = "select * from hdImmunizations where userid = " & UserID & " order by id desc"
                dr = db.GetReader(sql)
                dr.Read()
                ' first must be decided before Add below raises the item count.
                If lvImmune.Items.Count = 0 Then
                    first = True
                End If
                ' datestamp is converted with _ci, and a null notes value reads back through
                ' ToString as an empty string.
                j = New ImmuneRecord(Convert.ToInt32(dr("id")), dr("vaccination").ToString, Convert.ToDateTime(dr("datestamp"), _ci), dr("notes").ToString)
                lv = New ListViewItem
                lv.Text = j.Vaccination
                lv.SubItems.Add(j.DateStamp.ToShortDateString)
                ' The new row is marked selected before it is added, so it appears selected in
                ' lvImmune.
                lv.Selected = True
                lv.Tag = j
                lvImmune.Items.Add(lv)
                dr.Close()
                db.CloseConnection()
                ' For the first record, the notes just saved stay visible. For later records, the
                ' box is cleared because the old notes do not belong to the new vaccination.
                If first = False Then
                    rtfImmune.Clear()
                End If
                LoadImmunizations()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Add Vaccination")
            w.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Every selection change, including ones caused by adding or removing rows, runs through
    ''' ChangeImmunization.
    ''' </summary>
    Private Sub lvImmune_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvImmune.SelectedIndexChanged
        ChangeImmunization()
    End Sub

    ''' <summary>
    ''' Public so that code outside this handler can force the same save-then-load step.
    ''' </summary>
    Public Sub ChangeImmunization()
        Try
            Dim db As New SysDB
            ' The bounds check covers an index left beyond Count after rows were removed. Only a
            ' valid previous row has its notes saved, through SaveImmunizations with that row's
            ' ImmuneRecord.
            If LastImmuneIndex >= 0 And LastImmuneIndex < lvImmune.Items.Count Then
                SaveImmunizations(lvImmune.Items(LastImmuneIndex).Tag)
            End If
            ' The index is cleared before loading, so a failed load leaves no row for the next
            ' change to save into.
            LastImmuneIndex = -1
            If lvImmune.SelectedIndices.Count > 0 Then
                Dim j As ImmuneRecord
                j = lvImmune.Items(lvImmune.SelectedIndices(0)).Tag
                ' Notes are read fresh from the database by ID and userid rather than from the Tag
                ' object.
                Dim sql As String = "select notes from hdImmunizations where id = " & j.ID.ToString & " and userid = " & UserID
                Dim dr As OleDbDataReader
                dr = db.GetReader(sql)
                If dr.Read Then
                    ' The notes column holds RTF markup, so it goes to the Rtf property, not Text.
                    rtfImmune.Rtf = dr("notes").ToString
                End If
                dr.Close()
                db.CloseConnection()
                ' Remembering the index here lets the next selection change save these notes back
                ' before it loads others.
                If lvImmune.SelectedIndices.Count > 0 Then
                    LastImmuneIndex = lvImmune.SelectedIndices(0)
                End If
            Else
                ' With nothing selected, the box is cleared and LastImmuneIndex stays -1, so the
                ' next change saves nothing.
                rtfImmune.Clear()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Change Vaccination Index")
            w.ShowDialog()
        End Try
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Calls the overload of SaveImmunizations that takes no argument, unlike
        ' ChangeImmunization, which passes a record.
        SaveImmunizations()
    End Sub

    ''' <summary>
    ''' Opens the scan dialog tied to the selected vaccination through ReferenceID and ScanType
    ''' "immune". Those are the refid and type values that immunization removal matches in hdScans.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If lvImmune.SelectedIndices.Count > 0 Then
            Dim scan As New ScanItem
            Dim immune As ImmuneRecord
            immune = lvImmune.Items(lvImmune.SelectedIndices(0)).Tag
            scan.UserID = UserID
            scan.ReferenceID = immune.ID
            scan.WorkingFolder = WorkingFolder
            scan.ScanType = "immune"
            scan.ShowDialog(Me)
        Else
            MessageBox.Show("Please select a vaccine from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

#Region " Estrogen "

    Private Sub btnViewEstrogen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewEstrogen.Click
        Dim frm As New EstrogenChart
        frm.UserID = UserID
        frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The estrogen chart is reloaded once the add dialog closes.
    ''' </summary>
    Private Sub btnAddEstrogen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEstrogen.Click
        Dim frm As New AddEstrogen
        frm.UserID = UserID
        frm.ShowDialog(Me)
        LoadEstrogenChart()

    End Sub

    ''' <summary>
    ''' Same confirm and delete loop as the other measurements, against hdEstrogen and lvEstrogen.
    ''' </summary>
    Private Sub btnRemoveEstrogen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEstrogen.Click
        Try
            If lvEstrogen.SelectedIndices.Count > 0 Then
                Dim confirmRemove As DialogResult
                Dim Message As String
                If lvEstrogen.SelectedIndices.Count = 1 Then
                    Message = "Are you sure you want to remove this item?"
                Else
                    Message = "Are you sure you want to remove these items?"
                End If
                confirmRemove = MessageBox.Show(Message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If confirmRemove = Windows.Forms.DialogResult.Yes Then
                    Dim db As New SysDB
                    Dim item As EstrogenClass
                    Dim lvItem As ListViewItem
                    Dim sql As String
                    For Each lvItem In lvEstrogen.SelectedItems
                        item = lvItem.Tag
                        sql = "delete from hdEstrogen where id = " & item.ID.ToString & " and userid = " & UserID
                        db.Execute(sql)
                        lvEstrogen.Items.Remove(lvItem)
                    Next
                    db.CloseConnection()
                End If
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Remove Estrogen")
            w.ShowDialog()
        End Try
    End Sub

    Private Sub btnEditEstrogen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditEstrogen.Click
        Try
            If lvEstrogen.SelectedItems.Count > 0 Then
                Dim AH As New AddEstrogen
                AH.UserID = UserID
                AH.Updating = True
                ' The selected EstrogenClass goes to the dialog through es with Updating set, so
                ' the dialog edits that entry.
                AH.es = lvEstrogen.SelectedItems(0).Tag
                AH.ShowDialog(Me)
                LoadEstrogenChart()
            End If
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Edit Estrogen")
            w.ShowDialog()
        End Try
    End Sub

#End Region

    Private Sub btnPrintPainData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPainData.Click
        Dim frm As New PrintChartData
        ' If PrintChartData is cancelled, the stored range is not touched and nothing prints.
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dtPainData1 = frm.datefrom
            ' One day is added because the query uses datestamp < dtPainData2, so entries at any
            ' time on the end day are included. A 1 to 3 March range becomes >= 03/01 and < 03/04.
            dtPainData2 = frm.dateto.AddDays(1)
            If dlgPrint.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The printer chosen in dlgPrint is copied to PrintTodayDoc before Print starts
                ' the job.
                PrintTodayDoc.PrinterSettings = dlgPrint.PrinterSettings
                PrintTodayDoc.DocumentName = "GalsaLia Pain Chart Data"
                PrintTodayDoc.Print()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole pain text from the database on each call and lays it out from character
    ''' offset start to the end. On an exception it shows an error and returns the end of the text,
    ''' so the print job stops.
    ''' </summary>
    Private Function PrintPainData(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            Dim printTextFont As Font
            Dim printTitleFont As Font
            Dim opsImage As Image
            ' textHeight starts at the top margin. After the 48-unit header band plus a 20-unit
            ' gap it moves down by 68 to where the body text begins.
            Dim textHeight As Integer = e.MarginBounds.Top
            printTitleFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            printTextFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            opsImage = My.Resources.Pill_Green
            Dim sql As String
            Dim dr As System.Data.OleDb.OleDbDataReader
            Dim first As Boolean
            sql = ""
            Dim sizeText As SizeF
            sizeText = e.Graphics.MeasureString("Pain Chart Data", printTitleFont)
            ' The icon is scaled to height 48 with its aspect ratio kept: width/height*48, so a
            ' 64x32 image is drawn 96 wide.
            e.Graphics.DrawImage(opsImage, e.MarginBounds.Left, textHeight, CInt(opsImage.Width / opsImage.Height * 48), 48)
            ' The title sits 10 units right of the icon and is centred vertically in the 48-high
            ' band at top + (48 - text height) / 2.
            e.Graphics.DrawString("Pain Chart Data", printTitleFont, Brushes.Black, e.MarginBounds.Left + CInt(opsImage.Width / opsImage.Height * 48) + 10, textHeight + (48 - sizeText.Height) / 2)
            printTitleFont.Dispose()
            opsImage.Dispose()
            textHeight = textHeight + 68

            rtfPrinter.Clear()
            rtfPrinter.Font = printTextFont
            first = True
            Dim pt As PainTopic
            ' The pain topic comes from the combo box. With nothing selected, pt is Nothing, pt.ID
            ' throws, and the catch ends the print job.
            pt = cbPainTopic.SelectedItem
            ' Only the date part of each bound is formatted, so datefrom's time of day is dropped
            ' and the whole first day is included.
            sql = "select painlevel, datestamp, resolution from hdPain where topicid = " & pt.ID & " and userid = " & UserID & " and datestamp >= #" & dtPainData1.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "# and datestamp < #" & dtPainData2.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "# order by datestamp desc"
            dr = db.GetReader(sql)
            While dr.Read
                ' The header RTF is written only once a first row exists. With no rows rtfPrinter
                ' stays empty, and FormatRange is called with a start offset and a text length of
                ' 0.
                If first Then
                    rtfPrinter.Rtf = "{\rtf1\ansi\fs24\b Pain Chart Data\par \par \par }"
                    first = False
                End If
                rtfPrinter.Select(rtfPrinter.TextLength, 0)
                ' Each row is appended at the end of the text as tab-separated level, date, time
                ' and resolution. The resolution text is passed through RtfText before being
                ' embedded.
                rtfPrinter.SelectedRtf = "{\rtf1\ansi {" & dr("painlevel").ToString & Chr(9) & Convert.ToDateTime(dr("datestamp"), _ci).ToShortDateString & Chr(9) & Convert.ToDateTime(dr("datestamp"), _ci).ToShortTimeString & Chr(9) & RtfText(dr("resolution").ToString) & "}\par }"
            End While
            rtfPrinter.Select(rtfPrinter.TextLength, 0)
            dr.Close()
            ' The value FormatRange returns goes back to the caller as the offset to resume from
            ' on the next page. textHeight tells it where the text starts below the header.
            Return rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, textHeight)
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Print Pain Chart Data")
            w.ShowDialog()
            ' Returning the full length makes the caller treat the text as printed, which stops
            ' further pages.
            Return rtfPrinter.TextLength
        End Try
    End Function



#Region " Fatigue "

    ''' <summary>
    ''' Fatigue entries follow the same add pattern: a modal AddFatigue for this UserID, then the
    ''' fatigue chart is reloaded.
    ''' </summary>
    Private Sub btnAddFatigue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFatigue.Click
        Dim f As New AddFatigue
        f.UserID = UserID
        f.ShowDialog(Me)
        LoadFatigueChart()
    End Sub


#End Region

End Class
