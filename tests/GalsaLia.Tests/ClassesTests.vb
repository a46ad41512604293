' The error dialog, a profile's settings, and an appointment's discussion points through AddPoint.
Public Class ClassesTests

    <Fact>
    Public Sub FailedQueryShowsErrorFormWithTheSql()
        FreshData()
        ' hdConfig has no such column, so the query fails inside GetReader.
        Dim sql As String = "select nosuchcolumn from hdConfig"
        Dim db As New GalsaLia.SysDB
        Dim shown As String = ""
        ' "unset" tells a GetReader that returned Nothing apart from one that never returned.
        Dim rdr As Object = "unset"
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                ' The texts of all controls are joined, so the SQL is found in whichever control
                ' shows it.
                shown = String.Join(vbLf, f.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                ' Clicking the accept button closes the error form, which lets GetReader return.
                f.AcceptButton.PerformClick()
            End Sub,
            Sub() rdr = db.GetReader(sql))
        db.CloseConnection()
        Assert.Equal({"ErrorForm"}, seen.Select(Function(f) f.GetType().Name).ToArray())
        Assert.Contains(sql, shown)
        Assert.Null(rdr)
    End Sub

    <Fact>
    Public Sub SettingsSavedComeBackForTheirProfileOnly()
        FreshData()
        ' Profile 2 is saved first, so if profile 1 picked up another profile's values, the check
        ' below would see "Dark".
        Dim other As New GalsaLia.AppSettings(2)
        other.ColorScheme = "Dark"
        other.SaveSettings()

        Dim s As New GalsaLia.AppSettings(1)
        ' A profile that has saved nothing reads the default scheme "Light".
        Assert.Equal("Light", s.ColorScheme)
        s.PrinterFont = "DejaVu Serif"
        s.PrinterFontSize = 14
        s.DefaultFont = "DejaVu Sans Mono"
        s.DefaultFontSize = 12
        s.ColorScheme = "Medium"
        s.BackupOnExit = True
        ' The apostrophe checks that a quote inside a value survives the round trip through the
        ' store.
        s.BackupDirectory = "/tmp/it's here"
        s.CalorieDateTime = True
        s.SodiumDateTime = True
        s.SaveSettings()

        Dim back As New GalsaLia.AppSettings(1)
        ' Every value is compared as a string, so numbers and booleans fit in one array.
        Assert.Equal({"DejaVu Serif", "14", "DejaVu Sans Mono", "12", "Medium", "True", "/tmp/it's here", "True", "True"},
                     {back.PrinterFont, back.PrinterFontSize, back.DefaultFont, back.DefaultFontSize, back.ColorScheme,
                      back.BackupOnExit, back.BackupDirectory, back.CalorieDateTime, back.SodiumDateTime}.Select(Function(v) v.ToString()).ToArray())
        Dim otherBack As New GalsaLia.AppSettings(2)
        Assert.Equal("Dark", otherBack.ColorScheme)
        ' Profile 2 keeps its own scheme and the default BackupOnExit of False, untouched by
        ' profile 1's save.
        Assert.False(otherBack.BackupOnExit)
    End Sub

    <Fact>
    Public Sub DiscussionPointAddedThroughAddPointIsStoredAndListed()
        FreshData()
        Dim userid As Integer = 1
        ' AddAppointment closes at once when the profile has no doctor.
        Dim db As New GalsaLia.SysDB
        ' ExecuteParams binds the values to the three ? markers in order.
        db.ExecuteParams("insert into hdDoctor(userid, firstname, lastname) values(?, ?, ?)", userid, "Rosa", "Vidal")

        Dim appt As New GalsaLia.AddAppointment With {.UserID = userid}
        appt.Show()
        Pump()
        appt.TextBox1.Text = "Checkup"
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                Dim p As GalsaLia.AddPoint = f
                ' txtPoint and txtNotes are assigned plain strings here, not text box controls.
                p.txtPoint = "Ask about sleep"
                p.txtNotes = "Since March"
                p.AcceptButton.PerformClick()
            End Sub,
            Sub() appt.Button5.PerformClick())
        Assert.Equal({"AddPoint"}, seen.Select(Function(f) f.GetType().Name).ToArray())
        Assert.Equal({"Ask about sleep"}, appt.chkDiscussionPoints.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        ' Saving the appointment opens no further window.
        Assert.Empty(Dismissing(Sub() appt.Button1.PerformClick()))
        appt.Close()

        Dim r = db.GetReader("select id from hdAppointments")
        Assert.True(r.Read())
        ' The saved row's id is read back so the appointment can be reopened in edit mode.
        Dim edit As New GalsaLia.AddAppointment With {.UserID = userid, .ForEdit = True, .AppointmentID = Convert.ToInt32(r("id"))}
        r.Close()
        db.CloseConnection()
        edit.Show()
        Pump()
        ' Each listed item is a DiscussionPoint, whose ToString gives the point text and whose
        ' PointNotes gives the notes.
        Dim listed As GalsaLia.DiscussionPoint = Assert.Single(edit.chkDiscussionPoints.Items.Cast(Of GalsaLia.DiscussionPoint))
        Assert.Equal({"Ask about sleep", "Since March"}, {listed.ToString(), listed.PointNotes})
        edit.Close()
    End Sub

End Class
