' The profile list, and the panels that keep what a user types across a panel switch and a
' restart of the program.
Public Class ProfilePanelTests

    ''' <summary>Runs act; fails if it opens any window.</summary>
    Private Shared Sub Quietly(ByVal act As Action)
        ' Each window Dismissing reports becomes its type name and caption, so a failure names the
        ' window that opened; an empty list passes.
        Assert.Empty(Dismissing(act).Select(Function(f) f.GetType().Name & ": " & f.Text))
    End Sub

    ''' <summary>
    ''' Makes a profile, opens the panel and lets type fill it in; then check runs after a switch to
    ''' another panel and back, and again after a restart.
    ''' </summary>
    Private Shared Sub Keeps(ByVal panel As Func(Of GalsaLia.MainForm, Panel), ByVal type As Action(Of GalsaLia.MainForm), ByVal check As Action(Of GalsaLia.MainForm))
        ' Only the first start runs on fresh data. The second start below does not call FreshData,
        ' so what check sees there can only come from what this first run kept.
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ' Every ShowPanel runs through Quietly, so a switch that raises a prompt or an error
        ' window fails the test.
        Quietly(Sub() CallPrivate(mf, "ShowPanel", panel(mf)))
        type(mf)
        ' The switch away and back is the first trip that check has to survive: the second
        ' ShowPanel loads the panel's fields again.
        Quietly(Sub() CallPrivate(mf, "ShowPanel", mf.pnlWelcome))
        Quietly(Sub() CallPrivate(mf, "ShowPanel", panel(mf)))
        check(mf)
        ' Closing runs through Quietly too, so a save prompt or error window on close fails here.
        Quietly(Sub() mf.Close())

        mf = StartMain()
        ' The restart must come back on the last user, so the panel below shows Ana's data without
        ' a profile being chosen.
        Assert.Equal("Ana", mf.cbUserName.Text)
        Quietly(Sub() CallPrivate(mf, "ShowPanel", panel(mf)))
        check(mf)
        Quietly(Sub() mf.Close())
    End Sub

    ''' <summary>Clicks button and fills in the title dialog it opens.</summary>
    Private Shared Sub AddTitled(ByVal button As Button, ByVal title As String)
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                ' The title box is looked for under both names the dialogs use, with txtTitle
                ' first. TryCast gives Nothing when the first control found is not a TextBox.
                Dim t As TextBox = TryCast(f.Controls.Find("txtTitle", True).Concat(f.Controls.Find("txtCondition", True)).FirstOrDefault(), TextBox)
                If t Is Nothing Then
                    ' A window with neither box, such as a message box, is cancelled rather than
                    ' filled in.
                    f.DialogResult = DialogResult.Cancel
                Else
                    t.Text = title
                    DirectCast(f.Controls.Find("Button1", True)(0), Button).PerformClick()
                End If
            End Sub,
            Sub() button.PerformClick())
        ' Exactly one window may open, the title dialog; an error window or extra prompt makes a
        ' second and fails here.
        Assert.Single(seen)
    End Sub

    <Fact>
    Public Sub ProfileListShowsNewProfilesAndReselectsTheLastUser()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        ' Bo is made before Ana, so the order asserted after the restart is not simply the order
        ' the profiles were made in.
        NewProfile(mf, "Bo")
        NewProfile(mf, "Ana")
        ' Selecting Bo last makes Bo the user that the restart must select again.
        Quietly(Sub() mf.cbUserName.SelectedIndex = mf.cbUserName.Items.IndexOf("Bo"))
        Quietly(Sub() mf.Close())

        mf = StartMain()
        ' The <New Profile> entry stays first, ahead of the saved profiles.
        Assert.Equal({"<New Profile>", "Ana", "Bo"}, mf.cbUserName.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        Assert.Equal("Bo", mf.cbUserName.Text)

        ' Yes to "delete?", then the "deleted" notice; an error window would make a third.
        Assert.Equal(2, Answering(Sub(f) f.DialogResult = DialogResult.Yes, Sub() CallPrivate(mf, "BeginDeleteProfile")).Count)
        Assert.Equal({"<New Profile>", "Ana"}, mf.cbUserName.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        ' Deleting the selected profile leaves nothing selected; Ana is not picked in its place.
        Assert.Equal(-1, mf.cbUserName.SelectedIndex)
        Quietly(Sub() mf.Close())
    End Sub

    <Fact>
    Public Sub DeletingAProfileTakesItsOwnRemindersOnly()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ' UserID is read right after each NewProfile, while that profile is the loaded one.
        Dim ana As Integer = GetField(mf, "UserID")
        NewProfile(mf, "Bo")
        Dim bo As Integer = GetField(mf, "UserID")
        ' Bo's appointment comes first, so its id equals the id of Ana's first reminder.
        Dim db As New GalsaLia.SysDB
        ' Counted from 1, these appointments get id 1 for Bo and ids 2 and 3 for Ana. The
        ' reminders below get ids 1, 2 and 3 and point at appointments 2, 3 and 1, so reminder 1
        ' belongs to Ana, while appointment 1 is Bo's.
        For Each userid As Integer In {bo, ana, ana}
            db.ExecuteParams("insert into hdAppointments(userid, subject) values(?, ?)", userid, "Checkup")
        Next
        For Each apptid As Integer In {2, 3, 1}
            db.ExecuteParams("insert into hdReminders(apptid, remindmins, original) values(?, ?, ?)", apptid, 15, 15)
        Next

        ' Bo, made last, is the loaded profile and is the one deleted. Only the reminder with
        ' apptid 1 may go, which leaves apptids 2 and 3.
        Assert.Equal(2, Answering(Sub(f) f.DialogResult = DialogResult.Yes, Sub() CallPrivate(mf, "BeginDeleteProfile")).Count)
        Assert.Equal({"2", "3"}, Stored("select apptid as v from hdReminders order by apptid"))
        Quietly(Sub() mf.Close())
    End Sub

    <Fact>
    Public Sub NamePanelKeepsPersonalDetails()
        Keeps(Function(m) m.pnlName,
              Sub(m)
                  m.txtFirstName.Text = "Ana"
                  m.txtLastName.Text = "Lee"
                  m.dtBirthDate.Value = New Date(1980, 5, 17)
                  ' Index 1 of these two lists reads Female and Yes, as check asserts. cbDrinker
                  ' is never touched and must come back as No.
                  m.cbGender.SelectedIndex = 1
                  m.cbSmoker.SelectedIndex = 1
                  m.chkDonor.Checked = True
              End Sub,
              Sub(m)
                  Assert.Equal("Lee", m.txtLastName.Text)
                  ' .Date drops any time of day the picker carries.
                  Assert.Equal(New Date(1980, 5, 17), m.dtBirthDate.Value.Date)
                  Assert.Equal("Female", m.cbGender.Text)
                  Assert.Equal("Yes", m.cbSmoker.Text)
                  Assert.Equal("No", m.cbDrinker.Text)
                  Assert.True(m.chkDonor.Checked)
              End Sub)
    End Sub

    <Fact>
    Public Sub InsurancePanelKeepsItsNotes()
        Keeps(Function(m) m.pnlInsurance,
              Sub(m) m.rtfInsurance.Text = "Plan 42",
              Sub(m) Assert.Equal("Plan 42", m.rtfInsurance.Text.Trim()))
    End Sub

    <Fact>
    Public Sub DoctorPanelKeepsTheNewDoctor()
        Keeps(Function(m) m.pnlDoctor,
              Sub(m)
                  ' The fields are filled after btnAddDoctor makes the entry; check expects the
                  ' list to show title, first name and last name joined by spaces.
                  m.btnAddDoctor.PerformClick()
                  m.cbDoctorTitle.Text = "Dr."
                  m.txtDocFName.Text = "Greg"
                  m.txtDocLName.Text = "House"
                  m.rtfDocNotes.Text = "Tuesdays"
              End Sub,
              Sub(m)
                  Assert.Equal({"Dr. Greg House"}, m.lbDoctorList.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
                  Assert.Equal("House", m.txtDocLName.Text)
                  Assert.Equal("Tuesdays", m.rtfDocNotes.Text.Trim())
                  ' After the reload the fields must be editable, not only filled.
                  Assert.True(m.txtDocLName.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub ContactsPanelKeepsContactsAndNotes()
        Keeps(Function(m) m.pnlContacts,
              Sub(m)
                  m.txtEContact2.Text = "Bo"
                  m.txtEPhone2.Text = "555-0100"
                  m.rtfContacts.Text = "Tall"
              End Sub,
              Sub(m)
                  Assert.Equal("Bo", m.txtEContact2.Text)
                  Assert.Equal("555-0100", m.txtEPhone2.Text)
                  Assert.Equal("Tall", m.rtfContacts.Text.Trim())
              End Sub)
    End Sub

    <Fact>
    Public Sub HistoryPanelKeepsAConditionsNotes()
        Keeps(Function(m) m.pnlHistory,
              Sub(m)
                  AddTitled(m.btnAddCondition, "Asthma")
                  ' The condition is selected before the notes are typed, so the notes are tied to
                  ' it; check finds it selected again.
                  m.lbConditions.SelectedIndex = 0
                  m.rtfHistory.Text = "Since 2001"
              End Sub,
              Sub(m)
                  Assert.Equal("Asthma", m.lbConditions.SelectedItem.ToString())
                  Assert.Equal("Since 2001", m.rtfHistory.Text.Trim())
              End Sub)
    End Sub

    <Fact>
    Public Sub SymptomDiaryKeepsAnEntrysNotes()
        Keeps(Function(m) m.pnlGalsaLia,
              Sub(m)
                  AddTitled(m.Button1, "Headache")
                  m.cbSymptoms.SelectedIndex = 0
                  m.rtfGalsaLia.Text = "Left side"
              End Sub,
              Sub(m)
                  ' An entry is listed as its title followed by a part in brackets, so only the
                  ' start is matched.
                  Assert.StartsWith("Headache (", m.cbSymptoms.Text)
                  Assert.Equal("Left side", m.rtfGalsaLia.Text.Trim())
              End Sub)
    End Sub

    <Fact>
    Public Sub RecommendPanelKeepsAnEntrysNotes()
        Keeps(Function(m) m.pnlRecommend,
              Sub(m)
                  AddTitled(m.btnNewRecommend, "Rest")
                  m.rtfRecommend.Text = "Two weeks"
              End Sub,
              Sub(m)
                  Assert.StartsWith("Rest (", m.cbRecommendDate.Text)
                  Assert.Equal("Two weeks", m.rtfRecommend.Text.Trim())
              End Sub)
    End Sub

    <Fact>
    Public Sub PrescriptionsPanelKeepsAPrescription()
        Keeps(Function(m) m.pnlPrescriptions,
              Sub(m)
                  ' New runs through Quietly: unlike the title-based lists, it must open no
                  ' dialog.
                  Quietly(Sub() m.btnNewPrescription.PerformClick())
                  m.lbPrescriptions.SelectedIndex = 0
                  m.txtPrescName.Text = "Ibuprofen"
                  m.txtPrescAmount.Text = "200 mg"
                  m.udUnit.Value = 3
                  m.chkCurrent.Checked = True
              End Sub,
              Sub(m)
                  Assert.Equal("Ibuprofen", m.lbPrescriptions.SelectedItem.ToString())
                  Assert.Equal("200 mg", m.txtPrescAmount.Text)
                  ' Up-down values are Decimal, hence the literal 3D.
                  Assert.Equal(3D, m.udUnit.Value)
                  Assert.True(m.chkCurrent.Checked)
                  Assert.True(m.txtPrescAmount.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub SupplementsPanelKeepsASupplement()
        Keeps(Function(m) m.pnlSupplements,
              Sub(m)
                  Quietly(Sub() m.Button7.PerformClick())
                  ' The new entry is selected before its fields are typed, as with prescriptions,
                  ' so the values go with it.
                  m.lbSupplements.SelectedIndex = 0
                  m.txtSuppName.Text = "Zinc"
                  m.txtSuppDosage.Text = "5 mg"
                  m.udSuppFreq.Value = 2
              End Sub,
              Sub(m)
                  Assert.Equal("Zinc", m.lbSupplements.SelectedItem.ToString())
                  Assert.Equal("5 mg", m.txtSuppDosage.Text)
                  Assert.Equal(2D, m.udSuppFreq.Value)
              End Sub)
    End Sub

End Class
