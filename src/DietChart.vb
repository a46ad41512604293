' A Windows Forms window that charts one user's daily calorie totals over a chosen date range, as
' a line graph or a bar chart, with a goal line. Load reads the scale, section count, goal and
' chart style from hdConfig, seeding the minimum and maximum from the data when they are missing,
' and fills dt through RefreshDataTable. Panel1's Paint handler and the print handler both draw
' through DrawGraph, which reads only the m_ fields, DrawBar and dt. The control handlers update
' those fields and invalidate Panel1, and FormClosing writes the five settings back to hdConfig.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Public Class DietChart
    ''' <summary>
    ''' One row per calendar day, with columns tcalories and datestamp, in date order.
    ''' RefreshDataTable replaces it and DrawGraph reads it by row index.
    ''' </summary>
    Private dt As DataTable
    Private db As SysDB = New SysDB
    Private m_UpperRange As Integer
    Private m_LowerRange As Integer
    Private m_HorzSections As Integer
    Private m_GoalCalories As Integer
    ''' <summary>
    ''' True while Load fills the controls, so the ValueChanged handlers and Panel1's Paint handler
    ''' ignore the events this raises.
    ''' </summary>
    Private loading As Boolean = False
    ''' <summary>
    ''' Every hdConfig and hdCalories query filters on this value, so it must hold the intended user
    ''' before Load runs.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' Selects the bar chart (True) or the line graph (False) in DrawGraph. It is stored as 0 or 1
    ''' under the 'barcalorie' option.
    ''' </summary>
    Private DrawBar As Boolean = False

    ''' <summary>
    ''' These are updates, so each one changes only a row that already exists for this user and
    ''' option. Load inserts the mincalories and maxcalories rows when they are missing.
    ''' </summary>
    Private Sub DietChart_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim SQL As String
            ' save last settings for next time
            Dim barValue As Integer = 0
            ' val_int is an integer column, so the flag is saved as 1 or 0. Load turns it back
            ' with Convert.ToBoolean, where any nonzero value means True.
            If DrawBar Then barValue = 1
            SQL = "update hdConfig set val_int = " & m_LowerRange & " where option = 'mincalories' and userid = " & UserID
            db.Execute(SQL)
            SQL = "update hdConfig set val_int = " & m_UpperRange & " where option = 'maxcalories' and userid = " & UserID
            db.Execute(SQL)
            SQL = "update hdConfig set val_int = " & m_HorzSections & " where option = 'caloriesections' and userid = " & UserID
            db.Execute(SQL)
            SQL = "update hdConfig set val_int = " & m_GoalCalories & " where option = 'goalcalories' and userid = " & UserID
            db.Execute(SQL)
            SQL = "update hdConfig set val_int = " & barValue & " where option = 'barcalorie' and userid = " & UserID
            db.Execute(SQL)
            ' The data and the connection are released only after all five updates have run.
            dt.Clear()
            db.CloseConnection()
        Catch ex As Exception

            Dim fe As New ErrorForm(ex, "Save Diet Chart Info")
            fe.ShowDialog()

        End Try
    End Sub

    ''' <summary>
    ''' The steps run in this order: saved settings, then dt, then the controls, then the dates. The
    ''' loading flag covers the whole sequence so that assigning control values does not overwrite
    ''' the fields or trigger paints partway through.
    ''' </summary>
    Private Sub DietChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dr As OleDbDataReader
        Dim SQL As String
        Try
            loading = True
            ' retrieve chart options
            SQL = "select val_int from hdConfig where option = 'mincalories' and userid = " & UserID
            dr = db.GetReader(SQL)
            If dr.Read = True Then
                ' see if min & max are specified
                m_LowerRange = Convert.ToInt32(dr("val_int"))
            Else
                ' No saved minimum exists, so the reader is closed before dr is reused for the
                ' daily-sum query.
                dr.Close()
                ' determine min. & max. calorie counts
                SQL = "select sum(calories) as tcalories, cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as thedate from hdCalories where userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & _
                      "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) order by sum(calories)"
                ' The query groups by calendar day, because cvdate over month/day/year drops the
                ' time part. The range is dtpStart up to and including dtpEnd, written as end date
                ' plus one day with a strict less-than. Ascending order puts the lowest day first.
                ' The pickers still hold their designer values here, because Load sets the dates
                ' later.
                dr = db.GetReader(SQL)
                If dr.Read() = True Then
                    ' The lowest day's total less 100 pads the bottom of the scale. For example,
                    ' 1840 gives 1740, and 60 gives -40, which is clamped to 0.
                    m_LowerRange = Convert.ToInt32(dr("tcalories")) - 100
                    If m_LowerRange < 0 Then m_LowerRange = 0
                Else
                    ' With no calorie rows in the range, a fixed default of 1500 is used.
                    m_LowerRange = 1500
                End If
                ' the user does not have a config entry yet for min. so add one in
                SQL = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'mincalories', " & m_LowerRange & ")"
                ' The seeded minimum is stored, so the next Load takes the first branch.
                db.Execute(SQL)
            End If
            ' Closes whichever reader dr holds now: the config reader or the daily-sum reader.
            dr.Close()
            SQL = "select val_int from hdConfig where option = 'maxcalories' and userid = " & UserID
            dr = db.GetReader(SQL)
            If dr.Read = True Then
                ' see if min & max are specified
                m_UpperRange = Convert.ToInt32(dr("val_int"))
            Else
                dr.Close()
                SQL = "select sum(calories) as tcalories, cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as thedate from hdCalories where userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & _
                      "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) order by sum(calories) desc"
                ' The same daily sums in descending order, so the first row is the highest day.
                ' Adding 100 pads the top, so 2350 gives 2450. With no rows the maximum becomes
                ' 2000.
                dr = db.GetReader(SQL)
                If dr.Read() = True Then
                    m_UpperRange = Convert.ToInt32(dr("tcalories")) + 100
                Else
                    m_UpperRange = 2000
                End If
                ' the user does not have a config entry yet for max. so add one in
                SQL = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'maxcalories', " & m_UpperRange & ")"
                db.Execute(SQL)
            End If
            dr.Close()
            ' get sections
            SQL = "select val_int from hdConfig where option = 'caloriesections' and userid = " & UserID
            dr = db.GetReader(SQL)
            ' No fallback exists for this option. If Read returns False, reading the field throws
            ' and the Catch shows the error form.
            dr.Read()
            m_HorzSections = Convert.ToInt32(dr("val_int"))
            dr.Close()
            ' get goal calories
            SQL = "select val_int from hdConfig where option = 'goalcalories' and userid = " & UserID
            dr = db.GetReader(SQL)
            dr.Read()
            m_GoalCalories = Convert.ToInt32(dr("val_int"))
            dr.Close()
            ' see if we draw a graph or bar chart
            SQL = "select val_int from hdConfig where option = 'barcalorie' and userid = " & UserID
            dr = db.GetReader(SQL)
            dr.Read()
            ' Any nonzero val_int gives True.
            DrawBar = Convert.ToBoolean(dr("val_int"))
            dr.Close()
            ' set gui values
            RefreshDataTable()
            ' Setting NumericUpDown.Value raises ValueChanged, which the loading flag suppresses.
            ' A value outside the control's Minimum to Maximum raises ArgumentOutOfRangeException
            ' and lands in the Catch.
            udMinimum.Value = m_LowerRange
            udMaximum.Value = m_UpperRange
            udSections.Value = m_HorzSections
            udGoal.Value = m_GoalCalories
            ' setup from and to dates
            dtpStart.Value = FormatDateTime(DateTime.Now.AddMonths(-1), DateFormat.ShortDate)
            dtpEnd.Value = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
            ' The CheckedChanged handler also ignores loading, so a change here sets DrawBar again
            ' and requests a repaint.
            chkBarGraph.Checked = DrawBar
            ' Painting and the ValueChanged handlers take effect from this point.
            loading = False
        Catch ex As Exception

            Dim fe As New ErrorForm(ex, "Load Diet Chart Info")
            fe.ShowDialog()

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same per-day grouping as the seeding queries, but aliases the day as datestamp and
    ''' orders by date. DrawGraph therefore plots rows left to right in time order.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim SQL As String = "select sum(calories) as tcalories, cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as datestamp from hdCalories where userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & _
                    "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) order by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp)))"
        dt = db.GetDataTable(SQL)
    End Sub

    ''' <summary>
    ''' Screen drawing, without the title and print layout.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub
    ''' <summary>
    ''' Every value is placed as (value - lower) * chartHeight / (upper - lower) pixels above the
    ''' chart's bottom, clamped between 0 and the chart height. For example, with range 1500 to 2500
    ''' and a height of 400, a day of 2000 sits 200 px up, and 2700 is drawn at the top edge.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Dim vsec As Integer
        Dim sectionstep As Decimal
        Dim xstep As Decimal
        Dim drawlabels As Boolean
        Dim labelfont As Font
        Dim labelbrush As SolidBrush
        Dim graphpen As Pen
        Dim curpt As PointF
        Dim nextpt As PointF
        Dim i As Integer
        Dim j As Integer
        Dim mintop As Integer
        Dim uppersec As Integer
        Dim lowersec As Integer
        Dim secrange As Integer
        Dim availw As Integer
        Dim availh As Integer
        Dim k As Integer
        Dim chartrect As Rectangle
        Dim maxvalue As Decimal
        Dim cnt As Integer
        Dim barcount As Integer
        Dim barwidth As Decimal
        Dim availrange As Integer
        Dim tfont As Font
        Dim tstr As String
        Dim tsize As SizeF
        Dim twidth As Decimal
        Dim tly As Decimal
        Dim tsz As SizeF
        Dim cura As Decimal
        Dim nexta As Decimal
        Dim goalp As Pen
        Dim goaly As Integer
        Try
            mintop = 20

            ' get preliminary data
            availw = g.VisibleClipBounds.Width
            availh = g.VisibleClipBounds.Height

            ' provide base font
            labelfont = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            If forprint Then
                ' For print, availrange keeps the full width, the chart is three quarters of it
                ' and its height is three quarters of that. A width of 800 gives availw 600,
                ' availh 450, and a rectangle at x 150, y 200 sized 540 by 410. The title is
                ' centred at y 100.
                availrange = availw
                ' draw header
                tstr = "Calorie Chart"
                tfont = New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                tsize = g.MeasureString(tstr, tfont)
                availw = (availw / 4) * 3
                availh = (availw / 4) * 3
                chartrect = New Rectangle(((availrange - availw) / 2) + 50, 200, availw - 60, availh - 40)
                g.DrawString(tstr, tfont, Brushes.Black, (availrange - tsize.Width) / 2, 100)
            Else
                ' provide canvas
                chartrect = New Rectangle(50, 20, availw - 60, availh - 50)
            End If
            ' determine scale
            uppersec = m_UpperRange
            lowersec = m_LowerRange
            ' With range 1500 to 2500 and 5 sections, sectionstep is 200. The labels then read
            ' 2500, 2300, 2100, 1900, 1700 and 1500.
            secrange = uppersec - lowersec
            vsec = m_HorzSections
            sectionstep = secrange / vsec
            ' set data
            graphpen = New Pen(Color.Peru, 4)
            labelbrush = New SolidBrush(Color.Peru)
            drawlabels = True

            ' set anti-aliasing
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' draw chart box
            g.DrawRectangle(Pens.LightGray, chartrect)

            ' draw horizontal sections
            For i = 1 To vsec - 1
                ' Gridlines split the chart height into vsec equal bands. The outer two edges come
                ' from the chart box.
                g.DrawLine(Pens.LightGray, chartrect.Left, CInt(chartrect.Top + chartrect.Height / vsec * i), chartrect.Right, CInt(chartrect.Top + chartrect.Height / vsec * i))
            Next
            ' draw vertical section text
            For i = 0 To vsec
                cura = uppersec - (i * sectionstep)
                ' The bottom label is set to the exact minimum rather than the stepped value.
                If i = vsec Then cura = lowersec
                ' The 50 px left margin of the chart rectangle leaves room for these labels,
                ' placed 48 px left of the box.
                g.DrawString(Convert.ToInt32(cura), labelfont, Brushes.Black, chartrect.Left - 48, chartrect.Top + chartrect.Height / vsec * i - 5)
            Next

            If Not DrawBar Then
                ' draw actual data points
                cnt = dt.Rows.Count
                If cnt - 1 <= 0 Then
                    xstep = 1
                Else
                    ' With 31 days and a chart width of 600, the points are 20 px apart.
                    xstep = chartrect.Width / (cnt - 1)
                End If
                j = cnt - 2
                If j < 0 Then j += 1
                For i = 0 To j
                    k = i + 1
                    If cnt = 1 Then k = i
                    ' Scales row i and row k with the same clamped mapping, giving cura and nexta
                    ' as pixel heights above the bottom.
                    maxvalue = (Convert.ToInt32(dt.Rows(i)("tcalories")) - lowersec)
                    If maxvalue < 0 Then
                        maxvalue = 0
                    Else
                        If maxvalue > secrange Then
                            maxvalue = chartrect.Height
                        Else
                            maxvalue = (maxvalue * chartrect.Height) / secrange
                        End If
                    End If
                    cura = maxvalue
                    maxvalue = (Convert.ToInt32(dt.Rows(k)("tcalories")) - lowersec)
                    If maxvalue < 0 Then
                        maxvalue = 0
                    Else
                        If maxvalue > secrange Then
                            maxvalue = chartrect.Height
                        Else
                            maxvalue = (maxvalue * chartrect.Height) / secrange
                        End If
                    End If
                    nexta = maxvalue
                    curpt = New PointF(chartrect.Left + (i * xstep), chartrect.Bottom - cura)
                    nextpt = New PointF(chartrect.Left + (k * xstep), chartrect.Bottom - nexta)
                    g.DrawLine(graphpen, curpt, nextpt)
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(curpt.X - 3, curpt.Y - 3, 10, 10))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(nextpt.X - 3, nextpt.Y - 3, 10, 10))
                    ' Row 0's date is drawn only on the first pass. Every later row gets its label
                    ' as the "next" end of the segment before it, so each row is labelled once.
                    If drawlabels Then
                        tly = curpt.Y - 18
                        ' move the label for overlapping - down
                        If i + 1 < cnt Then
                            If Convert.ToInt32(dt.Rows(i)("tcalories")) < Convert.ToInt32(dt.Rows(k)("tcalories")) Then tly = curpt.Y + 4
                        End If
                        g.DrawString(FormatDateTime(dt.Rows(i)("datestamp").ToString, DateFormat.ShortDate), labelfont, Brushes.Black, curpt.X - 4, tly)
                    End If
                    ' save label size outside if statement to preserve label width in 1st of 2 labels
                    tsz = g.MeasureString(FormatDateTime(dt.Rows(k)("datestamp").ToString, DateFormat.ShortDate), labelfont)
                    tly = nextpt.Y - 18
                    ' move the label for overlapping - down
                    If i + 2 < cnt Then
                        If Convert.ToInt32(dt.Rows(k)("tcalories")) < Convert.ToInt32(dt.Rows(k + 1)("tcalories")) Then tly = nextpt.Y + 4
                    End If
                    twidth = nextpt.X - 4
                    ' Keeps the last labels inside the chart. With the right edge at 590, a label
                    ' 70 px wide and a point at x 560, the start moves from 556 to 524.
                    If twidth + tsz.Width > chartrect.Right Then twidth = chartrect.Right - tsz.Width + 4
                    g.DrawString(FormatDateTime(dt.Rows(k)("datestamp").ToString, DateFormat.ShortDate), labelfont, Brushes.Black, twidth, tly)
                    drawlabels = False
                Next
            Else
                ' bar chart
                cnt = dt.Rows.Count
                ' barwidth is each day's slot width. xstep is the bar's drawn width after 4 px
                ' gaps, found as (width - (n + 1) * 4) / n. A width of 600 with 10 days gives 60
                ' px slots and bars 55.6 px wide, each starting 2 px into its slot.
                barcount = cnt
                If barcount <= 0 Then
                    barwidth = 1
                Else
                    barwidth = chartrect.Width / barcount
                End If
                j = cnt - 1
                If j < 0 Then j = 0
                If cnt > 0 Then
                    ' determine bar width
                    xstep = (chartrect.Width - ((barcount + 1) * 4)) / barcount
                    ' draw bars
                    For i = 0 To j
                        maxvalue = (Convert.ToInt32(dt.Rows(i)("tcalories")) - lowersec)

                        If maxvalue < 0 Then
                            maxvalue = 0
                        Else
                            If maxvalue > secrange Then
                                maxvalue = chartrect.Height
                            Else
                                maxvalue = (maxvalue * chartrect.Height) / secrange
                            End If
                        End If

                        curpt = New PointF((chartrect.Left + (i * barwidth) + 2), chartrect.Bottom - maxvalue)
                        nextpt = New PointF((chartrect.Left + (i * barwidth) + xstep), chartrect.Bottom)

                        ' draw bar and label
                        g.FillRectangle(labelbrush, New RectangleF(curpt, New SizeF(xstep, chartrect.Bottom - curpt.Y)))
                        ' The date is centred over the bar and placed just above the bar's top.
                        tsz = g.MeasureString(FormatDateTime(dt.Rows(i)("datestamp").ToString, DateFormat.ShortDate), labelfont)
                        g.DrawString(FormatDateTime(dt.Rows(i)("datestamp").ToString, DateFormat.ShortDate), labelfont, Brushes.Black, curpt.X + (xstep - tsz.Width) / 2, curpt.Y - tsz.Height + 2)
                    Next

                End If
            End If

            ' draw goal chart if applicable
            If m_GoalCalories > 0 And m_GoalCalories >= m_LowerRange And m_GoalCalories <= m_UpperRange Then
                ' The goal line is drawn only when the goal is positive and within the range. It
                ' uses the same scaling: a goal of 2000 on 1500 to 2500 with a height of 400 sits
                ' 200 px up.
                goalp = New Pen(Color.DarkOrange)
                goaly = CInt((((m_GoalCalories - m_LowerRange) / secrange) * chartrect.Height))
                g.DrawLine(Pens.DarkOrange, chartrect.Left + 1, chartrect.Bottom - goaly, chartrect.Right - 1, chartrect.Bottom - goaly)
            End If
        Catch ex As Exception
            Dim ee As New ErrorForm(ex, "Draw Diet Chart")
            ee.ShowDialog()

        Finally
            ' Disposes each object that was created before any failure. tfont is created only on
            ' the print path.
            If labelfont IsNot Nothing Then labelfont.Dispose()
            If tfont IsNot Nothing Then tfont.Dispose()
            If graphpen IsNot Nothing Then graphpen.Dispose()
            If labelbrush IsNot Nothing Then labelbrush.Dispose()
            If goalp IsNot Nothing Then goalp.Dispose()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Skipped while Load is still filling the fields and dt.
        If Not loading Then DrawGraph(e.Graphics)
    End Sub

    ''' <summary>
    ''' Keeps the controls anchored to the bottom and right edges. The panel is redrawn because
    ''' DrawGraph sizes the chart from its clip bounds.
    ''' </summary>
    Private Sub DietChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Button1.Top = Me.Height - 81
        Button1.Left = Me.Width - 94
        Button2.Top = Me.Height - 81
        Button2.Left = Me.Width - 174
        GroupBox1.Width = Me.Width - 22
        GroupBox1.Height = Me.Height - 99
        Label1.Top = Me.Height - 77
        Label2.Top = Me.Height - 77
        Label3.Top = Me.Height - 77
        Label4.Top = Me.Height - 77
        udMinimum.Top = Me.Height - 81
        udMaximum.Top = Me.Height - 81
        udSections.Top = Me.Height - 81
        udGoal.Top = Me.Height - 81
        Button3.Top = Me.Height - 81
        chkBarGraph.Top = Me.Height - 57
        Label5.Top = Me.Height - 54
        Label6.Top = Me.Height - 54
        dtpStart.Top = Me.Height - 58
        dtpEnd.Top = Me.Height - 58
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' These properties have no validation and do not redraw. Load overwrites all four fields from
    ''' hdConfig, so values set before Load do not last.
    ''' </summary>
    Public Property UpperRange() As Integer
        Get
            Return m_UpperRange
        End Get
        Set(ByVal Value As Integer)
            m_UpperRange = Value
        End Set
    End Property

    Public Property LowerRange() As Integer
        Get
            Return m_LowerRange
        End Get
        Set(ByVal Value As Integer)
            m_LowerRange = Value
        End Set
    End Property

    Public Property HorzSections() As Integer
        Get
            Return m_HorzSections
        End Get
        Set(ByVal Value As Integer)
            m_HorzSections = Value
        End Set
    End Property

    Public Property GoalCalories() As Integer
        Get
            Return m_GoalCalories
        End Get
        Set(ByVal Value As Integer)
            m_GoalCalories = Value
        End Set
    End Property

    Private Sub udMinimum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udMinimum.ValueChanged
        If Not loading Then
            ' Keeps the minimum below the maximum. Moving the minimum to 2000 with a maximum of
            ' 2000 resets it to 1999. The reassignment re-enters this handler, which then passes
            ' the check.
            If udMinimum.Value >= udMaximum.Value Then
                udMinimum.Value = udMaximum.Value - 1
            End If
            m_LowerRange = Convert.ToInt32(udMinimum.Value)
            Panel1.Invalidate()
        End If
    End Sub

    Private Sub udMaximum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udMaximum.ValueChanged
        If Not loading Then
            ' When the maximum drops to or below the minimum, the minimum control is pushed to
            ' maximum - 1. Its own handler then updates m_LowerRange and redraws.
            If udMaximum.Value <= udMinimum.Value Then
                udMinimum.Value = udMaximum.Value - 1
            End If
            m_UpperRange = Convert.ToInt32(udMaximum.Value)
            Panel1.Invalidate()
        End If
    End Sub

    Private Sub udSections_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udSections.ValueChanged
        If Not loading Then
            m_HorzSections = Convert.ToInt32(udSections.Value)
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Copies all four controls into the fields at once, whatever state the loading flag is in.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' apply all of your settings
        m_LowerRange = Convert.ToInt32(udMinimum.Value)
        m_UpperRange = Convert.ToInt32(udMaximum.Value)
        m_HorzSections = Convert.ToInt32(udSections.Value)
        m_GoalCalories = Convert.ToInt32(udGoal.Value)
        Panel1.Invalidate()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Prints a footer line with the print date and time, centred on the page width 10 points
        ' below the margin. The chart is drawn after it.
        Dim printfont As Font = New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics
        Dim str As String
        Dim size As SizeF
        g = e.Graphics


        str = "Printed on " & DateTime.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by GalsaLia!™ Software (www.chartvendor.example)"
        size = e.Graphics.MeasureString(str, printfont)
        e.Graphics.DrawString(str, printfont, Brushes.Black, (e.PageBounds.Width - size.Width) / 2, e.MarginBounds.Bottom + 10)

        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints only when the dialog returns OK. The handler never sets HasMorePages, so the
        ' output is one page.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub udGoal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udGoal.ValueChanged
        If Not loading Then
            m_GoalCalories = Convert.ToInt32(udGoal.Value)
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both pickers: any date change reloads dt from the database and redraws
    ''' the chart.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        ' Only the chart style changes. The same dt and scale are reused.
        If chkBarGraph.Checked Then
            DrawBar = True
        Else
            DrawBar = False
        End If
        Panel1.Invalidate()
    End Sub
End Class
