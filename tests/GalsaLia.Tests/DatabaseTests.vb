' The program's own Jet SQL through SysDB on a data.db made from data.sql.
Public Class DatabaseTests

    <Fact>
    Public Sub ReadingsStoredEitherWayComeBackInDateOrderWithinTheRange()
        FreshData()
        Dim db As New GalsaLia.SysDB
        Dim morning As Date = #9/30/2025 8:05:00 AM#
        ' AddWeight writes the date as quoted text, AddFoodItem and Scan as a #...# literal.
        db.Execute("insert into hdWeight(weight, datestamp, userid) values(150.5, '" & morning.AddHours(12) & "', 1)")
        db.Execute("insert into hdWeight(weight, datestamp, userid) values(151, #" & morning & "#, 1)")
        db.Execute("insert into hdWeight(weight, datestamp, userid) values(149, #" & morning.AddDays(1) & "#, 1)")

        ' The bounds are short dates, so the range runs from midnight of the day up to, but not
        ' including, the next midnight: the reading 12 hours later is inside it and the next-day
        ' reading is not.
        Dim r = db.GetReader("select * from hdWeight where userid = 1 and datestamp >= #" & morning.ToShortDateString & "# and datestamp < #" & morning.AddDays(1).ToShortDateString & "# order by datestamp")
        Dim read As New List(Of Object)
        While r.Read()
            read.Add(r("datestamp"))
            ' The weight is converted to Decimal so it compares equal to literals such as 151D.
            read.Add(Convert.ToDecimal(r("weight")))
        End While
        ' With no current row a value read throws, as the charts' Load relies on.
        Assert.Throws(Of InvalidOperationException)(Function() r("weight"))
        r.Close()
        db.CloseConnection()
        ' The #-literal 8:05 AM row sorts before the quoted 8:05 PM row, showing that both forms
        ' are ordered as dates.
        Assert.Equal(New Object() {morning, 151D, morning.AddHours(12), 150.5D}, read.ToArray())
    End Sub

    <Fact>
    Public Sub DietChartSumsCaloriesPerDayInDateOrder()
        FreshData()
        Dim db As New GalsaLia.SysDB
        For Each opt As String In {"caloriesections", "goalcalories", "barcalorie"}
            ' The three display options are stored before the chart loads.
            db.Execute("insert into hdConfig(userid, [option], val_int) values(1, '" & opt & "', 4)")
        Next
        Dim eat = Sub(food As String, calories As Integer, at As Date, user As Integer) _
            db.Execute("insert into hdCalories(fooditem, calories, datestamp, userid) values('" & food & "', " & calories & ", #" & at & "#, " & user & ")")
        ' Today's two meals total 1200, so the range stored 100 either side is 1100 and 1300.
        eat("Toast", 500, Date.Today.AddHours(8), 1)
        eat("Rice", 700, Date.Today.AddHours(19), 1)
        ' 9/30 sorts after 10/1 as text, so only date order puts it first.
        eat("Egg", 250, #9/30/2025 8:00:00 AM#, 1)
        ' The two meals on that day sum to 250 + 150 = 400.
        eat("Rice", 150, #9/30/2025 9:30:00 PM#, 1)
        eat("Soup", 600, #10/1/2025 12:00:00 PM#, 1)
        eat("Tea", 50, #10/2/2025 11:59:00 PM#, 1)
        ' A midnight entry on the day after the end of the range falls outside it.
        eat("Milk", 90, #10/3/2025#, 1)
        ' This entry falls before the start of the range.
        eat("Cake", 400, #9/27/2025 11:00:00 PM#, 1)
        ' This entry is for user 2, so it is left out and the total for that day stays 600 rather
        ' than 1400.
        eat("Pie", 800, #10/1/2025 1:00:00 PM#, 2)

        ' Load stores a range 100 below and above the lowest and highest day the pickers show (today).
        Dim dc As New GalsaLia.DietChart With {.UserID = 1}
        ' An empty result means loading raised no message or error window.
        Assert.Empty(Dismissing(Sub()
                                    dc.Show()
                                    Pump()
                                End Sub))
        Dim r = db.GetReader("select [option], val_int from hdConfig where userid = 1 and [option] in ('mincalories', 'maxcalories') order by [option]")
        Dim stored As New List(Of String)
        While r.Read()
            stored.Add(r("option") & "=" & r("val_int"))
        End While
        r.Close()
        ' Ordering by option name puts maxcalories first.
        Assert.Equal({"maxcalories=1300", "mincalories=1100"}, stored.ToArray())

        ' With both pickers set, dt holds one row per day that has entries inside the range; the
        ' first two days of the range have none.
        dc.dtpStart.Value = #9/28/2025#
        dc.dtpEnd.Value = #10/2/2025#
        Dim dt As System.Data.DataTable = GetField(dc, "dt")
        Assert.Equal({#9/30/2025#, #10/1/2025#, #10/2/2025#}, dt.Rows.Cast(Of System.Data.DataRow).Select(Function(row) CDate(row("datestamp"))).ToArray())
        Assert.Equal({400, 600, 50}, dt.Rows.Cast(Of System.Data.DataRow).Select(Function(row) Convert.ToInt32(row("tcalories"))).ToArray())
        dc.Close()
        db.CloseConnection()
    End Sub

    ' Opening and closing the glucose chart keeps a stored lower target above the designer's
    ' upper one of 130.
    <Fact>
    Public Sub GlucoseChartKeepsTheStoredTargets()
        FreshData()
        Dim db As New GalsaLia.SysDB
        ' The stored lower target of 140 is already above 130.
        For Each opt In {Tuple.Create("targetlow", 140), Tuple.Create("targethigh", 180), Tuple.Create("barglucose", 0)}
            db.Execute("insert into hdConfig(userid, [option], val_int) values(1, '" & opt.Item1 & "', " & opt.Item2 & ")")
        Next
        db.CloseConnection()
        Dim bg As New GalsaLia.BloodGlucose With {.UserID = 1}
        Assert.Empty(Dismissing(Sub()
                                    bg.Show()
                                    Pump()
                                    bg.Close()
                                End Sub))
        ' Descending order lists targetlow before targethigh.
        Assert.Equal({"140", "180"}, Stored("select val_int as v from hdConfig where [option] in ('targetlow', 'targethigh') order by [option] desc"))
    End Sub

End Class
