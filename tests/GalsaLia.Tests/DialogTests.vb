' The Charts panel's entry dialogs and the blood pressure chart, opened as MainForm opens them.
Public Class DialogTests

    ''' <summary>A main window on fresh data with a new profile.</summary>
    Private Function StartWithProfile() As GalsaLia.MainForm
        ' Fresh data, a running main window and one profile are all the chart dialogs need to
        ' open.
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Test")
        Return mf
    End Function

    ''' <summary>
    ''' Opens the Charts panel and picks a chart in whichever of the three selectors lists it, as a
    ''' user does.
    ''' </summary>
    Private Sub PickChart(ByVal mf As GalsaLia.MainForm, ByVal chart As String)
        CallPrivate(mf, "ShowPanel", mf.pnlChart)
        For Each cb As ComboBox In {mf.cbSelectChart, mf.cbSelectChart1, mf.cbSelectChart2}
            ' Setting SelectedIndex raises the same selection change as a user's pick.
            If cb.Items.Contains(chart) Then cb.SelectedIndex = cb.Items.IndexOf(chart)
        Next
    End Sub

    ''' <summary>
    ''' Clicks button; the dialog T it opens is filled in by fill and its OK clicked. Fails if any
    ''' other window opens (a refusal, an ErrorForm).
    ''' </summary>
    Private Sub OkThrough(Of T As Form)(ByVal button As Button, ByVal fill As Action(Of T))
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                ' Any window other than T is cancelled, but it still appears in seen, which makes
                ' the assert below fail.
                If TypeOf f Is T Then
                    fill(DirectCast(f, T))
                    f.AcceptButton.PerformClick()
                Else
                    f.DialogResult = DialogResult.Cancel
                End If
            End Sub,
            Sub() button.PerformClick())
        ' seen must hold exactly one window, the dialog T.
        Assert.Equal({GetType(T).Name}, seen.Select(Function(f) f.GetType().Name).ToArray())
    End Sub

    ''' <summary>
    ''' Clicks button; the dialog T it opens is filled in by fill and its OK clicked, which must
    ''' show the program's message and leave the dialog open; then the dialog is cancelled. The
    ''' clicks are queued on the dialog, so each modal window is answered after the one before it
    ''' has opened.
    ''' </summary>
    Private Sub Refused(Of T As Form)(ByVal button As Button, ByVal fill As Action(Of T))
        Dim dialog As Form = Nothing
        Dim stayedOpen As Boolean = False
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                If TypeOf f Is T Then
                    ' The dialog is kept so the later message handler can check it and then close
                    ' it.
                    dialog = f
                    fill(DirectCast(f, T))
                    ' BeginInvoke queues the OK click on the dialog's own message loop, so the
                    ' click runs after ShowDialog has started and the message it raises can open
                    ' modally in turn.
                    f.BeginInvoke(New MethodInvoker(AddressOf f.AcceptButton.PerformClick))
                Else
                    ' Any window other than T here is the refusal message; it is answered OK, and
                    ' a check is queued on the dialog to run once the message has closed.
                    f.DialogResult = DialogResult.OK
                    dialog.BeginInvoke(New MethodInvoker(Sub()
                                                             ' stayedOpen is True only if the dialog is still
                                                             ' visible with no result set, meaning OK did not
                                                             ' close it.
                                                             stayedOpen = dialog.Visible AndAlso dialog.DialogResult = DialogResult.None
                                                             ' Cancelling ends the dialog so the button click can
                                                             ' return.
                                                             dialog.DialogResult = DialogResult.Cancel
                                                         End Sub))
                End If
            End Sub,
            Sub() button.PerformClick())
        ' The message is matched by its title text, while the dialog is matched by its type name.
        Assert.Equal({GetType(T).Name, "GalsaLia!™"}, seen.Select(Function(f) If(TypeOf f Is T, f.GetType().Name, f.Text)).ToArray())
        Assert.True(stayedOpen, GetType(T).Name & " closed after refusing")
    End Sub

    Private Function OnlyEntry(Of T)(ByVal lv As ListView) As T
        ' Exactly one row must exist; it is selected so the Edit button acts on it.
        Assert.Equal(1, lv.Items.Count)
        lv.Items(0).Selected = True
        Return DirectCast(lv.Items(0).Tag, T)
    End Function

    Private Sub CloseMain(ByVal mf As GalsaLia.MainForm)
        ' Dismissing closes any window that opens while the main form closes.
        Dismissing(Sub() mf.Close())
        mf.Dispose()
    End Sub

    <Fact>
    Public Sub BloodPressureIsAddedEditedAndCharted()
        Dim mf As GalsaLia.MainForm = StartWithProfile()
        PickChart(mf, "Blood Pressure Chart")
        OkThrough(Of GalsaLia.AddBPressure)(mf.btnAddBPressure, Sub(d)
                                                                     d.TextBox1.Text = "120"
                                                                     d.TextBox2.Text = "80"
                                                                     d.TextBox3.Text = "70"
                                                                 End Sub)
        OnlyEntry(Of GalsaLia.CBloodPressure)(mf.lvBPressure)
        ' Only the systolic value is changed; the assert below shows the other two are kept.
        OkThrough(Of GalsaLia.AddBPressure)(mf.btnEditBPressure, Sub(d) d.TextBox1.Text = "130")
        Dim bp As GalsaLia.CBloodPressure = OnlyEntry(Of GalsaLia.CBloodPressure)(mf.lvBPressure)
        Assert.Equal({130, 80, 70}, {bp.Systolic, bp.Diastolic, bp.Pulse})

        ' The chart window reads the reading in its date range and draws it without an error.
        Dim charted As Integer = -1
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                If TypeOf f Is GalsaLia.BloodPressure Then
                    ' Refresh forces Panel1 to paint, so an error while drawing the chart shows up
                    ' here.
                    DirectCast(f, GalsaLia.BloodPressure).Panel1.Refresh()
                    ' readings is the chart's private list of loaded readings; a count of 1 means
                    ' the single reading fell in the chart's range.
                    charted = CType(GetField(f, "readings"), List(Of GalsaLia.CBloodPressure)).Count
                End If
                f.DialogResult = DialogResult.Cancel
            End Sub,
            Sub() mf.btnViewBPressure.PerformClick())
        Assert.Equal({"BloodPressure"}, seen.Select(Function(f) f.GetType().Name).ToArray())
        Assert.Equal(1, charted)
        CloseMain(mf)
    End Sub

    <Fact>
    Public Sub CholesterolIsAddedAndEdited()
        Dim mf As GalsaLia.MainForm = StartWithProfile()
        PickChart(mf, "Cholesterol Chart")
        OkThrough(Of GalsaLia.AddCholesterol)(mf.btnAddCholesterol, Sub(d)
                                                                         d.TextBox1.Text = "200"
                                                                         d.TextBox2.Text = "120"
                                                                         d.TextBox3.Text = "50"
                                                                         d.TextBox4.Text = "150"
                                                                         d.udFasting.Value = 12
                                                                     End Sub)
        OnlyEntry(Of GalsaLia.CCholesterol)(mf.lvCholesterol)
        ' Only LDL is changed; the assert shows the other four values are kept.
        OkThrough(Of GalsaLia.AddCholesterol)(mf.btnEditCholesterol, Sub(d) d.TextBox2.Text = "110")
        Dim ch As GalsaLia.CCholesterol = OnlyEntry(Of GalsaLia.CCholesterol)(mf.lvCholesterol)
        Assert.Equal({200, 110, 50, 150, 12}, {ch.Total, ch.LDL, ch.HDL, ch.Triglycerides, ch.FastingPeriod})
        CloseMain(mf)
    End Sub

    <Fact>
    Public Sub FeverIsAddedAndEdited()
        Dim mf As GalsaLia.MainForm = StartWithProfile()
        PickChart(mf, "Fever Chart")
        OkThrough(Of GalsaLia.AddFever)(mf.btnAddFever, Sub(d) d.TextBox1.Text = "101.5")
        OnlyEntry(Of GalsaLia.CFever)(mf.lvFever)
        OkThrough(Of GalsaLia.AddFever)(mf.btnEditFever, Sub(d) d.TextBox1.Text = "99.1")
        ' The edit replaces the value on the single entry rather than adding a second one.
        Assert.Equal(99.1D, OnlyEntry(Of GalsaLia.CFever)(mf.lvFever).Fever)
        CloseMain(mf)
    End Sub

    <Fact>
    Public Sub PainIsAddedAndEditedUnderItsTopic()
        Dim mf As GalsaLia.MainForm = StartWithProfile()
        PickChart(mf, "Pain Level Chart")
        OkThrough(Of GalsaLia.AddPainTopic)(mf.btnAddPainTopic, Sub(d) d.TextBox1.Text = "Knee")
        OkThrough(Of GalsaLia.AddPain)(mf.btnAddPain, Sub(d)
                                                           d.udLevel.Value = 7
                                                           d.TextBox1.Text = "Ice"
                                                       End Sub)
        OnlyEntry(Of GalsaLia.PainItem)(mf.lvPainLevel)
        OkThrough(Of GalsaLia.AddPain)(mf.btnEditPain, Sub(d) d.udLevel.Value = 4)
        Dim p As GalsaLia.PainItem = OnlyEntry(Of GalsaLia.PainItem)(mf.lvPainLevel)
        Assert.Equal(4, p.Level)
        Assert.Equal("Ice", p.Action)
        CloseMain(mf)
    End Sub

    <Fact>
    Public Sub InfantLengthAndWeightAreAddedAndEdited()
        Dim mf As GalsaLia.MainForm = StartWithProfile()
        PickChart(mf, "Infant Length Chart")
        OkThrough(Of GalsaLia.AddInfantLength)(mf.btnAddInfantLength, Sub(d)
                                                                           d.TextBox1.Text = "21.5"
                                                                           d.TextBox2.Text = "1"
                                                                       End Sub)
        OnlyEntry(Of GalsaLia.InfantLength)(mf.lvInfantLength)
        OkThrough(Of GalsaLia.AddInfantLength)(mf.btnEditInfantLength, Sub(d) d.TextBox1.Text = "22")
        Dim il As GalsaLia.InfantLength = OnlyEntry(Of GalsaLia.InfantLength)(mf.lvInfantLength)
        Assert.Equal({22D, 1D}, {il.Length, il.Age})

        PickChart(mf, "Infant Weight Chart")
        OkThrough(Of GalsaLia.AddInfantWeight)(mf.btnAddInfantWeight, Sub(d)
                                                                           d.TextBox1.Text = "9.5"
                                                                           d.TextBox2.Text = "2"
                                                                       End Sub)
        OnlyEntry(Of GalsaLia.InfantWeight)(mf.lvInfantWeight)
        ' Only the age is changed; the weight stays at 9.5.
        OkThrough(Of GalsaLia.AddInfantWeight)(mf.btnEditInfantWeight, Sub(d) d.TextBox2.Text = "2.5")
        Dim iw As GalsaLia.InfantWeight = OnlyEntry(Of GalsaLia.InfantWeight)(mf.lvInfantWeight)
        Assert.Equal({9.5D, 2.5D}, {iw.Weight, iw.Age})
        CloseMain(mf)
    End Sub

    <Fact>
    Public Sub FatigueIsAddedAndEdited()
        Dim mf As GalsaLia.MainForm = StartWithProfile()
        PickChart(mf, "Fatigue Chart")
        OkThrough(Of GalsaLia.AddFatigue)(mf.btnAddFatigue, Sub(d) d.udLevel.Value = 6)
        Assert.Equal(1, mf.lvFatigue.Items.Count)
        mf.lvFatigue.Items(0).Selected = True
        OkThrough(Of GalsaLia.AddFatigue)(mf.btnEditFatigue, Sub(d) d.udLevel.Value = 3)
        Dim db As New GalsaLia.SysDB
        Dim rows As System.Data.DataTable = db.GetDataTable("select fatiguelevel from hdFatigue")
        db.CloseConnection()
        ' A single row holding 3 shows the edit updated the stored row instead of inserting
        ' another.
        Assert.Equal({3}, rows.Rows.Cast(Of System.Data.DataRow).Select(Function(r) Convert.ToInt32(r("fatiguelevel"))).ToArray())
        CloseMain(mf)
    End Sub

    <Fact>
    Public Sub EmptyOrUnreadableValuesAreRefusedAndNothingIsStored()
        Dim mf As GalsaLia.MainForm = StartWithProfile()
        PickChart(mf, "Blood Pressure Chart")
        ' The pulse box is left empty, so OK must be refused.
        Refused(Of GalsaLia.AddBPressure)(mf.btnAddBPressure, Sub(d)
                                                                   d.TextBox1.Text = "120"
                                                                   d.TextBox2.Text = "80"
                                                               End Sub)
        Assert.Equal(0, mf.lvBPressure.Items.Count)
        PickChart(mf, "Cholesterol Chart")
        ' Only the total is filled in; the other three boxes stay empty.
        Refused(Of GalsaLia.AddCholesterol)(mf.btnAddCholesterol, Sub(d) d.TextBox1.Text = "200")
        Assert.Equal(0, mf.lvCholesterol.Items.Count)
        PickChart(mf, "Fever Chart")
        ' A lone "." has no digits to read as a number.
        Refused(Of GalsaLia.AddFever)(mf.btnAddFever, Sub(d) d.TextBox1.Text = ".")
        Assert.Equal(0, mf.lvFever.Items.Count)
        PickChart(mf, "Infant Weight Chart")
        ' The age box is left empty.
        Refused(Of GalsaLia.AddInfantWeight)(mf.btnAddInfantWeight, Sub(d) d.TextBox1.Text = "9.5")
        Assert.Equal(0, mf.lvInfantWeight.Items.Count)
        ' Pasted text is not checked by the key filter.
        PickChart(mf, "Estrogen Chart")
        ' Setting Text directly goes around the key filter, so only the dialog's check on OK can
        ' refuse the value.
        Refused(Of GalsaLia.AddEstrogen)(mf.btnAddEstrogen, Sub(d) d.TextBox1.Text = "1.5")
        Assert.Equal(0, mf.lvEstrogen.Items.Count)
        CloseMain(mf)
    End Sub

End Class
