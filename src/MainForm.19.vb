Imports System.Data.OleDb

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Panel Choices "

    ''' <summary>
    ''' Stores the check boxes, option buttons and date pickers directly inside box in hdConfig, one
    ''' row for each under its control name, for this profile: val_int 1 or 0 for a box, val_text
    ''' for a date. Nothing is stored while no profile is selected.
    ''' </summary>
    Private Sub StorePanelChoices(ByVal box As Control)
        If UserID = -1 Then Exit Sub
        Dim db As New SysDB
        For Each c As Control In box.Controls
            Dim column As String = "val_int"
            Dim value As Object
            If TypeOf c Is CheckBox Then
                value = If(CType(c, CheckBox).Checked, 1, 0)
            ElseIf TypeOf c Is RadioButton Then
                value = If(CType(c, RadioButton).Checked, 1, 0)
            ElseIf TypeOf c Is DateTimePicker Then
                column = "val_text"
                value = CType(c, DateTimePicker).Value.ToString(_ci)
            Else
                Continue For
            End If
            Dim rdr As OleDbDataReader = db.GetParamReader("select id from hdConfig where [option] = ? and userid = ?", c.Name, UserID)
            Dim stored As Boolean = rdr.Read()
            rdr.Close()
            If stored Then
                db.ExecuteParams("update hdConfig set " & column & " = ? where [option] = ? and userid = ?", value, c.Name, UserID)
            Else
                db.ExecuteParams("insert into hdConfig([option], userid, " & column & ") values(?, ?, ?)", c.Name, UserID, value)
            End If
        Next
        db.CloseConnection()
    End Sub

    ''' <summary>
    ''' Puts back what StorePanelChoices stored for the controls inside box. A control with no row
    ''' keeps what it shows. Returns how many were put back.
    ''' </summary>
    Private Function LoadPanelChoices(ByVal box As Control) As Integer
        Dim found As Integer = 0
        Dim db As New SysDB
        Dim rdr As OleDbDataReader = db.GetParamReader("select [option], val_int, val_text from hdConfig where userid = ?", UserID)
        While rdr.Read()
            ' The other options' rows (settings, chart ranges) name no control here.
            Dim ctrls() As Control = box.Controls.Find(rdr("option").ToString(), False)
            If ctrls.Length > 0 Then
                If TypeOf ctrls(0) Is CheckBox Then
                    CType(ctrls(0), CheckBox).Checked = Convert.ToBoolean(rdr("val_int"))
                ElseIf TypeOf ctrls(0) Is RadioButton Then
                    CType(ctrls(0), RadioButton).Checked = Convert.ToBoolean(rdr("val_int"))
                ElseIf TypeOf ctrls(0) Is DateTimePicker Then
                    CType(ctrls(0), DateTimePicker).Value = Convert.ToDateTime(rdr("val_text"), _ci)
                End If
                found += 1
            End If
        End While
        rdr.Close()
        db.CloseConnection()
        Return found
    End Function

#End Region

#Region " Eye Exams "

    ''' <summary>
    ''' Fills cbEyeExamDate with the profile's exams, oldest first, and selects again the exam that
    ''' was selected; selecting it loads its notes into rtfEye.
    ''' </summary>
    Private Sub LoadEyeExam()
        Try
            Dim selid As Integer = -1
            Dim sel As Integer = -1
            If cbEyeExamDate.SelectedIndex <> -1 Then selid = CType(cbEyeExamDate.SelectedItem, Symptom).ID
            ' The notes shown were saved before this reload, and the indexes change with it.
            LastEyeExamIndex = -1
            cbEyeExamDate.Items.Clear()
            rtfEye.Clear()
            Dim db As New SysDB
            Dim rdr As OleDbDataReader = db.GetParamReader("select id, title, datestamp, notes from hdOptometry where userid = ? order by datestamp", UserID)
            While rdr.Read()
                Dim s As New Symptom(Convert.ToInt32(rdr("id")), rdr("title").ToString(), Convert.ToDateTime(rdr("datestamp"), _ci), rdr("notes").ToString())
                Dim i As Integer = cbEyeExamDate.Items.Add(s)
                If s.ID = selid Then sel = i
            End While
            rdr.Close()
            db.CloseConnection()
            cbEyeExamDate.SelectedIndex = sel
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Eye Exams")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Stores rtfEye as the notes of the selected exam.
    ''' </summary>
    Private Sub SaveEyeExam()
        Try
            If cbEyeExamDate.SelectedIndex <> -1 Then
                Dim s As Symptom = cbEyeExamDate.SelectedItem
                StoreNotes("hdOptometry", s.ID, rtfEye.Rtf)
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Eye Exam")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Diet "

    ''' <summary>
    ''' Shows the average that Calculate last stored (calfromdate, caltodate, caltotal), the
    ''' profile's date/time choice and the calorie list of dtDiet's day.
    ''' </summary>
    Private Sub LoadDiet()
        Try
            lblAvgCalories.Text = "0"
            Dim db As New SysDB
            Dim rdr As OleDbDataReader = db.GetParamReader("select [option], val_int, val_text from hdConfig where userid = ? and [option] in ('calfromdate', 'caltodate', 'caltotal')", UserID)
            While rdr.Read()
                Select Case rdr("option").ToString()
                    Case "calfromdate"
                        dtAvgStart.Value = Convert.ToDateTime(rdr("val_text"), _ci)
                    Case "caltodate"
                        dtAvgEnd.Value = Convert.ToDateTime(rdr("val_text"), _ci)
                    Case "caltotal"
                        lblAvgCalories.Text = rdr("val_int").ToString()
                End Select
            End While
            rdr.Close()
            db.CloseConnection()
            chkShowDateTime.Checked = settings.CalorieDateTime
            LoadCalorieChart()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Diet")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Everything on the diet panel is stored as it is entered: the food items by their dialog, the
    ''' average by Calculate and the date/time choice by its check box.
    ''' </summary>
    Private Sub SaveDiet()
    End Sub

#End Region

#Region " Research "

    ''' <summary>
    ''' Fills cbResearchTitle with the profile's topics by title, and selects again the topic that
    ''' was selected; selecting it loads its notes into rtfResearch.
    ''' </summary>
    Private Sub LoadResearch()
        Try
            Dim selid As Integer = -1
            Dim sel As Integer = -1
            If cbResearchTitle.SelectedIndex <> -1 Then selid = CType(cbResearchTitle.SelectedItem, ResearchItem).ID
            LastResearchTopic = -1
            cbResearchTitle.Items.Clear()
            rtfResearch.Clear()
            Dim db As New SysDB
            Dim rdr As OleDbDataReader = db.GetParamReader("select id, title from hdResearch where userid = ? order by title", UserID)
            While rdr.Read()
                Dim r As New ResearchItem(Convert.ToInt32(rdr("id")), rdr("title").ToString())
                Dim i As Integer = cbResearchTitle.Items.Add(r)
                If r.ID = selid Then sel = i
            End While
            rdr.Close()
            db.CloseConnection()
            cbResearchTitle.SelectedIndex = sel
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Research")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Stores rtfResearch as the notes of the selected topic.
    ''' </summary>
    Private Sub SaveResearch()
        Try
            If cbResearchTitle.SelectedIndex <> -1 Then
                Dim r As ResearchItem = cbResearchTitle.SelectedItem
                StoreNotes("hdResearch", r.ID, rtfResearch.Rtf)
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Research")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Appointments "

    ''' <summary>
    ''' Shows the range the profile last looked at, or the month from today when none is stored,
    ''' and lists its appointments.
    ''' </summary>
    Private Sub LoadAppts()
        Try
            If LoadPanelChoices(GroupBox16) = 0 Then
                dtApptFrom.Value = Date.Today
                dtApptTo.Value = Date.Today.AddMonths(1)
            End If
            LoadAppts(dtApptFrom.Value, dtApptTo.Value)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Appointments")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the profile's appointments from datefrom to dateto, in time order, each row's Tag an
    ''' AppointmentData with its id.
    ''' </summary>
    Private Sub LoadAppts(ByVal datefrom As Date, ByVal dateto As Date)
        Try
            lvAppointments.Items.Clear()
            Dim db As New SysDB
            Dim rdr As OleDbDataReader = db.GetParamReader("select id, subject, datestamp from hdAppointments where userid = ? and datestamp >= ? and datestamp <= ? order by datestamp", UserID, datefrom, dateto)
            While rdr.Read()
                Dim dt As Date = Convert.ToDateTime(rdr("datestamp"), _ci)
                Dim lv As New ListViewItem("")
                lv.SubItems.Add(rdr("subject").ToString())
                lv.SubItems.Add(dt.ToShortDateString() & " " & dt.ToShortTimeString())
                lv.SubItems.Add(If(dt < Date.Now, "Past", "Upcoming"))
                lv.Tag = New AppointmentData(Convert.ToInt32(rdr("id")))
                lvAppointments.Items.Add(lv)
            End While
            rdr.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Appointments")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The appointments are stored by their dialog; the range shown is kept for the profile.
    ''' </summary>
    Private Sub SaveAppts()
        Try
            StorePanelChoices(GroupBox16)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Appointments")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Print "

    ''' <summary>
    ''' The sections to print and their date ranges, as the profile last chose them.
    ''' </summary>
    Private Sub LoadPrint()
        Try
            LoadPanelChoices(GroupBox22)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Print Options")
            f.ShowDialog()
        End Try
    End Sub

    Private Sub SavePrint()
        Try
            StorePanelChoices(GroupBox22)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Print Options")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Options "

    ''' <summary>
    ''' Shows the profile's settings; the font lists hold the installed fonts.
    ''' </summary>
    Private Sub LoadOptions()
        Try
            LoadFonts(cbDefaultFont, settings.DefaultFont)
            LoadFonts(cbPrinterFont, settings.PrinterFont)
            cbDefaultFontSize.Text = settings.DefaultFontSize.ToString()
            cbPrinterFontSize.Text = settings.PrinterFontSize.ToString()
            cbColorScheme.Text = settings.ColorScheme
            chkBackupExit.Checked = settings.BackupOnExit
            txtBackup.Text = settings.BackupDirectory
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Options")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the Options panel's choices in the profile's settings. The fonts are given to the
    ''' note boxes when the profile is next loaded.
    ''' </summary>
    Private Sub SaveOptions()
        Try
            If Not settings Is Nothing Then
                settings.DefaultFont = cbDefaultFont.Text
                settings.DefaultFontSize = cbDefaultFontSize.Text
                settings.PrinterFont = cbPrinterFont.Text
                settings.PrinterFontSize = cbPrinterFontSize.Text
                settings.ColorScheme = cbColorScheme.Text
                settings.BackupOnExit = chkBackupExit.Checked
                settings.BackupDirectory = txtBackup.Text
                settings.SaveSettings()
            End If
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Options")
            f.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Immunizations "

    ''' <summary>
    ''' Fills lvImmune with the profile's vaccinations by date, and selects again the one that was
    ''' selected; ChangeImmunization then loads its notes. The notes shown are stored first, since
    ''' the rows' indexes change with the reload.
    ''' </summary>
    Private Sub LoadImmunizations()
        Try
            Dim selid As Integer = -1
            If LastImmuneIndex >= 0 And LastImmuneIndex < lvImmune.Items.Count Then
                SaveImmunizations(lvImmune.Items(LastImmuneIndex).Tag)
            End If
            LastImmuneIndex = -1
            If lvImmune.SelectedIndices.Count > 0 Then selid = CType(lvImmune.Items(lvImmune.SelectedIndices(0)).Tag, ImmuneRecord).ID
            lvImmune.Items.Clear()
            rtfImmune.Clear()
            Dim db As New SysDB
            Dim rdr As OleDbDataReader = db.GetParamReader("select id, vaccination, datestamp, notes from hdImmunizations where userid = ? order by datestamp", UserID)
            Dim sel As ListViewItem = Nothing
            While rdr.Read()
                Dim j As New ImmuneRecord(Convert.ToInt32(rdr("id")), rdr("vaccination").ToString(), Convert.ToDateTime(rdr("datestamp"), _ci), rdr("notes").ToString())
                Dim lv As New ListViewItem(j.Vaccination)
                lv.SubItems.Add(j.DateStamp.ToShortDateString)
                lv.Tag = j
                lvImmune.Items.Add(lv)
                If j.ID = selid Then sel = lv
            End While
            rdr.Close()
            db.CloseConnection()
            If Not sel Is Nothing Then sel.Selected = True
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Load Vaccinations")
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Stores rtfImmune as the notes of the selected vaccination.
    ''' </summary>
    Private Sub SaveImmunizations()
        If lvImmune.SelectedIndices.Count > 0 Then
            SaveImmunizations(lvImmune.Items(lvImmune.SelectedIndices(0)).Tag)
        End If
    End Sub

    ''' <summary>
    ''' Stores rtfImmune as the notes of j.
    ''' </summary>
    Private Sub SaveImmunizations(ByVal j As ImmuneRecord)
        Try
            StoreNotes("hdImmunizations", j.ID, rtfImmune.Rtf)
        Catch ex As Exception
            Dim f As New ErrorForm(ex, "Save Vaccination")
            f.ShowDialog()
        End Try
    End Sub

#End Region

End Class
