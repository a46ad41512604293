' The main window's handlers: the links, the note toolbars, the edit menu, each list's
' New/Remove/select, and the slips mended in them.
Public Class MainFormEventTests

    ''' <summary>The main window on fresh data, with the new profile "Ana" loaded.</summary>
    Private Shared Function Started() As GalsaLia.MainForm
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        Return mf
    End Function

    ''' <summary>
    ''' Runs act. A dialog of the program's own is handed to fill, when given; any other window, a
    ''' message box, is answered Yes. Fails if an ErrorForm opens. Returns the windows' type names.
    ''' </summary>
    Private Shared Function Answer(ByVal act As Action, Optional ByVal fill As Action(Of Form) = Nothing) As String()
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                If fill IsNot Nothing AndAlso f.GetType().Assembly Is GetType(GalsaLia.MainForm).Assembly AndAlso Not TypeOf f Is GalsaLia.ErrorForm Then
                    fill(f)
                Else
                    f.DialogResult = DialogResult.Yes
                End If
            End Sub, act)
        Assert.Empty(seen.OfType(Of GalsaLia.ErrorForm)().Select(Function(f) String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text))))
        Return seen.Select(Function(f) f.GetType().Name).ToArray()
    End Function

    ''' <summary>Fills in a title dialog (AddCondition, AddNewSymptom, TopicEdit, …) and presses OK.</summary>
    Private Shared Sub Titled(ByVal f As Form, ByVal title As String)
        For Each name As String In {"txtTitle", "txtCondition", "TextBox1", "cbTitle"}
            For Each c As Control In f.Controls.Find(name, True)
                c.Text = title
            Next
        Next
        DirectCast(f.Controls.Find("Button1", True)(0), Button).PerformClick()
    End Sub

    Private Shared Sub Click(ByVal link As LinkLabel)
        Answer(Sub() CallPrivate(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)))
    End Sub

    Private Shared Function Items(ByVal list As Object) As String()
        Return CType(list.Items, IEnumerable).Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub EachLinkOpensItsPanel()
        Dim mf As GalsaLia.MainForm = Started()
        Dim links() As LinkLabel = {mf.LinkAppt, mf.LinkDiet, mf.LinkHelp, mf.LinkImmune, mf.LinkOptions, mf.LinkPrint, mf.LinkSpecial, mf.LinkWelcome, mf.LinkUser}
        Dim panels() As Panel = {mf.pnlAppointments, mf.pnlDiet, mf.pnlHelp, mf.pnlImmune, mf.pnlOptions, mf.pnlPrint, mf.pnlSpecial, mf.pnlWelcome, mf.pnlSignin}
        For i As Integer = 0 To links.Length - 1
            Click(links(i))
            Assert.True(panels(i).Visible, links(i).Name)
            Assert.Same(panels(i), GetField(mf, "OpenPanel"))
        Next
        Answer(Sub() mf.Close())
    End Sub

    <Fact>
    Public Sub BirthDateShowsTheAgeAndTheBoxesHaveTheEditMenu()
        Dim mf As GalsaLia.MainForm = Started()
        mf.dtBirthDate.Value = Date.Today.AddYears(-30).AddDays(1)
        Assert.Equal("29", mf.LabelAge.Text)
        mf.dtBirthDate.Value = Date.Today.AddYears(-30)
        Assert.Equal("30", mf.LabelAge.Text)

        ' The menu's items act on the box it was opened on; Mono's menu loop can't be driven here.
        Assert.Same(mf.EditContext, mf.txtFirstName.ContextMenu)
        Assert.Same(mf.EditContext, mf.rtfHistory.ContextMenu)
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' Each toolbar aligns and bolds the text of its own box (bold through SelectionFont where
    ''' SendMessage is not answered, as under Mono); the highlight menu must find the box of the
    ''' panel its link opened.
    ''' </summary>
    <Fact>
    Public Sub EachToolbarFormatsItsOwnNoteBox()
        Dim mf As GalsaLia.MainForm = Started()
        Dim bars() As ToolBar = {mf.ToolBar1, mf.ToolBar2, mf.ToolBar3, mf.ToolBar4, mf.ToolBar5, mf.ToolBar6, mf.ToolBar7, mf.ToolBar8, mf.ToolBar9}
        Dim boxes() As RichTextBox = {mf.rtfInsurance, mf.rtfHistory, mf.rtfResearch, mf.rtfRecommend, mf.rtfDocNotes, mf.rtfGalsaLia, mf.rtfEye, mf.rtfContacts, mf.rtfImmune}
        For i As Integer = 0 To bars.Length - 1
            boxes(i).Text = "Policy 42"
            boxes(i).SelectAll()
            Dim center As ToolBarButton = bars(i).Buttons.Cast(Of ToolBarButton)().First(Function(b) "center".Equals(b.Tag))
            CallPrivate(bars(i), "OnButtonClick", New ToolBarButtonClickEventArgs(center))
            Assert.Equal(HorizontalAlignment.Center, boxes(i).SelectionAlignment)
            Dim bold As ToolBarButton = bars(i).Buttons.Cast(Of ToolBarButton)().First(Function(b) "bold".Equals(b.Tag))
            CallPrivate(bars(i), "OnButtonClick", New ToolBarButtonClickEventArgs(bold))
            Assert.True(boxes(i).SelectionFont.Bold, bars(i).Name)
        Next
        Click(mf.LinkImmune)
        mf.HLYellow.PerformClick()
        mf.HLNone.PerformClick()
        Answer(Sub() mf.Close())
    End Sub

    <Fact>
    Public Sub ConditionsAndAllergiesAreAddedAndRemoved()
        Dim mf As GalsaLia.MainForm = Started()
        Click(mf.LinkHistory)
        Answer(Sub() mf.btnAddCondition.PerformClick(), Sub(f) Titled(f, "Asthma"))
        Answer(Sub() mf.btnAddAllergy.PerformClick(), Sub(f) Titled(f, "Pollen"))
        Assert.Equal({"Asthma"}, Items(mf.lbConditions))
        Assert.Equal({"Pollen"}, Items(mf.lbAllergies))
        Assert.Equal({"Asthma"}, Stored("select condition as v from hdConditions where type = 'V'"))
        Assert.Equal({"Pollen"}, Stored("select condition as v from hdConditions where type = 'A'"))

        mf.lbConditions.SelectedIndex = 0
        mf.rtfHistory.Text = "since 1990"
        Answer(Sub() mf.btnRemoveCondition.PerformClick())
        Assert.Empty(Items(mf.lbConditions))
        Assert.Equal("", mf.rtfHistory.Text)
        Assert.Equal({"Pollen"}, Stored("select condition as v from hdConditions"))
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' The symptom diary and the eye exams: the first entry keeps the notes already typed, each
    ''' entry keeps its own notes across a selection, and Remove selects the neighbour.
    ''' </summary>
    <Fact>
    Public Sub DatedEntriesKeepTheirOwnNotes()
        Dim mf As GalsaLia.MainForm = Started()
        For Each p In {New With {.link = mf.LinkGalsaLia, .add = mf.Button1, .remove = mf.Button3, .list = mf.cbSymptoms, .box = mf.rtfGalsaLia, .table = "hdSymptoms"},
                       New With {.link = mf.LinkEye, .add = mf.btnNewEyeExam, .remove = mf.btnRemoveEyeExam, .list = mf.cbEyeExamDate, .box = mf.rtfEye, .table = "hdOptometry"}}
            Click(p.link)
            p.box.Text = "typed first"
            Answer(Sub() p.add.PerformClick(), Sub(f) Titled(f, "Headache"))
            Answer(Sub() p.add.PerformClick(), Sub(f) Titled(f, "Fever"))
            Assert.Equal("", p.box.Text.Trim())
            p.box.Text = "high"
            Answer(Sub() p.list.SelectedIndex = 0)
            Assert.Equal("typed first", p.box.Text.Trim())
            Assert.Equal({"Headache", "Fever"}, Stored("select title as v from " & p.table & " order by id"))
            Assert.Contains("high", Stored("select notes as v from " & p.table & " where title = 'Fever'")(0))

            Answer(Sub() p.remove.PerformClick())
            Assert.Equal({"Fever"}, Stored("select title as v from " & p.table))
            Assert.Equal(0, p.list.SelectedIndex)
            Assert.Equal("high", p.box.Text.Trim())
        Next
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' A new prescription or supplement is saved as the selection moves on, a selected one is shown,
    ''' and Remove empties the fields. The supplements panel is saved on a switch (a mended slip).
    ''' </summary>
    <Fact>
    Public Sub PrescriptionsAndSupplementsAreAddedShownAndRemoved()
        Dim mf As GalsaLia.MainForm = Started()
        Click(mf.LinkPrescriptions)
        Answer(Sub() mf.btnNewPrescription.PerformClick())
        Assert.Equal("[Prescription Name]", mf.txtPrescName.Text)
        mf.txtPrescName.Text = "Aspirin"
        Answer(Sub() mf.btnNewPrescription.PerformClick())
        Assert.Equal({"Aspirin", "[Prescription Name]"}, Stored("select drugname as v from hdPrescriptions order by id"))
        Answer(Sub() mf.lbPrescriptions.SelectedIndex = 0)
        Assert.Equal("Aspirin", mf.txtPrescName.Text)
        Answer(Sub() mf.btnRemovePrescription.PerformClick())
        Assert.Equal({"[Prescription Name]"}, Stored("select drugname as v from hdPrescriptions"))
        Assert.Equal("", mf.txtPrescName.Text)

        Click(mf.LinkSupp)
        Answer(Sub() mf.Button7.PerformClick())
        mf.txtSuppName.Text = "Zinc"
        Click(mf.LinkName)
        Assert.Equal({"Zinc"}, Stored("select vitamin as v from hdSupplements"))
        Click(mf.LinkSupp)
        Assert.Equal("Zinc", mf.txtSuppName.Text)
        Answer(Sub() mf.Button9.PerformClick())
        Assert.Empty(Stored("select vitamin as v from hdSupplements"))
        Assert.Equal("", mf.txtSuppName.Text)
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' A name typed into a new prescription or supplement and left (Leave puts the item back into
    ''' its list) stays with that entry when New makes the next one.
    ''' </summary>
    <Fact>
    Public Sub EachNewEntryKeepsTheNameTypedIntoIt()
        Dim mf As GalsaLia.MainForm = Started()
        For Each p In {New With {.link = mf.LinkPrescriptions, .add = mf.btnNewPrescription, .box = mf.txtPrescName, .sql = "select drugname as v from hdPrescriptions order by id"},
                       New With {.link = mf.LinkSupp, .add = mf.Button7, .box = mf.txtSuppName, .sql = "select vitamin as v from hdSupplements order by id"}}
            Click(p.link)
            For Each name As String In {"Aspirin", "Zinc"}
                Answer(Sub() p.add.PerformClick())
                p.box.Text = name
                CallPrivate(p.box, "OnLeave", EventArgs.Empty)
            Next
            Click(mf.LinkName)
            Assert.Equal({"Aspirin", "Zinc"}, Stored(p.sql))
        Next
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' A topic is added, renamed and removed through TopicEdit; the research toolbar's pop-out edits
    ''' the selected topic's notes in ExtraNotes and the panel shows them after.
    ''' </summary>
    <Fact>
    Public Sub ResearchTopicsAreAddedRenamedPoppedOutAndRemoved()
        Dim mf As GalsaLia.MainForm = Started()
        Click(mf.LinkResearch)
        Answer(Sub() mf.btnNewTopic.PerformClick(), Sub(f) Titled(f, "Diabetes"))
        mf.rtfResearch.Text = "read up"
        Answer(Sub() mf.btnNewTopic.PerformClick(), Sub(f) Titled(f, "Diet"))
        Answer(Sub() mf.btnRenameTopic.PerformClick(), Sub(f) Titled(f, "Diet plans"))
        Assert.Equal({"Diabetes", "Diet plans"}, Items(mf.cbResearchTitle))
        Assert.Equal({"Diabetes", "Diet plans"}, Stored("select title as v from hdResearch order by id"))
        Assert.Contains("read up", Stored("select notes as v from hdResearch where title = 'Diabetes'")(0))

        Dim popout As ToolBarButton = mf.ToolBar3.Buttons.Cast(Of ToolBarButton)().First(Function(b) "popout".Equals(b.Tag))
        Dim seen() As String = Answer(Sub() CallPrivate(mf.ToolBar3, "OnButtonClick", New ToolBarButtonClickEventArgs(popout)),
                                      Sub(f)
                                          Dim x As GalsaLia.ExtraNotes = f
                                          x.rtfExtraNotes.Text = "low carb"
                                          ' Later, so the save prompt of its closing gets answered too.
                                          x.BeginInvoke(New Action(AddressOf x.MenuItem3.PerformClick))
                                      End Sub)
        Assert.Equal("ExtraNotes", seen(0))
        Assert.Equal("low carb", mf.rtfResearch.Text.Trim())

        Answer(Sub() mf.btnRemoveTopic.PerformClick())
        Assert.Equal({"Diabetes"}, Stored("select title as v from hdResearch"))
        Assert.Equal("read up", mf.rtfResearch.Text.Trim())
        Answer(Sub() mf.Close())
    End Sub

    <Fact>
    Public Sub FatigueLevelsAreEditedViewedAndRemoved()
        Dim mf As GalsaLia.MainForm = Started()
        Click(mf.LinkChart)
        Answer(Sub() mf.cbSelectChart1.SelectedIndex = mf.cbSelectChart1.Items.IndexOf("Fatigue Chart"))
        Answer(Sub() mf.btnAddFatigue.PerformClick(), Sub(f) CType(f, GalsaLia.AddFatigue).Button1.PerformClick())
        mf.lvFatigue.Items(0).Selected = True
        Answer(Sub() mf.btnEditFatigue.PerformClick(),
               Sub(f)
                   Dim x As GalsaLia.AddFatigue = f
                   x.udLevel.Value = 7
                   x.Button1.PerformClick()
               End Sub)
        Assert.Equal("7", mf.lvFatigue.Items(0).Text)
        Assert.Equal({"7"}, Stored("select fatiguelevel as v from hdFatigue"))
        Assert.Equal({"FatigueChart"}, Answer(Sub() mf.btnViewFatigue.PerformClick(), Sub(f) f.Close()))

        mf.lvFatigue.Items(0).Selected = True
        Answer(Sub() mf.btnRemoveFatigue.PerformClick())
        Assert.Empty(mf.lvFatigue.Items)
        Assert.Empty(Stored("select fatiguelevel as v from hdFatigue"))
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' A double-click on an appointment opens it for editing; Print Data on the blood-pressure chart
    ''' asks for the dates PrintBPData reads, then for the printer.
    ''' </summary>
    <Fact>
    Public Sub AppointmentDoubleClickEditsAndBloodPressurePrintAsksForDates()
        Dim mf As GalsaLia.MainForm = Started()
        Dim uid As Integer = GetField(mf, "UserID")
        Dim db As New GalsaLia.SysDB
        db.Execute("insert into hdDoctor(userid, firstname, lastname) values(" & uid & ", 'Kim', 'Park')")
        db.Execute("insert into hdAppointments(userid, subject, datestamp, doctorid) values(" & uid & ", 'Check-up', #" & Date.Today.AddDays(1).ToString("MM/dd/yyyy") & " 10:00#, 1)")
        db.CloseConnection()
        Click(mf.LinkAppt)
        mf.lvAppointments.Items(0).Selected = True
        Assert.Equal({"AddAppointment"}, Answer(Sub() CallPrivate(mf.lvAppointments, "OnDoubleClick", EventArgs.Empty), Sub(f) f.DialogResult = DialogResult.Cancel))

        Click(mf.LinkChart)
        Answer(Sub() mf.cbSelectChart.SelectedIndex = mf.cbSelectChart.Items.IndexOf("Blood Pressure Chart"))
        Dim seen() As String = Answer(Sub() mf.btnPrintBPressure.PerformClick(),
                                      Sub(f)
                                          Dim x As GalsaLia.PrintChartData = f
                                          x.dtFrom.Value = New Date(2024, 3, 1)
                                          x.dtTo.Value = New Date(2024, 3, 5)
                                          x.AcceptButton.PerformClick()
                                      End Sub)
        Assert.Equal("PrintChartData", seen(0))
        Assert.Equal(2, seen.Length)
        Assert.Equal(New Date(2024, 3, 6), CDate(GetField(mf, "dtPainData2")).Date)
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' The slips mended: the chart panel is loaded on a switch, renaming a recommendation renames
    ''' it in hdRecommendations, and the first immunization takes the notes typed in rtfImmune.
    ''' </summary>
    <Fact>
    Public Sub ChartPanelLoadsRecommendationRenamesAndImmunizationTakesItsNotes()
        Dim mf As GalsaLia.MainForm = Started()
        Dim db As New GalsaLia.SysDB
        db.Execute("insert into hdWeight(userid, weight, datestamp) values(" & GetField(mf, "UserID") & ", 70, #03/01/2024#)")
        db.CloseConnection()
        Click(mf.LinkChart)
        Assert.Equal(1, mf.lvWeight.Items.Count)

        Click(mf.LinkRecommend)
        Answer(Sub() mf.btnNewRecommend.PerformClick(), Sub(f) Titled(f, "Check-up"))
        Answer(Sub() mf.btnRenameRecommend.PerformClick(), Sub(f) Titled(f, "Follow-up"))
        Assert.Equal({"Follow-up"}, Stored("select title as v from hdRecommendations"))

        Click(mf.LinkImmune)
        mf.rtfImmune.Text = "given at school"
        Answer(Sub() mf.btnAddImmunization.PerformClick(), Sub(f) Titled(f, "Tetanus"))
        Assert.Contains("given at school", Stored("select notes as v from hdImmunizations")(0))
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>
    ''' Removing the shown recommendation shows the other's notes, and renaming a vaccination the
    ''' new name, with no error window (Answer fails on one).
    ''' </summary>
    <Fact>
    Public Sub RecommendationRemovesAndVaccinationRenamesCleanly()
        Dim mf As GalsaLia.MainForm = Started()
        Click(mf.LinkRecommend)
        Answer(Sub() mf.btnNewRecommend.PerformClick(), Sub(f) Titled(f, "Check-up"))
        mf.rtfRecommend.Text = "rest a week"
        Answer(Sub() mf.btnNewRecommend.PerformClick(), Sub(f) Titled(f, "Follow-up"))
        Answer(Sub() mf.btnRemoveRecommend.PerformClick())
        Assert.Equal({"Check-up"}, Stored("select title as v from hdRecommendations"))
        Assert.Equal("rest a week", mf.rtfRecommend.Text.Trim())

        Click(mf.LinkImmune)
        Answer(Sub() mf.btnAddImmunization.PerformClick(), Sub(f) Titled(f, "Tetanus"))
        mf.lvImmune.Items(0).Selected = True
        Answer(Sub() mf.btnEditImmunization.PerformClick(), Sub(f) Titled(f, "Tetanus booster"))
        Assert.Equal("Tetanus booster", mf.lvImmune.Items(0).Text)
        Answer(Sub() mf.Close())
    End Sub

    ''' <summary>With no URL handler on the PATH, a web or mail link shows the error window and the program goes on.</summary>
    <Fact>
    Public Sub LinkWithNoUrlHandlerLeavesTheProgramRunning()
        Dim mf As GalsaLia.MainForm = Started()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName)
        Try
            For Each link As LinkLabel In {mf.LinkLabel1, mf.LinkLabel2}
                Dim seen As List(Of Form) = Dismissing(Sub() CallPrivate(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)))
                Assert.Equal({"ErrorForm"}, seen.Select(Function(f) f.GetType().Name).ToArray())
            Next
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        Answer(Sub() mf.Close())
    End Sub

End Class
