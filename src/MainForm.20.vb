Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Chart Lists "

    ''' <summary>
    ''' Fills every list of the Charts panel for the current profile, so whichever group
    ''' cbSelectChart shows next is already current.
    ''' </summary>
    Private Sub LoadChart()
        ' Each loader has its own Try/Catch and shows its own ErrorForm, so a failure in one list
        ' leaves the lists after it still loading. The calorie list is not among them; LoadDiet
        ' fills it from the day dtDiet shows.
        LoadWeightChart()
        LoadHeightChart()
        LoadInfantLengthChart()
        LoadInfantWeightChart()
        LoadBPressureChart()
        LoadBGlucoseChart()
        LoadStepsChart()
        LoadPainTopics()
        LoadCholesterolChart()
        LoadSodiumChart()
        LoadSleepChart()
        LoadFeverChart()
        LoadMenstrualChart()
        LoadEstrogenChart()
        LoadFatigueChart()
    End Sub

    ''' <summary>
    ''' Each chart loader here follows one pattern. It opens its own SysDB and reads the profile's
    ''' rows by column name, newest first. It builds a record object per row, shows some of its
    ''' fields, and keeps the object in the ListViewItem's Tag so the row carries its id and values.
    ''' </summary>
    Private Sub LoadWeightChart()
        Try
            Dim db As New SysDB
            ' Ordering by datestamp desc puts the latest weight at the top of lvWeight.
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdWeight where userid = ? order by datestamp desc", UserID)
            ' The list is cleared only after the reader is open, so if the query throws, the rows
            ' from the last load stay on screen.
            lvWeight.Items.Clear()
            While r.Read
                ' Dates are parsed with _ci, the same culture the other panels use when they write
                ' dates as text, so reading matches writing.
                Dim wc As New WeightClass(Convert.ToInt32(r("id")), Convert.ToDecimal(r("weight")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(wc.Weight.ToString)
                li.SubItems.Add(wc.CurrentDate.ToShortDateString)
                li.Tag = wc
                lvWeight.Items.Add(li)
            End While
            ' The reader is closed before the connection it reads from.
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Weight Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadHeightChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdHeight where userid = ? order by datestamp desc", UserID)
            lvHeight.Items.Clear()
            While r.Read
                ' Height is read as Decimal, so fractional inches survive into HeightClass.
                Dim h As New HeightClass(Convert.ToInt32(r("id")), Convert.ToDecimal(r("height")), Convert.ToDateTime(r("datestamp"), _ci))
                ' HeightClass shows inches as feet and inches.
                Dim li As New ListViewItem(h.ToString)
                li.SubItems.Add(h.CurrentDate.ToShortDateString)
                li.Tag = h
                lvHeight.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Height Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadInfantLengthChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdInfantLength where userid = ? order by datestamp desc", UserID)
            lvInfantLength.Items.Clear()
            While r.Read
                ' InfantLength takes the date before age and length, unlike WeightClass, which
                ' takes the value first. The list columns run length, age, date.
                Dim il As New InfantLength(Convert.ToInt32(r("id")), Convert.ToDateTime(r("datestamp"), _ci), Convert.ToDecimal(r("age")), Convert.ToDecimal(r("length")))
                Dim li As New ListViewItem(il.Length.ToString)
                li.SubItems.Add(il.Age.ToString)
                li.SubItems.Add(il.DateStamp.ToShortDateString)
                li.Tag = il
                lvInfantLength.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Infant Length Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadInfantWeightChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdInfantWeight where userid = ? order by datestamp desc", UserID)
            lvInfantWeight.Items.Clear()
            While r.Read
                ' Same argument order as InfantLength: id, date, age, then the weight value.
                Dim iw As New InfantWeight(Convert.ToInt32(r("id")), Convert.ToDateTime(r("datestamp"), _ci), Convert.ToDecimal(r("age")), Convert.ToDecimal(r("weight")))
                Dim li As New ListViewItem(iw.Weight.ToString)
                li.SubItems.Add(iw.Age.ToString)
                li.SubItems.Add(iw.DateStamp.ToShortDateString)
                li.Tag = iw
                lvInfantWeight.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Infant Weight Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadBPressureChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdBloodPressure where userid = ? order by datestamp desc", UserID)
            lvBPressure.Items.Clear()
            While r.Read
                ' Systolic, diastolic and pulse are all read as Int32. A null in any of them makes
                ' Convert throw, so the rows added before it stay and the ErrorForm shows.
                Dim bp As New CBloodPressure(Convert.ToInt32(r("id")), Convert.ToInt32(r("systolic")), Convert.ToInt32(r("diastolic")), Convert.ToInt32(r("pulse")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(bp.Systolic.ToString)
                li.SubItems.Add(bp.Diastolic.ToString)
                li.SubItems.Add(bp.Pulse.ToString)
                li.SubItems.Add(bp.CurrentDate.ToShortDateString)
                li.Tag = bp
                lvBPressure.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Blood Pressure Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadBGlucoseChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdBloodGlucose where userid = ? order by datestamp desc", UserID)
            lvBGlucose.Items.Clear()
            While r.Read
                ' The glucoselevel column becomes the record's SugarLevel, which is what the first
                ' column shows.
                Dim bg As New CBloodGlucose(Convert.ToInt32(r("id")), Convert.ToDecimal(r("glucoselevel")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(bg.SugarLevel.ToString)
                li.SubItems.Add(bg.CurrentDate.ToShortDateString)
                li.Tag = bg
                lvBGlucose.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Blood Glucose Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadStepsChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdSteps where userid = ? order by datestamp desc", UserID)
            lvSteps.Items.Clear()
            While r.Read
                ' Steps are whole numbers, read as Int32.
                Dim s As New CSteps(Convert.ToInt32(r("id")), Convert.ToInt32(r("steps")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(s.Steps.ToString)
                li.SubItems.Add(s.CurrentDate.ToShortDateString)
                li.Tag = s
                lvSteps.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Steps Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The food items of the day dtDiet shows, with that day's total.
    ''' </summary>
    Private Sub LoadCalorieChart()
        Try
            Dim db As New SysDB
            ' The day is taken as a half-open range. If dtDiet shows 14:30 on some day, the range
            ' is that day's 00:00 up to, but not including, the next day's 00:00. That way every
            ' entry of the day counts once, whatever its time.
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdCalories where userid = ? and datestamp >= ? and datestamp < ? order by datestamp", UserID, dtDiet.Value.Date, dtDiet.Value.Date.AddDays(1))
            ' The total starts at zero, so a day with no entries shows a total of 0.
            Dim total As Integer = 0
            lvCalories.Items.Clear()
            While r.Read
                Dim c As New CCalories(Convert.ToInt32(r("id")), r("fooditem").ToString, Convert.ToInt32(r("calories")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(c.FoodItem)
                li.SubItems.Add(c.Calories.ToString)
                li.Tag = c
                lvCalories.Items.Add(li)
                ' Each item's calories add to the running total as it is listed.
                total += c.Calories
            End While
            r.Close()
            db.CloseConnection()
            ' The label is set only after every row is read, so it matches the list.
            lblCalories.Text = "Total Daily Calories: " & total
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Calorie Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The food items of the day dtpSodium shows, with that day's total.
    ''' </summary>
    Private Sub LoadSodiumChart()
        Try
            Dim db As New SysDB
            ' Same half-open day range as the calorie list, taken from dtpSodium instead.
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdSodium where userid = ? and datestamp >= ? and datestamp < ? order by datestamp", UserID, dtpSodium.Value.Date, dtpSodium.Value.Date.AddDays(1))
            Dim total As Integer = 0
            lvSodium.Items.Clear()
            While r.Read
                Dim sd As New CSodium(Convert.ToInt32(r("id")), r("fooditem").ToString, Convert.ToInt32(r("sodium")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(sd.FoodItem)
                li.SubItems.Add(sd.Sodium.ToString)
                li.Tag = sd
                lvSodium.Items.Add(li)
                ' Each food item's sodium adds to the day's total as it is listed.
                total += sd.Sodium
            End While
            r.Close()
            db.CloseConnection()
            lblTotalSodium.Text = "Total Daily Dietary Sodium: " & total
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Sodium Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadSleepChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdSleep where userid = ? order by datestamp desc", UserID)
            lvSleep.Items.Clear()
            While r.Read
                ' Hours are read as Decimal, so partial hours such as 7.5 are kept.
                Dim s As New CSleep(Convert.ToInt32(r("id")), Convert.ToDecimal(r("hours")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(s.Hours.ToString)
                li.SubItems.Add(s.CurrentDate.ToShortDateString)
                li.Tag = s
                lvSleep.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Sleep Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadFeverChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdFever where userid = ? order by datestamp desc", UserID)
            lvFever.Items.Clear()
            While r.Read
                ' Fever is read as Decimal to keep tenths of a degree.
                Dim f As New CFever(Convert.ToInt32(r("id")), Convert.ToDecimal(r("fever")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(f.Fever.ToString)
                ' Both date and time are shown, so several readings on one day can be told apart.
                li.SubItems.Add(f.CurrentDate.ToShortDateString & " " & f.CurrentDate.ToShortTimeString)
                li.Tag = f
                lvFever.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Fever Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Newest period first. Duration counts both the first and the last day; Cycle runs from a
    ''' period's last day to the day after the newer period's last day, as PrintPeriod prints it,
    ''' so the newest period has none.
    ''' </summary>
    Private Sub LoadMenstrualChart()
        Try
            Dim db As New SysDB
            ' Periods come by start date, newest first. Each row's cycle needs the period read
            ' just before it, which is the next newer one.
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdMenstrual where userid = ? order by startdate desc", UserID)
            ' newer holds the previously read row. It is Nothing only while the first, newest row
            ' is being built.
            Dim newer As CPeriod = Nothing
            lvPeriod.Items.Clear()
            While r.Read
                Dim p As New CPeriod(Convert.ToInt32(r("id")), Convert.ToDateTime(r("startdate"), _ci), Convert.ToDateTime(r("lastday"), _ci))
                Dim li As New ListViewItem(p.StartDate.ToShortDateString)
                li.SubItems.Add(p.LastDay.ToShortDateString)
                ' The duration includes both ends. A start on day 1 and a last day on day 5 gives
                ' DateDiff from day 1 to day 6, which is 5.
                li.SubItems.Add(DateDiff(DateInterval.Day, p.StartDate.Date, p.LastDay.Date.AddDays(1)).ToString)
                If newer Is Nothing Then
                    ' The newest period has no newer one to measure to, so its cycle column is
                    ' left blank.
                    li.SubItems.Add("")
                Else
                    ' Suppose this period's last day is day 5 and the newer one's last day is day
                    ' 33. DateDiff runs from day 5 to day 34 and gives 29.
                    li.SubItems.Add(DateDiff(DateInterval.Day, p.LastDay.Date, newer.LastDay.Date.AddDays(1)).ToString)
                End If
                li.Tag = p
                lvPeriod.Items.Add(li)
                ' This row becomes the newer period for the next, older row.
                newer = p
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Menstrual Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadCholesterolChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdCholesterol where userid = ? order by datestamp desc", UserID)
            lvCholesterol.Items.Clear()
            While r.Read
                ' The constructor takes hdl before ldl, but the list shows LDL before HDL. The
                ' fasting value is kept in the Tag's record but has no column.
                Dim ch As New CCholesterol(Convert.ToInt32(r("id")), Convert.ToInt32(r("total")), Convert.ToInt32(r("hdl")), Convert.ToInt32(r("ldl")), Convert.ToInt32(r("triglycerides")), Convert.ToInt32(r("fasting")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(ch.Total.ToString)
                li.SubItems.Add(ch.LDL.ToString)
                li.SubItems.Add(ch.HDL.ToString)
                li.SubItems.Add(ch.Triglycerides.ToString)
                li.SubItems.Add(ch.CurrentDate.ToShortDateString)
                li.Tag = ch
                lvCholesterol.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Cholesterol Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    Private Sub LoadEstrogenChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdEstrogen where userid = ? order by datestamp desc", UserID)
            lvEstrogen.Items.Clear()
            While r.Read
                ' The estrogen level is read as a whole number.
                Dim es As New EstrogenClass(Convert.ToInt32(r("id")), Convert.ToInt32(r("level")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(es.Level.ToString)
                li.SubItems.Add(es.DateStamp.ToShortDateString)
                li.Tag = es
                lvEstrogen.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Estrogen Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' A fatigue entry has an estrogen entry's shape (ID, Level, DateStamp), so it is kept as an
    ''' EstrogenClass, the record AddFatigue edits.
    ''' </summary>
    Private Sub LoadFatigueChart()
        Try
            Dim db As New SysDB
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdFatigue where userid = ? order by datestamp desc", UserID)
            lvFatigue.Items.Clear()
            While r.Read
                ' fatiguelevel goes into EstrogenClass.Level, so the record AddFatigue edits has
                ' the same fields as an estrogen entry.
                Dim fl As New EstrogenClass(Convert.ToInt32(r("id")), Convert.ToInt32(r("fatiguelevel")), Convert.ToDateTime(r("datestamp"), _ci))
                Dim li As New ListViewItem(fl.Level.ToString)
                ' Time is shown with the date, so several fatigue entries on one day stay
                ' distinct.
                li.SubItems.Add(fl.DateStamp.ToShortDateString & " " & fl.DateStamp.ToShortTimeString)
                li.Tag = fl
                lvFatigue.Items.Add(li)
            End While
            r.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Fatigue Chart")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Selecting the first topic raises cbPainTopic_SelectedIndexChanged, which loads its entries.
    ''' With no topic the entries list is emptied here.
    ''' </summary>
    Private Sub LoadPainTopics()
        Try
            Dim db As New SysDB
            ' Ordering by id puts the topic with the lowest id first, so that topic is the one
            ' selected below.
            Dim r As OleDb.OleDbDataReader = db.GetParamReader("select id, topicname from hdPainTopics where userid = ? order by id", UserID)
            ' Clearing the items resets SelectedIndex to -1. Setting it to 0 below is then always
            ' a change, so the selection event fires even when the first topic was already
            ' selected.
            cbPainTopic.Items.Clear()
            While r.Read
                cbPainTopic.Items.Add(New PainTopic(Convert.ToInt32(r("id")), r("topicname").ToString))
            End While
            r.Close()
            db.CloseConnection()
            If cbPainTopic.Items.Count > 0 Then
                ' The SelectedIndexChanged handler reads the entries of this topic, so no separate
                ' call to LoadPainChart is needed here.
                cbPainTopic.SelectedIndex = 0
            Else
                ' With no topics no selection event fires, so old entries from a previous profile
                ' are removed here.
                lvPainLevel.Items.Clear()
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Pain Topics")
            myerror.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The entries of the topic selected in cbPainTopic, newest first.
    ''' </summary>
    Private Sub LoadPainChart()
        Try
            ' Clearing first means the list is left empty when no topic is selected.
            lvPainLevel.Items.Clear()
            If cbPainTopic.SelectedIndex <> -1 Then
                Dim pt As PainTopic = DirectCast(cbPainTopic.SelectedItem, PainTopic)
                Dim db As New SysDB
                ' Filtering on userid as well as topicid keeps entries to the current profile.
                Dim r As OleDb.OleDbDataReader = db.GetParamReader("select * from hdPain where topicid = ? and userid = ? order by datestamp desc", pt.ID, UserID)
                While r.Read
                    ' The resolution column becomes the item's Action, shown in the third column.
                    ' PainItem.ToString supplies the first column.
                    Dim pi As New PainItem(Convert.ToInt32(r("id")), Convert.ToInt32(r("topicid")), Convert.ToInt32(r("painlevel")), Convert.ToDateTime(r("datestamp"), _ci), r("resolution").ToString)
                    Dim li As New ListViewItem(pi.ToString)
                    li.SubItems.Add(pi.CurrentDate.ToShortDateString & " " & pi.CurrentDate.ToShortTimeString)
                    li.SubItems.Add(pi.Action)
                    li.Tag = pi
                    lvPainLevel.Items.Add(li)
                End While
                r.Close()
                db.CloseConnection()
            End If
        Catch ex As Exception
            Dim myerror As New ErrorForm(ex, "Load Pain Chart")
            myerror.ShowDialog()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Prints the blood pressure readings in the range dtPainData1 (inclusive) to dtPainData2
    ''' (exclusive) that the print button sets, as PrintPainData does, from character start on.
    ''' </summary>
    Private Function PrintBPData(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            Dim printTextFont As Font
            Dim printTitleFont As Font
            Dim opsImage As Image
            ' Drawing starts at the top margin. textHeight then moves down past the heading block.
            Dim textHeight As Integer = e.MarginBounds.Top
            printTitleFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            printTextFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            opsImage = My.Resources.Health_Meter
            Dim first As Boolean
            Dim sizeText As SizeF
            sizeText = e.Graphics.MeasureString("Blood Pressure Data", printTitleFont)
            ' The image is scaled to 48 pixels high and keeps its aspect ratio. A 96 by 64 image
            ' draws 72 wide, since 96 / 64 * 48 = 72.
            e.Graphics.DrawImage(opsImage, e.MarginBounds.Left, textHeight, CInt(opsImage.Width / opsImage.Height * 48), 48)
            ' The title starts 10 pixels right of the image. It is centred vertically in the
            ' 48-pixel band: a 24-pixel-high title sits 12 pixels below the band's top.
            e.Graphics.DrawString("Blood Pressure Data", printTitleFont, Brushes.Black, e.MarginBounds.Left + CInt(opsImage.Width / opsImage.Height * 48) + 10, textHeight + (48 - sizeText.Height) / 2)
            printTitleFont.Dispose()
            opsImage.Dispose()
            ' 68 is the 48-pixel image band plus 20 pixels of space before the body text.
            textHeight = textHeight + 68

            ' The shared rtfPrinter is emptied, so nothing from another section's print remains.
            rtfPrinter.Clear()
            ' The font is set before any text goes in, so text without its own formatting uses the
            ' printer font from settings.
            rtfPrinter.Font = printTextFont
            first = True
            ' The connection belongs to the caller, which passes it in and closes it. Only the
            ' reader is closed here. The range runs from dtPainData1's date, inclusive, to
            ' dtPainData2's date, exclusive.
            Dim dr As OleDb.OleDbDataReader = db.GetParamReader("select systolic, diastolic, pulse, datestamp from hdBloodPressure where userid = ? and datestamp >= ? and datestamp < ? order by datestamp desc", UserID, dtPainData1.Date, dtPainData2.Date)
            While dr.Read
                ' The heading is written only when at least one reading exists. With none,
                ' rtfPrinter stays empty and only the image and title are drawn.
                If first Then
                    ' Assigning Rtf replaces the whole content, which is why this happens once,
                    ' before any reading is appended.
                    rtfPrinter.Rtf = "{\rtf1\ansi\fs24\b Blood Pressure Data\par \par \par }"
                    first = False
                End If
                ' Moving the caret to the end makes the following SelectedRtf append rather than
                ' overwrite.
                rtfPrinter.Select(rtfPrinter.TextLength, 0)
                ' One line per reading: systolic/diastolic, pulse, date and time, tab separated.
                rtfPrinter.SelectedRtf = "{\rtf1\ansi {" & dr("systolic").ToString & "/" & dr("diastolic").ToString & Chr(9) & dr("pulse").ToString & Chr(9) & Convert.ToDateTime(dr("datestamp"), _ci).ToShortDateString & Chr(9) & Convert.ToDateTime(dr("datestamp"), _ci).ToShortTimeString & "}\par }"
            End While
            ' The caret is left at the end of the text once all readings are in.
            rtfPrinter.Select(rtfPrinter.TextLength, 0)
            dr.Close()
            ' Characters from start to the end of the text are laid out below the heading at
            ' textHeight. FormatRange's result is handed back to the caller unchanged.
            Return rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, textHeight)
        Catch ex As Exception
            Dim w As New ErrorForm(ex, "Print Blood Pressure Data")
            w.ShowDialog()
            ' After an error, the returned position is the end of the text.
            Return rtfPrinter.TextLength
        End Try
    End Function

End Class
