' The Charts panel's lists and the diet day list: each shows what its entry dialog stored.
Public Class ChartListTests

    ''' <summary>
    ''' Each item becomes its subitem texts joined by "|", such as "149|&lt;short date&gt;", and
    ''' items keep their list order, so comparing the arrays also checks how the list is sorted.
    ''' </summary>
    Private Shared Function Rows(ByVal lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem)().Select(Function(li) String.Join("|", li.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Opens the Charts panel and picks the chart group, as a user does.</summary>
    Private Shared Sub ShowChart(ByVal mf As GalsaLia.MainForm, ByVal name As String)
        ' ShowPanel is private, so it is reached through CallPrivate; the panel is shown before
        ' any selector is changed, so the pick lands on a visible Charts panel.
        CallPrivate(mf, "ShowPanel", mf.pnlChart)
        ' The chart name is tried on all three selectors because which one lists a given chart is
        ' not fixed here; a selector without the name is left untouched.
        For Each cb As ComboBox In {mf.cbSelectChart, mf.cbSelectChart1, mf.cbSelectChart2}
            ' Setting SelectedItem raises the selector's change handling the same way a user's
            ' pick would, which is what loads the matching list.
            If cb.Items.Contains(name) Then cb.SelectedItem = name
        Next
    End Sub

    ' The weight list stands for every list of (value, date) readings: they share one path.
    <Fact>
    Public Sub WeightListShowsTheProfilesReadingsNewestFirstAfterARestart()
        ' Starting from fresh data keeps rows from earlier tests out of the lists.
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ShowChart(mf, "Weight Chart")
        ' The older reading is entered first, so the newest-first order checked below comes from
        ' the list's sorting and not from entry order.
        For Each reading In {Tuple.Create("150.5", New Date(2024, 3, 5)), Tuple.Create("149", New Date(2024, 3, 9))}
            ' Answering's first lambda receives the dialog opened by the second lambda's click; it
            ' fills in the AddWeight fields and confirms with Button1.
            Answering(Sub(f)
                          Dim aw As GalsaLia.AddWeight = f
                          aw.TextBox1.Text = reading.Item1
                          aw.DateTimePicker1.Value = reading.Item2
                          aw.Button1.PerformClick()
                      End Sub, Sub() mf.btnAddWeightItem.PerformClick())
        Next
        ' Dates are built with ToShortDateString, so the expected rows match whatever culture the
        ' test runs under.
        Dim expected As String() = {"149|" & New Date(2024, 3, 9).ToShortDateString(), "150.5|" & New Date(2024, 3, 5).ToShortDateString()}
        Assert.Equal(expected, Rows(mf.lvWeight))
        ' The top row's Tag holds the reading object; a weight of 149 at index 0 confirms the
        ' newer reading sorts first.
        Assert.Equal(149D, DirectCast(mf.lvWeight.Items(0).Tag, GalsaLia.WeightClass).Weight)
        ' On a machine that writes a decimal comma, an edit left as it is keeps the weight and day.
        InCulture("de-DE", Sub()
                               ' Items(1) is the older 150.5 reading, and its dialog is confirmed
                               ' with no field touched while the culture writes a decimal comma.
                               mf.lvWeight.Items(1).Selected = True
                               Answering(Sub(f) DirectCast(f, GalsaLia.AddWeight).Button1.PerformClick(), Sub() mf.btnEditWeightItem.PerformClick())
                           End Sub)
        ' Ordering by id gives insertion order, so the edited row keeps its place and both weights
        ' still read as entered.
        Assert.Equal({"150.5", "149"}, Stored("select weight as v from hdWeight order by id"))
        ' Taking .Date after parsing drops any time part, so only the stored day is compared.
        Assert.Equal({New Date(2024, 3, 5), New Date(2024, 3, 9)}, Stored("select datestamp as v from hdWeight order by id").Select(Function(d) Date.Parse(d).Date).ToArray())
        mf.Close()

        ' A second StartMain on the same data shows that the list is rebuilt from the store rather
        ' than kept on the closed form.
        mf = StartMain()
        Assert.Equal(expected, Rows(mf.lvWeight))
        ' A second profile starts with an empty list, so readings belong to the profile that
        ' entered them.
        NewProfile(mf, "Ben")
        Assert.Empty(Rows(mf.lvWeight))
        mf.Close()
    End Sub

    <Fact>
    Public Sub PainListShowsTheSelectedTopicsEntries()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ShowChart(mf, "Pain Level Chart")
        ' addTopic opens AddPainTopic through the main button, types the name, and saves it with
        ' Button1.
        Dim addTopic = Sub(name As String) Answering(Sub(f)
                                                         Dim t As GalsaLia.AddPainTopic = f
                                                         t.TextBox1.Text = name
                                                         t.Button1.PerformClick()
                                                     End Sub, Sub() mf.btnAddPainTopic.PerformClick())
        addTopic("Knee")
        Answering(Sub(f)
                      Dim ap As GalsaLia.AddPain = f
                      ap.udLevel.Value = 7
                      ' A time of day is set so the row's second column can be checked as the
                      ' short date followed by the short time.
                      ap.DateTimePicker1.Value = New Date(2024, 3, 5, 8, 30, 0)
                      ap.TextBox1.Text = "Ice"
                      ap.Button1.PerformClick()
                  End Sub, Sub() mf.btnAddPain.PerformClick())
        ' The expected row is the level, then the date and time, then the action text.
        Dim kneeRows As String() = {"7|" & New Date(2024, 3, 5).ToShortDateString() & " " & New Date(2024, 3, 5, 8, 30, 0).ToShortTimeString() & "|Ice"}
        Assert.Equal(kneeRows, Rows(mf.lvPainLevel))
        Assert.IsType(Of GalsaLia.PainItem)(mf.lvPainLevel.Items(0).Tag)

        ' Adding a second topic selects it, and its list is empty because entries are listed per
        ' topic.
        addTopic("Back")
        Assert.Equal("Back", mf.cbPainTopic.Text)
        Assert.Empty(Rows(mf.lvPainLevel))
        mf.Close()

        mf = StartMain()
        ' After a restart the topics come back in the order they were added, and the first one is
        ' selected, so its entry is listed again.
        Assert.Equal({"Knee", "Back"}, mf.cbPainTopic.Items.Cast(Of Object)().Select(Function(t) t.ToString()).ToArray())
        Assert.Equal("Knee", mf.cbPainTopic.Text)
        Assert.Equal(kneeRows, Rows(mf.lvPainLevel))
        mf.Close()
    End Sub

    <Fact>
    Public Sub DietListShowsTheDayDtDietShows()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlDiet)
        ' The day is set before the food is added, so the entry is stored under that day.
        mf.dtDiet.Value = New Date(2024, 3, 5)
        AddFood(mf, "Apple", "95")
        Assert.Equal({"Apple|95"}, Rows(mf.lvCalories))
        ' The label sums the calories of the day shown: a single item of 95 gives 95.
        Assert.Equal("Total Daily Calories: 95", mf.lblCalories.Text)

        ' The day before and the day after each show no rows and a total of 0, so the filter
        ' excludes both neighbouring days.
        mf.dtDiet.Value = New Date(2024, 3, 4)
        Assert.Empty(Rows(mf.lvCalories))
        Assert.Equal("Total Daily Calories: 0", mf.lblCalories.Text)
        mf.dtDiet.Value = New Date(2024, 3, 6)
        Assert.Empty(Rows(mf.lvCalories))
        ' Returning to the original day brings the item back from the store.
        mf.dtDiet.Value = New Date(2024, 3, 5)
        Assert.Equal({"Apple|95"}, Rows(mf.lvCalories))
        mf.Close()

        ' On a machine that writes the day first, the 6th of March is stored as that day.
        InCulture("en-GB", Sub()
                               FreshData()
                               mf = StartMain()
                               NewProfile(mf, "Ana")
                               CallPrivate(mf, "ShowPanel", mf.pnlDiet)
                               ' Under en-GB a short date puts the day before the month, so a day
                               ' written in one order and read in the other would land on the
                               ' wrong day.
                               mf.dtDiet.Value = New Date(2024, 3, 6)
                               AddFood(mf, "Pear", "50")
                               mf.Close()
                           End Sub)
        ' Formatting the parsed value as yyyy-MM-dd compares year, month and day, whatever the
        ' display format.
        Assert.Equal({"2024-03-06"}, Stored("select datestamp as v from hdCalories where fooditem = 'Pear'").Select(Function(d) Date.Parse(d).ToString("yyyy-MM-dd")).ToArray())
    End Sub

    ''' <summary>
    ''' The food box of the diet and sodium dialogs has the edit menu, and Cut and Paste act on the
    ''' box's text. Mono's menu loop can't be driven here, so the menu is handed its box as Show
    ''' hands it.
    ''' </summary>
    <Fact>
    Public Sub FoodBoxesOfDietAndSodiumCutAndPaste()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlDiet)
        ' texts gets the box's text after each menu action: two dialogs times two actions gives
        ' four entries.
        Dim texts As New List(Of String)
        Dim cutAndPaste = Sub(box As ComboBox, cut As MenuItem, paste As MenuItem)
                              ' The text is fully selected so Cut has something to take, which
                              ' Paste then puts back.
                              box.Text = "Pickle"
                              box.SelectAll()
                              ' Writing the non-public src_control field ties the menu to this box
                              ' without the menu ever being shown.
                              GetType(ContextMenu).GetField("src_control", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(box.ContextMenu, box)
                              For Each item As MenuItem In {cut, paste}
                                  ' OnPopup is raised before each item, as opening the menu would,
                                  ' so it runs against the box's current text; a disabled item is
                                  ' skipped and the unchanged text is recorded.
                                  CallPrivate(box.ContextMenu, "OnPopup", EventArgs.Empty)
                                  If item.Enabled Then item.PerformClick()
                                  texts.Add(box.Text)
                              Next
                              ' Cancel closes the dialog, so no food is stored.
                              box.FindForm().DialogResult = DialogResult.Cancel
                          End Sub
        Answering(Sub(f)
                      Dim af As GalsaLia.AddFoodItem = f
                      cutAndPaste(af.ComboBox1, af.miCut, af.miPaste)
                  End Sub, Sub() mf.btnAddFoodItem.PerformClick())
        ' The sodium button sits on the Charts panel, so its chart is picked before the button is
        ' clicked.
        ShowChart(mf, "Dietary Sodium Chart")
        Answering(Sub(f)
                      Dim asod As GalsaLia.AddSodiumItem = f
                      cutAndPaste(asod.ComboBox1, asod.miCut, asod.miPaste)
                  End Sub, Sub() mf.btnAddSodium.PerformClick())
        ' For each dialog in turn, Cut empties the box and Paste restores "Pickle".
        Assert.Equal({"", "Pickle", "", "Pickle"}, texts)
        mf.Close()
    End Sub

    ' Duration counts both ends; Cycle runs from a period's last day to the day after the newer
    ' period's last day, and the newest period has none.
    <Fact>
    Public Sub MenstrualListShowsDurationAndCycle()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ShowChart(mf, "Menstrual Cycle Chart")
        ' Two periods of five days each, the second starting four weeks after the first.
        For Each days As Date() In {New Date() {New Date(2024, 1, 1), New Date(2024, 1, 5)}, New Date() {New Date(2024, 1, 29), New Date(2024, 2, 2)}}
            Answering(Sub(f)
                          Dim p As GalsaLia.AddPeriod = f
                          ' For each of a period's two days the dialog's Button3, DateTimePicker3
                          ' and Button4 are used in that order, so the entry spans from the first
                          ' day to the second.
                          For i As Integer = 0 To 1
                              p.Button3.PerformClick()
                              p.DateTimePicker3.Value = days(i)
                              p.Button4.PerformClick()
                          Next
                          p.Button1.PerformClick()
                      End Sub, Sub() mf.btnAddPeriod.PerformClick())
        Next
        ' d gives a day's short date in the current culture, the same format the list prints.
        Dim d = Function(y As Integer, m As Integer, dd As Integer) New Date(y, m, dd).ToShortDateString()
        ' Newest first; each duration is 5 (day 1 to day 5, counting both ends), and the older
        ' period's cycle is 29: 26 days to the end of January plus 3 days to the day after the
        ' newer period's last day.
        Assert.Equal({d(2024, 1, 29) & "|" & d(2024, 2, 2) & "|5|", d(2024, 1, 1) & "|" & d(2024, 1, 5) & "|5|29"}, Rows(mf.lvPeriod))
        mf.Close()
    End Sub

    ' Two entries added in a row keep their own flow and pads, and Details… shows and keeps them.
    <Fact>
    Public Sub PeriodEntriesKeepTheirFlowAndPads()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ShowChart(mf, "Menstrual Cycle Chart")
        Answering(Sub(f)
                      Dim p As GalsaLia.AddPeriod = f
                      ' Both entries are made in one dialog session, each started by Button3
                      ' before its flow and pad count are set.
                      For Each entry In {Tuple.Create("Heavy", 4), Tuple.Create("Light", 2)}
                          p.Button3.PerformClick()
                          p.ComboBox1.Text = entry.Item1
                          p.udChanges.Value = entry.Item2
                      Next
                      p.Button1.PerformClick()
                  End Sub, Sub() mf.btnAddPeriod.PerformClick())
        ' Rows ordered by id show that each entry kept its own flow and count rather than taking
        ' the last entry's values.
        Assert.Equal({"Heavy|4", "Light|2"}, Stored("select flow || '|' || changes as v from hdMenstrualCycle order by id"))

        ' Selecting the first row picks the period that the Edit button opens.
        mf.lvPeriod.Items(0).Selected = True
        ' The -1 sentinel makes the assert fail if the handler never ran.
        Dim shown As Decimal = -1
        Answering(Sub(f)
                      Dim p As GalsaLia.AddPeriod = f
                      ' Selecting the first detail loads it into the editing controls, where
                      ' Heavy's count of 4 should appear.
                      p.lbDetail.SelectedIndex = 0
                      shown = p.udChanges.Value
                      p.Button1.PerformClick()
                  End Sub, Sub() mf.btnEditPeriod.PerformClick())
        Assert.Equal(4D, shown)
        ' Confirming without changes leaves both stored rows exactly as they were.
        Assert.Equal({"Heavy|4", "Light|2"}, Stored("select flow || '|' || changes as v from hdMenstrualCycle order by id"))
        mf.Close()
    End Sub

    ' The blood-pressure data print takes the readings in the range the print button stores
    ' (dtPainData1 up to, not including, dtPainData2), newest first.
    <Fact>
    Public Sub BloodPressurePrintListsTheReadingsOfTheRange()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ShowChart(mf, "Blood Pressure Chart")
        ' One reading per day, each value rising by 1 a day: day 2 gives 120/80 with a pulse of
        ' 62.
        For d As Integer = 1 To 3
            Answering(Sub(f)
                          Dim a As GalsaLia.AddBPressure = f
                          a.TextBox1.Text = (118 + d).ToString()
                          a.TextBox2.Text = (78 + d).ToString()
                          a.TextBox3.Text = (60 + d).ToString()
                          a.DateTimePicker1.Value = New Date(2024, 3, d, 9, 0, 0)
                          a.Button1.PerformClick()
                      End Sub, Sub() mf.btnAddBPressure.PerformClick())
        Next
        Assert.Equal(3, mf.lvBPressure.Items.Count)
        ' The range fields are private and are set by reflection instead of through the print
        ' button; a range from day 2 up to day 3 holds only the day-2 reading.
        mf.GetType().GetField("dtPainData1", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(mf, New Date(2024, 3, 2))
        mf.GetType().GetField("dtPainData2", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(mf, New Date(2024, 3, 3))
        Dim seen As List(Of Form) = Dismissing(
            Sub()
                ' PrintPageEventArgs needs a Graphics, which is taken from an in-memory bitmap, so
                ' printing runs with no printer attached.
                Using b As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(b)
                    Dim db As New GalsaLia.SysDB
                    CallPrivate(mf, "PrintBPData", db, 0, New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing))
                    db.CloseConnection()
                End Using
            End Sub)
        ' An empty list means no window, such as an ErrorForm, opened while printing.
        Assert.Empty(seen)
        Dim t As String = New Date(2024, 3, 2, 9, 0, 0).ToShortTimeString()
        ' The text is split on both line-break characters with empty parts dropped, leaving the
        ' heading and one tab-separated row.
        Assert.Equal({"Blood Pressure Data", "120/80" & vbTab & "62" & vbTab & New Date(2024, 3, 2).ToShortDateString() & vbTab & t},
                     mf.rtfPrinter.Text.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries))
        mf.Close()
    End Sub

End Class
