' Handles MainForm events for the pain, diet, cholesterol, sodium, sleep, fever and menstrual
' tabs, and also covers profile deletion, calorie print options, the menstrual printout and the
' colour scheme. Most tabs share one pattern. An Add handler opens a modal editor for the current
' UserID, and an Edit handler passes the first selected list item's Tag object to the same editor
' with Updating set. A Remove handler confirms and then deletes the selected rows over one SysDB
' connection, and each of these handlers then reloads that tab's chart. Profile deletion removes
' the user's image files before the rows that name them, then empties every per-user table.
' Printing shows a cover page first and then the period report, with printpos, printlen and
' printcover carrying state between PrintPage calls.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Globalization

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the pain chart only when a topic is chosen, because the chart is scoped to the
    ''' selected topic object as well as the user.
    ''' </summary>
    Private Sub btnViewPainChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPainChart.Click

        If cbPainTopic.SelectedIndex <> -1 Then

            Dim pc As New PainChart
            pc.UserID = UserID
            pc.StartPosition = FormStartPosition.CenterParent
            ' The selected combo item itself, not its text or index, is handed to the chart as its
            ' pt value.
            pc.pt = cbPainTopic.SelectedItem
            pc.ShowDialog(Me)

        End If

    End Sub

    ''' <summary>
    ''' Unlike the pain chart, the diet chart needs no selection and is scoped by UserID alone.
    ''' </summary>
    Private Sub btnViewDietChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDietChart.Click

        Dim dc As New DietChart
        dc.UserID = UserID
        dc.StartPosition = FormStartPosition.CenterParent
        dc.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' The date range pickers, their labels and the totals/details choice only matter when calories
    ''' are to be printed, so they follow this checkbox's state.
    ''' </summary>
    Private Sub chkPrnCalories_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrnCalories.CheckedChanged

        If chkPrnCalories.Checked Then
            Label104.Enabled = True
            Label105.Enabled = True
            dtpCalPrintStart.Enabled = True
            dtpCalPrintEnd.Enabled = True
            rbTotals.Enabled = True
            rbDetails.Enabled = True
        Else
            Label104.Enabled = False
            Label105.Enabled = False
            dtpCalPrintStart.Enabled = False
            dtpCalPrintEnd.Enabled = False
            rbTotals.Enabled = False
            rbDetails.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Removes every stored trace of one user. The scan images and the profile photo are deleted
    ''' from disk first, because their file names are only known from hdScans and hdPersonal rows
    ''' that are deleted later in this method. Exceptions are not caught here; the Finally block
    ''' closes the reader and the connection, and the exception then reaches the caller.
    ''' </summary>
    Private Sub DeleteUser(ByVal uid As Integer)

        Dim sq As New SysDB, reader As OleDbDataReader, query As String
        Try
        ' Scan images are stored under the images subfolder of WorkingFolder; a file already
        ' missing on disk is skipped, not treated as an error.
        query = "select filename from hdScans where userid = " & uid
        reader = sq.GetReader(query)
        While reader.Read
            If File.Exists(WorkingFolder & "\images\" & reader("filename").ToString) Then
                File.Delete(WorkingFolder & "\images\" & reader("filename").ToString)
            End If
        End While
        reader.Close()

        ' Only the first hdPersonal row is read, and the photo path is joined directly to
        ' WorkingFolder, not to the images subfolder.
        query = "select photo from hdPersonal where userid = " & uid
        reader = sq.GetReader(query)
        If reader.Read Then
            If File.Exists(WorkingFolder & "\" & reader("photo").ToString) Then
                File.Delete(WorkingFolder & "\" & reader("photo").ToString)
            End If
        End If
        reader.Close()

        ' Reminders are tied to appointments by apptid, not to the user, so they must be removed
        ' while the user's appointments still exist for the subquery to find them. This read only
        ' checks whether any appointment exists, so the reminder delete is skipped when there are
        ' none.
        query = "select * from hdAppointments where userid = " & uid
        reader = sq.GetReader(query)
        If reader.Read Then
            query = "delete from hdReminders where apptid in (select id from hdAppointments where userid = " & uid & ")"
            sq.Execute(query)
        End If
        reader.Close()

        ' From here every per-user table is cleared by userid, one statement per table, over the
        ' same SysDB connection.
        query = "delete from hdAppointments where userid = " & uid
        sq.Execute(query)
        query = "delete from hdBloodGlucose where userid = " & uid
        sq.Execute(query)
        query = "delete from hdBloodPressure where userid = " & uid
        sq.Execute(query)
        query = "delete from hdCalories where userid = " & uid
        sq.Execute(query)
        query = "delete from hdCholesterol where userid = " & uid
        sq.Execute(query)
        query = "delete from hdConditions where userid = " & uid
        sq.Execute(query)
        query = "delete from hdConfig where userid = " & uid
        sq.Execute(query)
        query = "delete from hdDoctor where userid = " & uid
        sq.Execute(query)
        query = "delete from hdEstrogen where userid = " & uid
        sq.Execute(query)
        query = "delete from hdFever where userid = " & uid
        sq.Execute(query)
        query = "delete from hdImmunizations where userid = " & uid
        sq.Execute(query)
        query = "delete from hdInfantLength where userid = " & uid
        sq.Execute(query)
        query = "delete from hdInfantWeight where userid = " & uid
        sq.Execute(query)
        query = "delete from hdInsurance where userid = " & uid
        sq.Execute(query)
        query = "delete from hdMenstrual where userid = " & uid
        sq.Execute(query)
        query = "delete from hdMenstrualCycle where userid = " & uid
        sq.Execute(query)
        query = "delete from hdOptometry where userid = " & uid
        sq.Execute(query)
        query = "delete from hdPain where userid = " & uid
        sq.Execute(query)
        query = "delete from hdPainTopics where userid = " & uid
        sq.Execute(query)
        query = "delete from hdPersonal where userid = " & uid
        sq.Execute(query)
        query = "delete from hdPrescriptions where userid = " & uid
        sq.Execute(query)
        query = "delete from hdRecommendations where userid = " & uid
        sq.Execute(query)
        query = "delete from hdResearch where userid = " & uid
        sq.Execute(query)
        query = "delete from hdScans where userid = " & uid
        sq.Execute(query)
        query = "delete from hdSleep where userid = " & uid
        sq.Execute(query)
        query = "delete from hdSodium where userid = " & uid
        sq.Execute(query)
        query = "delete from hdSteps where userid = " & uid
        sq.Execute(query)
        query = "delete from hdSupplements where userid = " & uid
        sq.Execute(query)
        query = "delete from hdSymptoms where userid = " & uid
        sq.Execute(query)
        query = "delete from hdUsers where userid = " & uid
        sq.Execute(query)
        query = "delete from hdWeight where userid = " & uid
        sq.Execute(query)

        Finally
            ' Runs on both success and failure, so a reader left open by an exception in one of
            ' the loops above is still closed before the connection is.
            If reader IsNot Nothing Then reader.Close()
            sq.CloseConnection()
        End Try

    End Sub

    Private Sub BeginDeleteProfile()

        ' Not binds looser than =, so this requires both a selected user name and a UserID other
        ' than -1 before anything is offered for deletion.
        If Not cbUserName.SelectedIndex = -1 And Not UserID = -1 Then

            Dim result As DialogResult
            ' Button2 (No) is the default, so pressing Enter does not delete the profile.
            result = MessageBox.Show("Are you sure you want to delete this profile and all its data?", "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Yes Then
                DeleteUser(UserID)
                MessageBox.Show("The profile has been successfully deleted!", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ' After deletion the form's loaded data is cleared and a user is loaded again, so
                ' no tab keeps showing the deleted profile.
                UnloadAll()
                LoadUser()
            End If

        End If

    End Sub

    ''' <summary>
    ''' The picture box and the link label offer the same deletion through BeginDeleteProfile.
    ''' </summary>
    Private Sub pbDeleteUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbDeleteUser.Click
        BeginDeleteProfile()
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        BeginDeleteProfile()
    End Sub

    ''' <summary>
    ''' The chart is reloaded after the dialog closes whatever the result, so a cancelled add just
    ''' redraws the same data.
    ''' </summary>
    Private Sub btnAddCholesterol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCholesterol.Click

        Dim ac As New AddCholesterol
        ac.UserID = UserID
        ac.ShowDialog(Me)
        LoadCholesterolChart()

    End Sub

    ''' <summary>
    ''' Only the first selected row is edited, even when several are selected; its Tag holds the
    ''' CCholesterol record the list was built from.
    ''' </summary>
    Private Sub btnEditCholesterol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCholesterol.Click
        If lvCholesterol.SelectedItems.Count > 0 Then
            Dim ac As New AddCholesterol
            ac.UserID = UserID
            ac.Updating = True
            ac.ch = CType(lvCholesterol.SelectedItems(0).Tag, CCholesterol)
            ac.ShowDialog(Me)
            LoadCholesterolChart()
        End If
    End Sub

    ''' <summary>
    ''' Asks once for all selected rows, wording the question for one or many items, then deletes
    ''' each row by its record ID. The current UserID is also part of each delete so only this
    ''' user's rows can match. Any exception, including one from the database, is shown in an
    ''' ErrorForm captioned for this action instead of propagating.
    ''' </summary>
    Private Sub btnRemoveCholesterol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveCholesterol.Click

        Try

            If lvCholesterol.SelectedIndices.Count > 0 Then
                Dim result As DialogResult
                Dim message As String
                Dim ch As CCholesterol
                Dim sq As SysDB
                Dim lvi As ListViewItem
                Dim query As String

                If lvCholesterol.SelectedIndices.Count = 1 Then
                    message = "Are you sure you want to remove this item?"
                Else
                    message = "Are you sure you want to remove these items?"
                End If

                result = MessageBox.Show(message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    ' One SysDB instance serves every delete in the loop and is closed once
                    ' afterwards, before the chart is rebuilt from the database.
                    sq = New SysDB

                    For Each lvi In lvCholesterol.SelectedItems
                        ch = CType(lvi.Tag, CCholesterol)
                        query = "delete from hdCholesterol where id = " & ch.ID.ToString & " and userid = " & UserID
                        sq.Execute(query)
                        ' The list item is removed right after its row is deleted, so the list
                        ' view matches the database even before the chart reload.
                        lvCholesterol.Items.Remove(lvi)
                    Next

                    sq.CloseConnection()
                    LoadCholesterolChart()

                End If

            End If

        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Remove Cholesterol Item")
            ef.ShowDialog()
        End Try

    End Sub

    Private Sub btnViewCholesterol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewCholesterol.Click

        Dim ch As New Cholesterol
        ch.UserID = UserID
        ch.StartPosition = FormStartPosition.CenterParent
        ch.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' New sodium entries default to the day chosen in dtpSodium combined with the current clock
    ''' time. The combined text is parsed with _ci, so the short date and time strings produced here
    ''' must be in a form _ci can read.
    ''' </summary>
    Private Sub btnAddSodium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSodium.Click

        Dim asod As New AddSodiumItem
        asod.UserID = UserID
        asod.SodiumDate = Convert.ToDateTime(dtpSodium.Value.ToShortDateString() & " " & Date.Now.ToShortTimeString, _ci)
        ' The editor is told whether to show the time part, matching the chkSodiumTimes setting
        ' used by the list.
        asod.ShowDateTime = chkSodiumTimes.Checked
        asod.ShowDialog(Me)
        LoadSodiumChart()

    End Sub

    ''' <summary>
    ''' Same as the add path but with Updating set and the first selected CSodium passed in, so the
    ''' editor changes that record instead of creating one.
    ''' </summary>
    Private Sub btnEditSodium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditSodium.Click

        If lvSodium.SelectedItems.Count > 0 Then

            Dim asod As New AddSodiumItem
            asod.UserID = UserID
            asod.Updating = True
            asod.sd = CType(lvSodium.SelectedItems(0).Tag, CSodium)
            asod.ShowDateTime = chkSodiumTimes.Checked
            asod.ShowDialog(Me)
            LoadSodiumChart()

        End If

    End Sub

    ''' <summary>
    ''' Same confirm-then-delete flow as cholesterol, against hdSodium, with each delete limited to
    ''' the row's ID and the current UserID.
    ''' </summary>
    Private Sub btnRemoveSodium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSodium.Click

        Try

            If lvSodium.SelectedIndices.Count > 0 Then

                Dim result As DialogResult
                Dim message As String
                Dim sq As SysDB
                Dim lvi As ListViewItem
                Dim q As CSodium
                Dim query As String

                If lvSodium.SelectedIndices.Count = 1 Then
                    message = "Are you sure you want to remove this item?"
                Else
                    message = "Are you sure you want to remove these items?"
                End If

                result = MessageBox.Show(message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    sq = New SysDB

                    For Each lvi In lvSodium.SelectedItems

                        q = CType(lvi.Tag, CSodium)
                        query = "delete from hdSodium where id = " & q.ID.ToString & " and userid = " & UserID
                        sq.Execute(query)
                        lvSodium.Items.Remove(lvi)

                    Next

                    sq.CloseConnection()
                    LoadSodiumChart()

                End If

            End If

        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Remove Sodium")
            ef.ShowDialog()
        End Try

    End Sub

    Private Sub btnViewSodium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewSodium.Click

        Dim sc As New SodiumChart
        sc.UserID = UserID
        sc.StartPosition = FormStartPosition.CenterParent
        sc.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Toggling the time display is saved in settings immediately, so the choice persists, and the
    ''' chart is rebuilt to show or hide times.
    ''' </summary>
    Private Sub chkSodiumTimes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSodiumTimes.CheckedChanged

        Dim cb As CheckBox = sender
        settings.SodiumDateTime = cb.Checked
        settings.SaveSettings()
        LoadSodiumChart()

    End Sub

    ''' <summary>
    ''' Picking another date reloads the sodium chart, since the list depends on the selected day.
    ''' </summary>
    Private Sub dtpSodium_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSodium.ValueChanged

        LoadSodiumChart()

    End Sub

    ''' <summary>
    ''' Adds a sleep record for the current user and then redraws the sleep chart from the database.
    ''' </summary>
    Private Sub btnAddSleep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSleep.Click

        Dim ac As New AddSleep
        ac.UserID = UserID
        ac.ShowDialog(Me)
        LoadSleepChart()

    End Sub

    ''' <summary>
    ''' Edits the first selected sleep row; its Tag holds the CSleep record passed to the editor as
    ''' s.
    ''' </summary>
    Private Sub btnEditSleep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditSleep.Click

        If lvSleep.SelectedItems.Count > 0 Then
            Dim ac As New AddSleep
            ac.UserID = UserID
            ac.Updating = True
            ac.s = CType(lvSleep.SelectedItems(0).Tag, CSleep)
            ac.ShowDialog(Me)
            LoadSleepChart()
        End If

    End Sub

    ''' <summary>
    ''' Same confirm-then-delete flow against hdSleep, limited to the row's ID and the current
    ''' UserID; errors go to an ErrorForm.
    ''' </summary>
    Private Sub btnRemoveSleep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSleep.Click

        Try

            If lvSleep.SelectedIndices.Count > 0 Then

                Dim result As DialogResult
                Dim message As String
                Dim sq As SysDB
                Dim lvi As ListViewItem
                Dim s As CSleep
                Dim query As String

                If lvSleep.SelectedIndices.Count = 1 Then
                    message = "Are you sure you want to remove this item?"
                Else
                    message = "Are you sure you want to remove these items?"
                End If

                result = MessageBox.Show(message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    sq = New SysDB

                    For Each lvi In lvSleep.SelectedItems
                        s = CType(lvi.Tag, CSleep)
                        query = "delete from hdSleep where id = " & s.ID.ToString & " and userid = " & UserID
                        sq.Execute(query)
                        lvSleep.Items.Remove(lvi)
                    Next

                    sq.CloseConnection()
                    LoadSleepChart()

                End If

            End If

        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Remove Sleep")
            ef.ShowDialog()
        End Try

    End Sub

    Private Sub btnViewSleep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewSleep.Click

        Dim sc As New SleepChart
        sc.UserID = UserID
        sc.StartPosition = FormStartPosition.CenterParent
        sc.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Adds a fever reading for the current user and reloads the fever chart when the dialog
    ''' closes.
    ''' </summary>
    Private Sub btnAddFever_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFever.Click

        Dim af As New AddFever
        af.UserID = UserID
        af.ShowDialog(Me)
        LoadFeverChart()

    End Sub

    ''' <summary>
    ''' Edits the first selected fever row by handing its CFever Tag to the editor with Updating
    ''' set.
    ''' </summary>
    Private Sub btnEditFever_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditFever.Click

        If lvFever.SelectedItems.Count > 0 Then

            Dim af As New AddFever
            af.UserID = UserID
            af.Updating = True
            af.f = CType(lvFever.SelectedItems(0).Tag, CFever)
            af.ShowDialog(Me)
            LoadFeverChart()

        End If

    End Sub

    ''' <summary>
    ''' Same confirm-then-delete flow against hdFever, with one connection for every selected row.
    ''' </summary>
    Private Sub btnRemoveFever_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFever.Click

        Try

            If lvFever.SelectedIndices.Count > 0 Then

                Dim result As DialogResult
                Dim message As String
                Dim sq As SysDB
                Dim f As CFever
                Dim lvi As ListViewItem
                Dim query As String

                If lvFever.SelectedIndices.Count = 1 Then
                    message = "Are you sure you want to remove this item?"
                Else
                    message = "Are you sure you want to remove these items?"
                End If

                result = MessageBox.Show(message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    sq = New SysDB

                    For Each lvi In lvFever.SelectedItems
                        f = CType(lvi.Tag, CFever)
                        query = "delete from hdFever where id = " & f.ID.ToString & " and userid = " & UserID
                        sq.Execute(query)
                        lvFever.Items.Remove(lvi)
                    Next

                    sq.CloseConnection()
                    LoadFeverChart()

                End If

            End If

        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Remove Fever")
            ef.ShowDialog()
        End Try

    End Sub

    Private Sub btnViewFever_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewFever.Click

        Dim fc As New FeverChart
        fc.UserID = UserID
        fc.StartPosition = FormStartPosition.CenterParent
        fc.ShowDialog(Me)

    End Sub

    Private Sub btnAddPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPeriod.Click

        Dim ap As New AddPeriod
        ap.UserID = UserID
        ap.ShowDialog(Me)
        LoadMenstrualChart()

    End Sub

    ''' <summary>
    ''' The period's own ID also serves as its CycleID, which is how its cycle detail rows in
    ''' hdMenstrualCycle are tied to it.
    ''' </summary>
    Private Sub btnEditPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPeriod.Click

        If lvPeriod.SelectedItems.Count > 0 Then
            Dim ap As New AddPeriod
            ap.UserID = UserID
            ap.Updating = True
            ap.p = CType(lvPeriod.SelectedItems(0).Tag, CPeriod)
            ap.CycleID = ap.p.ID
            ap.ShowDialog(Me)
            LoadMenstrualChart()
        End If

    End Sub

    ''' <summary>
    ''' Each removed period also takes its hdMenstrualCycle rows, matched by cycleid equal to the
    ''' period's ID, so no cycle details are left behind for a deleted period.
    ''' </summary>
    Private Sub btnRemovePeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemovePeriod.Click

        Try

            If lvPeriod.SelectedIndices.Count > 0 Then

                Dim result As DialogResult
                Dim message As String
                Dim sq As SysDB
                Dim lvi As ListViewItem
                Dim q As CPeriod
                Dim query As String

                If lvPeriod.SelectedIndices.Count = 1 Then
                    message = "Are you sure you want to remove this item?"
                Else
                    message = "Are you sure you want to remove these items?"
                End If

                result = MessageBox.Show(message, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    sq = New SysDB

                    For Each lvi In lvPeriod.SelectedItems
                        q = CType(lvi.Tag, CPeriod)
                        query = "delete from hdMenstrual where id = " & q.ID.ToString & " and userid = " & UserID
                        sq.Execute(query)
                        query = "delete from hdMenstrualCycle where cycleid = " & q.ID.ToString & " and userid = " & UserID
                        sq.Execute(query)
                        lvPeriod.Items.Remove(lvi)
                    Next

                    sq.CloseConnection()
                    LoadMenstrualChart()

                End If

            End If

        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Remove Menstrual")
            ef.ShowDialog()

        End Try

    End Sub

    ''' <summary>
    ''' The printer chosen in the dialog is copied to the print document; cancelling the dialog
    ''' prints nothing.
    ''' </summary>
    Private Sub btnPrintPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPeriod.Click
        If dlgPrint.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintMenstrual.PrinterSettings = dlgPrint.PrinterSettings
            PrintMenstrual.DocumentName = "galsalia"
            PrintMenstrual.Print()
        End If
    End Sub

    ''' <summary>
    ''' Draws one report page. A centred footer with the print date and time goes just below the
    ''' bottom margin, and PrintPeriod then continues the period text from the offset held in
    ''' printlen. Once that offset reaches the end of rtfPrinter's text, the formatting is finished,
    ''' printlen is reset and the page is marked as last; otherwise another page is requested.
    ''' </summary>
    Private Function PrintMenstrualForm(ByVal measure As Boolean, ByVal startpos As Integer, ByRef e As PrintPageEventArgs) As Integer

        Dim str As String
        Dim sq As New SysDB

        Dim count As Integer = 0
        Dim lh As Integer
        Dim mySize As SizeF
        Dim rpt As System.Drawing.Font
        Dim grf As System.Drawing.Graphics

        rpt = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point)
        grf = e.Graphics

        lh = e.MarginBounds.Bottom + 10

        str = "Printed on " & DateTime.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by GalsaLia!™ (www.galsalia.example)"
        mySize = e.Graphics.MeasureString(str, rpt)
        ' The footer is centred across the full page width. For example, with a page 850 units
        ' wide and text measuring 300, it starts at (850 - 300) / 2 = 275.
        e.Graphics.DrawString(str, rpt, Brushes.Black, ((e.PageBounds.Width - mySize.Width) / 2), e.MarginBounds.Bottom + 10)

        lh = lh + (mySize.Height + 10)

        ' PrintPeriod returns the text offset reached on this page, which becomes the starting
        ' point for the next PrintPage call.
        printlen = PrintPeriod(sq, printlen, e)

        If printlen >= rtfPrinter.TextLength Then
            ' FormatRangeDone is only called once all text has been laid out, and printpos then
            ' moves on to the next section.
            rtfPrinter.FormatRangeDone()
            printlen = 0
            printpos = printpos + 1
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        ' A new font and database connection are created for each page, so both are released here
        ' before the page is finished.
        rpt.Dispose()
        sq.CloseConnection()

    End Function

    ''' <summary>
    ''' Resets the shared paging state before each print job so a second print starts again with the
    ''' cover page and the start of the text.
    ''' </summary>
    Private Sub PrintMenstrual_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintMenstrual.BeginPrint
        printpos = 0
        printlen = 0
        printcover = True
    End Sub

    Private Sub PrintMenstrual_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintMenstrual.PrintPage
        ' The watermark is drawn on every page, including the cover, whenever the user is not
        ' registered.
        If Not UserRegistered Then PrintWatermark(e)
        ' The first page is always the cover. HasMorePages is forced on so the report pages
        ' follow, and printcover is cleared so later calls print the report.
        If printcover Then
            PrintCoverPage(e)
            printcover = False
            e.HasMorePages = True
        Else
            PrintMenstrualForm(False, printpos, e)
        End If
    End Sub

    ''' <summary>
    ''' The combo box's display text is what names the scheme passed to ChangeColorScheme.
    ''' </summary>
    Private Sub cbColorScheme_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColorScheme.SelectedIndexChanged
        ChangeColorScheme(cbColorScheme.Text)
    End Sub

End Class
