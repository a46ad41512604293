' The record panels of MainForm (eye exams, diet, research, appointments, print, options,
' immunizations) keep what a user enters across a panel switch and a restart.
Public Class RecordPanelTests

    ''' <summary>Closes the main window (FormClosing saves) and starts it again on the same data.</summary>
    Private Function Restart(ByVal mf As GalsaLia.MainForm) As GalsaLia.MainForm
        ' Dismissing cancels any modal window that closing raises, and the assertion lists each
        ' one as "TypeName: caption", so a save that ends in a message window fails the test with
        ' that window named; StartMain then builds a new MainForm on the same data folder, because
        ' FreshData is not called again.
        Assert.Empty(Dismissing(Sub() mf.Close()).Select(Function(f) f.GetType().Name & ": " & f.Text))
        Return StartMain()
    End Function

    ''' <summary>Shows another panel and then this one again, as the navigation links do.</summary>
    Private Sub SwitchBack(ByVal mf As GalsaLia.MainForm, ByVal pnl As Panel)
        ' pnlName serves only as a different panel to leave for; the checks after a SwitchBack
        ' read the controls once the panel has been shown anew.
        CallPrivate(mf, "ShowPanel", mf.pnlName)
        CallPrivate(mf, "ShowPanel", pnl)
    End Sub

    <Fact>
    Public Sub EyeExamNotesStay()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlEye)
        ' The answer expects the window that btnNewEyeExam opens to be an AddNewEyeExam; it gives
        ' the exam a title and confirms it with Button1.
        Answering(Sub(f)
                      Dim d As GalsaLia.AddNewEyeExam = f
                      d.txtTitle.Text = "Yearly"
                      d.Button1.PerformClick()
                  End Sub, Sub() mf.btnNewEyeExam.PerformClick())
        mf.rtfEye.Text = "Left eye -1.25"
        SwitchBack(mf, mf.pnlEye)
        ' StartsWith is used because the combo entry only begins with the title; the rest of the
        ' entry is not checked.
        Assert.StartsWith("Yearly", mf.cbEyeExamDate.Text)
        ' TrimEnd ignores trailing line breaks or spaces that the rich text may gain on its way
        ' back into the box.
        Assert.Equal("Left eye -1.25", mf.rtfEye.Text.TrimEnd())
        mf = Restart(mf)
        CallPrivate(mf, "ShowPanel", mf.pnlEye)
        ' After the restart, choosing the only exam is what brings its notes back into rtfEye.
        mf.cbEyeExamDate.SelectedIndex = 0
        Assert.Equal("Left eye -1.25", mf.rtfEye.Text.TrimEnd())
        mf.Close()
    End Sub

    <Fact>
    Public Sub DietAverageAndDateTimeChoiceStay()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlDiet)
        mf.chkShowDateTime.Checked = True
        ' The range 1 to 31 March 2024 is set and then calculated, so it is stored together with
        ' the checkbox.
        mf.dtAvgStart.Value = New Date(2024, 3, 1)
        mf.dtAvgEnd.Value = New Date(2024, 3, 31)
        mf.btnCalculate.PerformClick()
        mf = Restart(mf)
        CallPrivate(mf, "ShowPanel", mf.pnlDiet)
        Assert.True(mf.chkShowDateTime.Checked)
        ' .Date drops any time of day that the picker's Value may carry.
        Assert.Equal(New Date(2024, 3, 1), mf.dtAvgStart.Value.Date)
        Assert.Equal(New Date(2024, 3, 31), mf.dtAvgEnd.Value.Date)
        ' No food was entered, so the average shown after the restart is expected to be "0".
        Assert.Equal("0", mf.lblAvgCalories.Text)
        mf.Close()
    End Sub

    <Fact>
    Public Sub ResearchNotesStay()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlResearch)
        Answering(Sub(f)
                      Dim d As GalsaLia.TopicEdit = f
                      d.TextBox1.Text = "Migraine"
                      d.Button1.PerformClick()
                  End Sub, Sub() mf.btnNewTopic.PerformClick())
        mf.rtfResearch.Text = "Triggers: cheese"
        SwitchBack(mf, mf.pnlResearch)
        Assert.Equal("Migraine", mf.cbResearchTitle.Text)
        Assert.Equal("Triggers: cheese", mf.rtfResearch.Text.TrimEnd())
        mf = Restart(mf)
        CallPrivate(mf, "ShowPanel", mf.pnlResearch)
        mf.cbResearchTitle.SelectedIndex = 0
        Assert.Equal("Triggers: cheese", mf.rtfResearch.Text.TrimEnd())
        mf.Close()
    End Sub

    <Fact>
    Public Sub AppointmentIsListedInTheRangeKept()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlDoctor)
        ' A doctor record is added through the Doctor panel's button before the appointment is
        ' added.
        mf.btnAddDoctor.PerformClick()
        CallPrivate(mf, "ShowPanel", mf.pnlAppointments)
        Answering(Sub(f)
                      Dim d As GalsaLia.AddAppointment = f
                      d.TextBox1.Text = "Checkup"
                      d.Button1.PerformClick()
                  End Sub, Sub() mf.btnAddAppt.PerformClick())
        ' The range ends nine days from today, so the new appointment falls inside it; after the
        ' restart this same end value must come back.
        Dim till As Date = Date.Today.AddDays(9)
        mf.dtApptTo.Value = till
        SwitchBack(mf, mf.pnlAppointments)
        ' SubItems(1) is the column read as the subject, and exactly one row, "Checkup", is
        ' expected.
        Assert.Equal({"Checkup"}, mf.lvAppointments.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
        mf = Restart(mf)
        CallPrivate(mf, "ShowPanel", mf.pnlAppointments)
        Assert.Equal(till, mf.dtApptTo.Value)
        Assert.Equal(1, mf.lvAppointments.Items.Count)
        ' The item's Tag carries the appointment, and its ID is the row key used to check that the
        ' subject reached hdAppointments.
        Dim appt As GalsaLia.AppointmentData = mf.lvAppointments.Items(0).Tag
        Dim db As New GalsaLia.SysDB
        Dim r = db.GetReader("select subject from hdAppointments where id = " & appt.ID)
        Assert.True(r.Read())
        Assert.Equal("Checkup", r("subject").ToString())
        r.Close()
        db.CloseConnection()
        ' Moving the start to tomorrow must empty the list, which shows that the list follows
        ' dtApptFrom and that the appointment lies before tomorrow.
        mf.dtApptFrom.Value = Date.Today.AddDays(1)
        Assert.Empty(mf.lvAppointments.Items)
        mf.Close()
    End Sub

    <Fact>
    Public Sub PrintChoicesStay()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlPrint)
        mf.chkPrnInsurance.Checked = False
        mf.chkPrnAppointments.Checked = False
        ' Choosing rbDetails must also clear rbTotals; both are checked after the restart.
        mf.rbDetails.Checked = True
        mf.dtReleaseStart.Value = New Date(2024, 5, 2)
        SwitchBack(mf, mf.pnlPrint)
        mf = Restart(mf)
        CallPrivate(mf, "ShowPanel", mf.pnlPrint)
        Assert.False(mf.chkPrnInsurance.Checked)
        Assert.False(mf.chkPrnAppointments.Checked)
        Assert.True(mf.rbDetails.Checked)
        Assert.False(mf.rbTotals.Checked)
        Assert.Equal(New Date(2024, 5, 2), mf.dtReleaseStart.Value.Date)
        mf.Close()
    End Sub

    <Fact>
    Public Sub OptionsSavedComeBackAfterRestart()
        Dim dir As String = FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlOptions)
        ' NotEmpty guards the Items(Count - 1) lookup below, so the chosen font is always one the
        ' list offers.
        Assert.NotEmpty(mf.cbDefaultFont.Items)
        Dim font As String = mf.cbDefaultFont.Items(mf.cbDefaultFont.Items.Count - 1).ToString()
        mf.cbDefaultFont.Text = font
        mf.cbDefaultFontSize.Text = "14"
        mf.cbPrinterFontSize.Text = "9"
        mf.cbColorScheme.Text = "Dark"
        ' The test's own data folder is used as the backup folder because it is a directory that
        ' exists.
        mf.txtBackup.Text = dir
        ' Button51 is the click that stores the options; the restart then shows what was kept.
        mf.Button51.PerformClick()
        mf = Restart(mf)
        CallPrivate(mf, "ShowPanel", mf.pnlOptions)
        Assert.Equal(font, mf.cbDefaultFont.Text)
        Assert.Equal("14", mf.cbDefaultFontSize.Text)
        Assert.Equal("9", mf.cbPrinterFontSize.Text)
        Assert.Equal("Dark", mf.cbColorScheme.Text)
        Assert.Equal(dir, mf.txtBackup.Text)
        ' chkBackupExit is never touched, so it must stay unchecked.
        Assert.False(mf.chkBackupExit.Checked)
        ' The default size of 14 must also be applied to the record text boxes, checked here on
        ' rtfEye.
        Assert.Equal(14.0F, mf.rtfEye.Font.Size)
        mf.Close()
    End Sub

    <Fact>
    Public Sub ImmunizationNotesStay()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlImmune)
        ' Two immunizations are added, Tetanus dated 1 Jan 2020 and Measles dated 1 Jan 2021; each
        ' answer reads name from its own iteration.
        For Each name As String In {"Tetanus", "Measles"}
            Answering(Sub(f)
                          Dim d As GalsaLia.AddImmunization = f
                          d.cbTitle.Text = name
                          d.dtDate.Value = If(name = "Tetanus", New Date(2020, 1, 1), New Date(2021, 1, 1))
                          d.Button1.PerformClick()
                      End Sub, Sub() mf.btnAddImmunization.PerformClick())
        Next
        ' Tetanus is selected first, so the notes typed next belong to it.
        mf.lvImmune.Items(0).Selected = True
        mf.rtfImmune.Text = "Booster due 2030"
        SwitchBack(mf, mf.pnlImmune)
        ' The list keeps the order in which the entries were added.
        Assert.Equal({"Tetanus", "Measles"}, mf.lvImmune.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal("Booster due 2030", mf.rtfImmune.Text.TrimEnd())
        mf = Restart(mf)
        CallPrivate(mf, "ShowPanel", mf.pnlImmune)
        ' Selecting Measles must show empty notes and selecting Tetanus must show its own, so
        ' notes are kept per immunization.
        mf.lvImmune.Items(1).Selected = True
        Assert.Equal("", mf.rtfImmune.Text.TrimEnd())
        mf.lvImmune.Items(0).Selected = True
        Assert.Equal("Booster due 2030", mf.rtfImmune.Text.TrimEnd())
        mf.Close()
    End Sub

End Class
