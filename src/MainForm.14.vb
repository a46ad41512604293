' Shows chart panels and runs data handlers for the main form. One handler serves three chart
' selector combo boxes: it shows the single group box for the chosen chart and loads that chart's
' data. Other buttons average daily calories and steps over a date range and save the range and
' result in hdConfig for the current UserID. The doctor and pain-topic handlers insert, rename and
' delete rows through a SysDB opened per handler, and keep lbDoctorList, cbPainTopic and
' lvPainLevel matching those rows. The form-level flags changingchart and changingtext let code
' change a selection without running the work its handler would otherwise do.
Imports System.Data.OleDb

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all three chart selectors, so sndr tells which one the user changed. The other two
    ''' are reset at the end so that only one selector shows a chart name at a time.
    ''' </summary>
    Private Sub cbSelectChart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSelectChart.SelectedIndexChanged, cbSelectChart2.SelectedIndexChanged, cbSelectChart1.SelectedIndexChanged
        ' Reset code sets changingchart before changing a selector's SelectedIndex. The event that
        ' follows re-enters here, skips the body and only clears the flag at the bottom.
        If Not changingchart Then
            Dim txt As String
            Dim sndr As ComboBox
            sndr = DirectCast(sender, ComboBox)

            txt = sndr.Text
            ' Every chart group is hidden and disabled first, so at most one group is live after
            ' the Select Case below; text that matches no case leaves all of them hidden.
            grpWeight.Visible = False
            grpHeight.Visible = False
            grpBPressure.Visible = False
            grpBGlucose.Visible = False
            grpSteps.Visible = False
            grpPainLevel.Visible = False
            grpCholesterol.Visible = False
            grpSodium.Visible = False
            grpSleep.Visible = False
            grpFever.Visible = False
            grpPeriod.Visible = False
            grpInfantLength.Visible = False
            grpInfantWeight.Visible = False
            grpEstrogen.Visible = False
            grpFatigue.Visible = False

            grpWeight.Enabled = False
            grpHeight.Enabled = False
            grpBPressure.Enabled = False
            grpBGlucose.Enabled = False
            grpSteps.Enabled = False
            grpPainLevel.Enabled = False
            grpCholesterol.Enabled = False
            grpSodium.Enabled = False
            grpSleep.Enabled = False
            grpFever.Enabled = False
            grpPeriod.Enabled = False
            grpInfantLength.Enabled = False
            grpInfantWeight.Enabled = False
            grpEstrogen.Enabled = False
            grpFatigue.Enabled = False

            Select Case txt
                Case "Fatigue Chart"
                    ' Each chart group is moved to the same spot, 208 down and 8 across, so they
                    ' all share one display area and the visible one covers the rest.
                    grpFatigue.Top = 208
                    grpFatigue.Left = 8
                    grpFatigue.Enabled = True
                    grpFatigue.Visible = True
                    LoadFatigueChart()
                Case "Estrogen Chart"
                    grpEstrogen.Top = 208
                    grpEstrogen.Left = 8
                    grpEstrogen.Enabled = True
                    grpEstrogen.Visible = True
                    LoadEstrogenChart()
                Case "Weight Chart"
                    grpWeight.Top = 208
                    grpWeight.Left = 8
                    grpWeight.Enabled = True
                    grpWeight.Visible = True
                    LoadWeightChart()

                Case "Children's Height Chart"
                    grpHeight.Top = 208
                    grpHeight.Left = 8
                    grpHeight.Enabled = True
                    grpHeight.Visible = True
                    LoadHeightChart()

                Case "Infant Length Chart"
                    grpInfantLength.Top = 208
                    grpInfantLength.Left = 8
                    grpInfantLength.Enabled = True
                    grpInfantLength.Visible = True
                    LoadInfantLengthChart()

                Case "Infant Weight Chart"
                    grpInfantWeight.Top = 208
                    grpInfantWeight.Left = 8
                    grpInfantWeight.Enabled = True
                    grpInfantWeight.Visible = True
                    LoadInfantWeightChart()

                Case "Blood Pressure Chart"
                    grpBPressure.Top = 208
                    grpBPressure.Left = 8
                    grpBPressure.Enabled = True
                    grpBPressure.Visible = True
                    LoadBPressureChart()
                Case "Glucose Chart"
                    grpBGlucose.Top = 208
                    grpBGlucose.Left = 8
                    grpBGlucose.Enabled = True
                    grpBGlucose.Visible = True
                    LoadBGlucoseChart()
                Case "Pedometer Chart"
                    grpSteps.Top = 208
                    grpSteps.Left = 8
                    grpSteps.Enabled = True
                    grpSteps.Visible = True
                    LoadStepsChart()
                Case "Pain Level Chart"
                    grpPainLevel.Top = 208
                    grpPainLevel.Left = 8
                    grpPainLevel.Enabled = True
                    grpPainLevel.Visible = True
                    ' Unlike the other charts, this case loads the topic list rather than a chart;
                    ' pain data is drawn by cbPainTopic_SelectedIndexChanged once a topic is
                    ' selected.
                    LoadPainTopics()

                Case "Cholesterol Chart"
                    grpCholesterol.Top = 208
                    grpCholesterol.Left = 8
                    grpCholesterol.Enabled = True
                    grpCholesterol.Visible = True
                    LoadCholesterolChart()
                Case "Dietary Sodium Chart"
                    grpSodium.Top = 208
                    grpSodium.Left = 8
                    grpSodium.Enabled = True
                    grpSodium.Visible = True

                    ' The saved sodium date-time preference is put on the checkbox before the
                    ' chart loads.
                    chkSodiumTimes.Checked = settings.SodiumDateTime

                    LoadSodiumChart()
                Case "Sleep Chart"
                    grpSleep.Top = 208
                    grpSleep.Left = 8
                    grpSleep.Enabled = True
                    grpSleep.Visible = True
                    LoadSleepChart()
                Case "Fever Chart"
                    grpFever.Top = 208
                    grpFever.Left = 8
                    grpFever.Enabled = True
                    grpFever.Visible = True
                    LoadFeverChart()
                Case "Menstrual Cycle Chart"
                    grpPeriod.Top = 208
                    grpPeriod.Left = 8
                    grpPeriod.Enabled = True
                    grpPeriod.Visible = True
                    LoadMenstrualChart()
            End Select

            ' Each assignment to SelectedIndex can raise this handler again, and that nested call
            ' sets changingchart back to False at its end. The flag is therefore set again before
            ' the second assignment; without that, the second reset would run the whole body for
            ' that combo box.
            If sndr Is cbSelectChart Then
                changingchart = True
                cbSelectChart1.SelectedIndex = 0
                changingchart = True
                cbSelectChart2.SelectedIndex = 0
            ElseIf sndr Is cbSelectChart2 Then
                changingchart = True
                cbSelectChart.SelectedIndex = 0
                changingchart = True
                cbSelectChart1.SelectedIndex = 0
            Else
                changingchart = True
                cbSelectChart.SelectedIndex = 0
                changingchart = True
                cbSelectChart2.SelectedIndex = 0
            End If
        End If
        ' Cleared on every exit. A SelectedIndex assignment that changes nothing raises no event,
        ' so a flag left set by such an assignment is still cleared here.
        changingchart = False

    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        ' A reversed range is refused with a warning and nothing is computed or saved.
        If dtAvgStart.Value > dtAvgEnd.Value Then
            MessageBox.Show("The ""From"" date cannot be greater than the ""To"" date", "GalsaLia!" & "" & ChrW(&H2122) & "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            CalculateCalories()
        End If
    End Sub

    ''' <summary>
    ''' Averages total calories per day over the days in the range that have entries, shows the
    ''' result in lblAvgCalories and stores the range and average in hdConfig.
    ''' </summary>
    Private Sub CalculateCalories()
        Dim c As New SysDB
        Dim r As OleDbDataReader
        Dim days As Integer = 0
        Dim sql As String
        Dim cals As Integer
        Dim days2 As Integer
        ' Building a date from month, day and year drops the time part, so rows are summed per
        ' calendar day. The upper bound is the day after To with a strict less-than, so all of the
        ' To day is included: From 3/1 and To 3/3 select datestamp >= 03/01 and < 03/04. Dates use
        ' the invariant MM/dd/yyyy form that the # date literals expect.
        sql = "select sum(calories) as tcalories, cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as datestamp from hdCalories where userid = " & UserID & " and datestamp >= #" & dtAvgStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & dtAvgEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) order by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp)))"
        r = c.GetReader(sql)
        cals = 0
        days2 = 0
        ' Each row is one day's total, so days2 counts days that have entries, not calendar days
        ' in the range. Totals of 1800, 2000 and 2200 give cals = 6000, days2 = 3 and an average
        ' of 2000.
        While r.Read
            cals += Convert.ToInt32(r("tcalories"))
            days2 += 1
        End While
        r.Close()
        If days2 > 0 Then
            ' cals / days2 is a Double, and Convert.ToInt32 rounds halves to even: 2000.5 gives
            ' 2000 and 2001.5 gives 2002.
            lblAvgCalories.Text = Convert.ToInt32(cals / days2).ToString
        Else
            ' With no entries in the range, 0 is shown and saved, which avoids a division by zero.
            lblAvgCalories.Text = "0"
        End If

        ' Only the calfromdate row is tested. Its presence is taken to mean the caltodate and
        ' caltotal rows exist as well, because the three rows are always written together here.
        sql = "select * from hdConfig where userid = " & UserID & " and option = 'calfromdate'"
        r = c.GetReader(sql)
        If Not r.Read Then
            ' The dates are stored as text in the current culture's short date format, unlike the
            ' invariant format used in the queries above.
            sql = "insert into hdConfig(userid, [option], val_text) values(" & UserID & ", 'calfromdate', '" & dtAvgStart.Value.ToShortDateString & "')"
            c.Execute(sql)
            sql = "insert into hdConfig(userid, [option], val_text) values(" & UserID & ", 'caltodate', '" & dtAvgEnd.Value.ToShortDateString & "')"
            c.Execute(sql)
            ' The label text is placed in the SQL unquoted as a numeric literal; it is always a
            ' whole number produced just above.
            sql = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'caltotal', " & lblAvgCalories.Text & ")"
            c.Execute(sql)
        Else
            sql = "update hdConfig set val_text = '" & dtAvgStart.Value.ToShortDateString & "' where userid = " & UserID & " and [option] = 'calfromdate'"
            c.Execute(sql)
            sql = "update hdConfig set val_text = '" & dtAvgEnd.Value.ToShortDateString & "' where userid = " & UserID & " and [option] = 'caltodate'"
            c.Execute(sql)
            sql = "update hdConfig set val_int = '" & lblAvgCalories.Text & "' where userid = " & UserID & " and [option] = 'caltotal'"
            c.Execute(sql)
        End If

        ' This closes the hdConfig reader opened for the existence check, after the inserts or
        ' updates have run.
        r.Close()
        c.CloseConnection()
    End Sub

    Private Sub btnCalcAvgSteps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcAvgSteps.Click
        ' Same reversed-range check as for calories; the steps average uses its own pair of date
        ' pickers.
        If dtAvgStepsStart.Value > dtAvgStepsEnd.Value Then
            MessageBox.Show("The ""From"" date cannot be greater than the ""To"" date", "GalsaLia!" & "" & ChrW(&H2122) & "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            Dim c As New SysDB
            Dim r As OleDbDataReader
            Dim sql As String
            Dim days As Integer
            Dim steps As Integer

            days = ((((dtAvgEnd.Value.Ticks - dtAvgStart.Value.Ticks) / 10000000) / 60) / 60) / 24
            ' One row comes back even when nothing matches, because it is an aggregate with no
            ' grouping. A sum over no rows is Null, which the test below reads as an empty string.
            sql = "select sum(steps) as total from hdSteps where datestamp >= #" & dtAvgStepsStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & dtAvgStepsEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# and userid = " & UserID
            r = c.GetReader(sql)
            r.Read()
            steps = 0
            ' A Null sum converts to an empty string, so steps stays 0 rather than Convert.ToInt32
            ' failing on DBNull.
            If Not r("total").ToString = "" Then
                steps = Convert.ToInt32(r("total"))
            End If
            r.Close()
            ' Rows are grouped by the date part of datestamp and the groups are counted. The result
            ' is the number of days in the range with steps, and that is the divisor used below.
            sql = "select count(*) as total from (select cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as stepday from hdSteps where userid = " & UserID & " and datestamp >= #" & dtAvgStepsStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & dtAvgStepsEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))))"
            r = c.GetReader(sql)
            r.Read()
            If Not r("total").ToString = "" Then
                ' count(*) gives one number even when no day matches, so days takes the count of
                ' days with steps in the range.
                days = Convert.ToInt32(r("total"))
            End If
            r.Close()

            If days > 0 Then
                ' Steps per recorded day, rounded as for calories: 12000 steps over 4 days with
                ' entries gives 3000.
                lblAvgSteps.Text = Convert.ToInt32(steps / days).ToString
            Else
                lblAvgSteps.Text = "0"
            End If

            ' The same insert-or-update pattern as the calorie average, under the keys
            ' stepsfromdate, stepstodate and stepstotal.
            sql = "select * from hdConfig where userid = " & UserID & " and option = 'stepsfromdate'"
            r = c.GetReader(sql)
            If Not r.Read Then
                sql = "insert into hdConfig(userid, [option], val_text) values(" & UserID & ", 'stepsfromdate', '" & dtAvgStepsStart.Value.ToShortDateString & "')"
                c.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_text) values(" & UserID & ", 'stepstodate', '" & dtAvgStepsEnd.Value.ToShortDateString & "')"
                c.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'stepstotal', " & lblAvgSteps.Text & ")"
                c.Execute(sql)
            Else
                sql = "update hdConfig set val_text = '" & dtAvgStepsStart.Value.ToShortDateString & "' where userid = " & UserID & " and [option] = 'stepsfromdate'"
                c.Execute(sql)
                sql = "update hdConfig set val_text = '" & dtAvgStepsEnd.Value.ToShortDateString & "' where userid = " & UserID & " and [option] = 'stepstodate'"
                c.Execute(sql)
                sql = "update hdConfig set val_int = '" & lblAvgSteps.Text & "' where userid = " & UserID & " and [option] = 'stepstotal'"
                c.Execute(sql)
            End If

            r.Close()
            c.CloseConnection()
        End If

    End Sub

    ''' <summary>
    ''' The release date range and its two labels are enabled only while the checkbox is checked.
    ''' </summary>
    Private Sub chkPrnRelease_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrnRelease.CheckedChanged
        If chkPrnRelease.Checked Then
            Label84.Enabled = True
            Label85.Enabled = True
            dtReleaseStart.Enabled = True
            dtReleaseEnd.Enabled = True
        Else
            Label84.Enabled = False
            Label85.Enabled = False
            dtReleaseStart.Enabled = False
            dtReleaseEnd.Enabled = False
        End If
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Opens a fixed web address with the system's default handler for it.
        Process.Start("http://www.vendor.example/")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' The order form is shown modally and centered over this form.
        Dim f As New OrderForm
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The calorie date-time preference is saved as soon as it changes, and the calorie chart is
    ''' redrawn to show it.
    ''' </summary>
    Private Sub chkShowDateTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDateTime.CheckedChanged
        Dim chk As CheckBox
        chk = DirectCast(sender, CheckBox)
        settings.CalorieDateTime = chk.Checked
        settings.SaveSettings()
        LoadCalorieChart()
    End Sub

    ''' <summary>
    ''' Handles both Click and SelectedIndexChanged, so SaveDoctorItem runs for either event unless
    ''' changingtext is set. The flag is cleared straight after, so it suppresses only the event
    ''' that comes next.
    ''' </summary>
    Private Sub lbDoctorList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbDoctorList.Click, lbDoctorList.SelectedIndexChanged
        If Not changingtext Then
            SaveDoctorItem()
        End If
        changingtext = False
    End Sub

    Private Sub btnAddDoctor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDoctor.Click
        Try

            Dim s As New SysDB
            Dim r As OleDbDataReader
            Dim ind As Integer = 1
            Dim nid As Integer
            ' A placeholder row is inserted first so the database assigns an id; the bracketed
            ' names are what the new entry shows until edited.
            Dim sql As String = "insert into hdDoctor(firstname, lastname, userid) values('[First Name]', '[Last Name]', " & UserID & ")"
            s.Execute(sql)
            s.Reopen()
            ' Ordering by id descending makes the first row read the one with the highest id,
            ' which is taken as the row just inserted.
            sql = "select id, firstname, lastname from hdDoctor where userid = " & UserID & " order by id desc"
            r = s.GetReader(sql)
            r.Read()
            ' Items.Add returns the new index. Fields other than id and names start empty, and
            ' selecting the new entry raises the list's SelectedIndexChanged handler.
            nid = lbDoctorList.Items.Add(New DoctorInfo(Convert.ToInt32(r("id")), r("firstname").ToString, "", r("lastname").ToString, "", "", "", "", "", "", ""))
            lbDoctorList.SelectedIndex = nid
            ' Re-enables removal in case the list was empty before this add.
            btnRemoveDoctor.Enabled = True
            s.CloseConnection()

        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Add New Doctor")
            f.ShowDialog()
        End Try

    End Sub
    Private Sub btnRemoveDoctor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveDoctor.Click
        Try

            If lbDoctorList.SelectedIndex <> -1 Then
                Dim res As DialogResult
                ' Button2 makes No the default answer, so pressing Enter does not delete.
                res = MessageBox.Show("Are you sure you want to remove this Doctor?", "GalsaLia!" & "" & ChrW(&H2122) & "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If res = DialogResult.Yes Then
                    Dim d As DoctorInfo = DirectCast(lbDoctorList.SelectedItem, DoctorInfo)
                    Dim s As New SysDB
                    Dim sql As String
                    Dim sel As Integer
                    sel = lbDoctorList.SelectedIndex
                    ' The doctor row is deleted, then its scans of type 'doctor' and its
                    ' appointments, so no rows remain that point at the removed id.
                    sql = "delete from hdDoctor where id = " & d.ID.ToString & " and userid = " & UserID
                    s.Execute(sql)

                    sql = "delete from hdScans where refid = " & d.ID.ToString & " and userid = " & UserID & " and type = 'doctor'"
                    s.Execute(sql)

                    sql = "delete from hdAppointments where doctorid = " & d.ID.ToString & " and userid = " & UserID
                    s.Execute(sql)
                    s.CloseConnection()

                    ' The list entry is removed only after the database deletes, and the
                    ' selection, the doctor fields and LastDoctorIndex are then cleared so nothing
                    ' refers to the removed entry.
                    lbDoctorList.Items.RemoveAt(lbDoctorList.SelectedIndex)
                    lbDoctorList.SelectedIndex = -1
                    DisableDoctor()
                    LastDoctorIndex = -1

                    ' With no doctors left there is nothing to remove, so the button is disabled
                    ' until btnAddDoctor enables it again.
                    If lbDoctorList.Items.Count = 0 Then
                        btnRemoveDoctor.Enabled = False
                    End If

                End If
            End If

        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Remove Doctor")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub btnEditPainTopic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditPainTopic.Click
        Try

            If cbPainTopic.SelectedIndex <> -1 Then
                Dim f As New AddPainTopic
                Dim s As New SysDB
                Dim p As PainTopic
                Dim res As DialogResult
                Dim sql As String
                p = DirectCast(cbPainTopic.SelectedItem, PainTopic)
                ' The dialog is opened in edit mode with the current name and id.
                f.Topic = p.Topic
                f.TopicNew = False
                f.TopicID = p.ID
                f.UserID = UserID
                res = f.ShowDialog(Me)
                If res = DialogResult.OK Then
                    ' Single quotes are doubled so a name such as O'Neil stays one SQL string
                    ' literal.
                    sql = "update hdPainTopics set topicname = '" & f.Topic.Replace("'", "''") & "' where id = " & p.ID & " and userid = " & UserID
                    s.Execute(sql)
                    p.Topic = f.Topic
                    ' Assigning the item back makes the combo box show the new topic name.
                    cbPainTopic.Items(cbPainTopic.SelectedIndex) = p
                End If
                ' The connection is closed whether the dialog was accepted or cancelled.
                s.CloseConnection()
            End If

        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Edit Pain Topic")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub btnAddPainTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPainTopic.Click
        Try
            Dim f As New AddPainTopic
            Dim res As DialogResult
            f.Topic = ""
            f.TopicNew = True
            f.TopicID = 0
            f.UserID = UserID
            res = f.ShowDialog(Me)
            If res = DialogResult.OK Then
                Dim s As New SysDB
                Dim r As OleDbDataReader
                Dim sql As String
                sql = "insert into hdPainTopics(topicname, userid) values('" & f.Topic.Replace("'", "''") & "', " & UserID & ")"
                s.Execute(sql)
                ' The new id is read back by looking the name up. If the user already has a topic
                ' with that name, the row read is the first one that matches.
                sql = "select id, topicname from hdPainTopics where topicname = '" & f.Topic.Replace("'", "''") & "' and userid = " & UserID
                r = s.GetReader(sql)
                r.Read()
                ' Adding and selecting the topic raises cbPainTopic_SelectedIndexChanged, which
                ' loads the chart for the new topic.
                cbPainTopic.SelectedIndex = cbPainTopic.Items.Add(New PainTopic(Convert.ToInt32(r("id")), r("topicname").ToString))
                r.Close()
                s.CloseConnection()
            End If

        Catch ex As Exception
            Dim f As New ErrorForm(ex, "New Pain Topic")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub btnRemovePainTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemovePainTopic.Click
        ' f holds the last stage reached, and the error dialog title includes it, so a failure
        ' shows how far the removal got.
        Dim f As String = ""
        Try
            If cbPainTopic.SelectedIndex >= 0 Then
                Dim s As New SysDB
                f = "RemovePainTopic: 1"
                Dim d As DialogResult
                d = MessageBox.Show("Are you sure you want to remove this topic and its data?", "GalsaLia!" & "" & ChrW(&H2122) & "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If d = DialogResult.Yes Then
                    f = "RemovePainTopic: 2"
                    Dim p As PainTopic = DirectCast(cbPainTopic.SelectedItem, PainTopic)
                    f = "RemovePainTopic: 3"
                    Dim ind As Integer = cbPainTopic.SelectedIndex
                    f = "RemovePainTopic: 4"

                    Dim sql As String
                    ' The topic's pain entries are deleted before the topic row itself.
                    sql = "delete from hdPain where topicid = " & p.ID & " and userid = " & UserID
                    s.Execute(sql)
                    sql = "delete from hdPainTopics where id = " & p.ID & " and userid = " & UserID
                    s.Execute(sql)
                    f = "RemovePainTopic: 5"
                    ' The list view is cleared so it no longer shows entries of the removed topic;
                    ' if no topic remains, it stays empty.
                    lvPainLevel.Items.Clear()
                    cbPainTopic.Items.RemoveAt(ind)
                    If cbPainTopic.Items.Count > 0 Then
                        ' The next topic takes the removed slot; when the last one was removed,
                        ' the one before it is selected. With three topics, removing index 2
                        ' leaves a count of 2, 3 > 2 is true, and index 1 is selected. Removing
                        ' index 0 instead selects the new index 0.
                        If ind + 1 > cbPainTopic.Items.Count Then
                            cbPainTopic.SelectedIndex = ind - 1
                        Else
                            cbPainTopic.SelectedIndex = ind
                        End If
                    End If
                End If
                s.CloseConnection()
            End If

        Catch ex As Exception
            Dim frm As New ErrorForm(ex, "Edit Topic - " & f)
            frm.ShowDialog()
        End Try
    End Sub

    Private Sub cbPainTopic_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPainTopic.SelectedIndexChanged
        ' Any change of topic redraws the pain list and chart for that topic.
        LoadPainChart()
    End Sub

    Private Sub btnAddPain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPain.Click
        If cbPainTopic.SelectedIndex <> -1 Then
            Dim p As PainTopic = DirectCast(cbPainTopic.SelectedItem, PainTopic)
            Dim f As New AddPain
            f.UserID = UserID
            f.TopicID = p.ID
            f.ShowDialog(Me)
            ' The chart is reloaded whatever the dialog returned, so a saved entry shows at once.
            LoadPainChart()
        End If
    End Sub

    Private Sub btnEditPain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPain.Click
        If cbPainTopic.SelectedIndex <> -1 And lvPainLevel.SelectedIndices.Count > 0 Then
            Dim p As PainTopic = DirectCast(cbPainTopic.SelectedItem, PainTopic)
            Dim f As New AddPain
            ' Only the first selected row is edited; its Tag holds the PainItem that the dialog
            ' updates.
            Dim i As PainItem = DirectCast(lvPainLevel.SelectedItems.Item(0).Tag, PainItem)
            f.UserID = UserID
            f.TopicID = p.ID
            f.Updating = True
            f.p = i
            f.ShowDialog(Me)
            LoadPainChart()
        End If
    End Sub

    Private Sub btnRemovePain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemovePain.Click
        Try

            If lvPainLevel.SelectedIndices.Count > 0 Then
                Dim t As String
                ' The confirmation wording follows how many rows are selected.
                If lvPainLevel.SelectedIndices.Count = 1 Then
                    t = "Are you sure you want to remove this item?"
                Else
                    t = "Are you sure you want to remove these items?"
                End If
                Dim dr As DialogResult
                dr = MessageBox.Show(t, "GalsaLia!" & "" & ChrW(&H2122) & "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If dr = DialogResult.Yes Then
                    Dim s As New SysDB
                    ' Each selected row's PainItem id is deleted from hdPain, limited to the
                    ' current user, and its row is removed from the list view.
                    For Each li As ListViewItem In lvPainLevel.SelectedItems
                        Dim pi As PainItem = DirectCast(li.Tag, PainItem)
                        Dim sql As String = "delete from hdPain where id = " & pi.ID.ToString & " and userid = " & UserID
                        s.Execute(sql)
                        lvPainLevel.Items.Remove(li)
                    Next
                    s.CloseConnection()
                End If
            End If

        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Remove Pain Item")
            f.ShowDialog()
        End Try
    End Sub


End Class
