Imports System.Drawing
Imports System.Data.OleDb

''' <summary>
''' Charts one row per calendar day from hdSodium for UserID. Scale, sections, goal and bar/line
''' settings live in hdConfig rows keyed by option name and userid.
''' </summary>
Public Class SodiumChart
    Dim dt As DataTable
    Dim db As New SysDB
    Dim m_UpperRange As Integer
    Dim m_LowerRange As Integer
    Dim m_HorzSections As Integer
    Dim m_GoalSodium As Integer
    ''' <summary>
    ''' While True, the ValueChanged handlers and Panel1_Paint do nothing. This lets Load push
    ''' stored values into the controls without them being overwritten by the controls' own
    ''' defaults.
    ''' </summary>
    Dim loading As Boolean = False
    ''' <summary>
    ''' Every query filters on this, so it must be set before the form loads.
    ''' </summary>
    Public UserID As Integer = -1
    Dim DrawBar As Boolean = False

    ''' <summary>
    ''' Only updates existing rows. A setting with no hdConfig row for this user is not saved.
    ''' Errors are shown but the close still goes ahead.
    ''' </summary>
    Private Sub SodiumChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'saves all configurable options to disk when the form is closed
        Try
            Dim sqlcmd As String
            Dim bar As Integer = 0
            ' Stored as 0 or 1 in val_int; Load reads it back with Convert.ToBoolean, where any
            ' nonzero value is True.
            If Me.DrawBar = True Then bar = 1
            sqlcmd = "update hdConfig set val_int = " & m_LowerRange & " where option = 'minsodium' and userid = " & UserID
            db.Execute(sqlcmd)
            sqlcmd = "update hdConfig set val_int = " & m_UpperRange & " where option = 'maxsodium' and userid = " & UserID
            db.Execute(sqlcmd)
            sqlcmd = "update hdConfig set val_int = " & m_HorzSections & " where option = 'sodiumsections' and userid = " & UserID
            db.Execute(sqlcmd)
            sqlcmd = "update hdConfig set val_int = " & m_GoalSodium & " where option = 'goalsodium' and userid = " & UserID
            db.Execute(sqlcmd)
            sqlcmd = "update hdConfig set val_int = " & bar & " where option = 'barsodium' and userid = " & UserID
            db.Execute(sqlcmd)

            'clean up datatable
            dt.Clear()

            'close connection to DB
            db.CloseConnection()

        Catch ex As Exception
            Dim newErr As New ErrorForm(ex, "Save Sodium Chart Info")
            newErr.ShowDialog()
        End Try

    End Sub

    Private Sub SodiumChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'configures form fields etc.
        Try
            'prevents any changes to be registered from within the chart
            loading = True

            'set initial values to either general goals or ones that the user has configured in the past
            'if nothing there then we set a default
            Dim dr As OleDbDataReader
            Dim sqlcmd As String

            'sql command
            sqlcmd = "select val_int from hdConfig where option = 'minsodium' and userid = " & UserID

            dr = db.GetReader(sqlcmd)
            ' A stored minimum wins. Otherwise it is derived from the lowest daily total minus
            ' 100, for example 1850 gives 1750, and then saved.
            If dr.Read = True Then
                m_LowerRange = Convert.ToInt32(dr("val_int"))
            Else
                ' The first reader is closed before another is opened on the same db.
                dr.Close()
                'get min and max values for total daily sodium
                sqlcmd = "select sum(sodium) as tsodium, " & _
                    "cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as thedate from hdSodium " & _
                    "where userid = " & UserID & " and " & _
                    "datestamp >= #" & DateTime.Now.AddMonths(-1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# and " & _
                    "datestamp < #" & DateTime.Now.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# " & _
                    "group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) " & _
                    "order by sum(sodium)"
                ' dtpStart and dtpEnd are not set to the one-month range until further down, so
                ' this query uses that one-month range directly.
                dr = db.GetReader(sqlcmd)
                If dr.Read Then
                    'gotta determine ranges...the vertical ranges
                    m_LowerRange = Math.Max(0, Convert.ToInt32(dr("tsodium")) - 100)
                Else
                    ' No sodium rows in the range, so a fixed default is used.
                    m_LowerRange = 1000
                End If
                'new value
                sqlcmd = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'minsodium', " & m_LowerRange & ")"
                db.Execute(sqlcmd)
            End If
            dr.Close()

            'sql command
            sqlcmd = "select val_int from hdConfig where option = 'maxsodium' and userid = " & UserID
            dr = db.GetReader(sqlcmd)
            If dr.Read = True Then
                m_UpperRange = Convert.ToInt32(dr("val_int"))
            Else
                dr.Close()
                'get min and max values for total daily sodium
                sqlcmd = "select sum(sodium) as tsodium, " & _
                    "cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as thedate from hdSodium " & _
                    "where userid = " & UserID & " and " & _
                    "datestamp >= #" & DateTime.Now.AddMonths(-1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# and " & _
                    "datestamp < #" & DateTime.Now.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# " & _
                    "group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) " & _
                    "order by sum(sodium) desc"
                dr = db.GetReader(sqlcmd)
                ' Highest daily total plus 100, for example 2340 gives 2440. The query is ordered
                ' descending, so the first row is the highest.
                If dr.Read Then
                    'gotta determine ranges...the vertical ranges
                    m_UpperRange = Convert.ToInt32(dr("tsodium")) + 100
                Else
                    ' No sodium rows in the range, so a fixed default is used.
                    m_UpperRange = 2500
                End If
                'new value
                sqlcmd = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'maxsodium', " & m_UpperRange & ")"
                db.Execute(sqlcmd)
            End If
            dr.Close()

            'sql command
            sqlcmd = "select val_int from hdConfig where option = 'sodiumsections' and userid = " & UserID
            dr = db.GetReader(sqlcmd)
            ' Unlike min and max, no default is inserted here, so a 'sodiumsections' row must
            ' already exist for this user. The same holds for 'goalsodium' and 'barsodium'.
            dr.Read()
            m_HorzSections = Convert.ToInt32(dr("val_int"))
            dr.Close()

            'sql command
            sqlcmd = "select val_int from hdConfig where option = 'goalsodium' and userid = " & UserID
            dr = db.GetReader(sqlcmd)
            dr.Read()
            m_GoalSodium = Convert.ToInt32(dr("val_int"))
            dr.Close()

            'check if we want bar grid
            sqlcmd = "select val_int from hdConfig where option = 'barsodium' and userid = " & UserID
            dr = db.GetReader(sqlcmd)
            dr.Read()
            ' Any nonzero val_int turns bar mode on.
            Me.DrawBar = Convert.ToBoolean(dr("val_int"))
            dr.Close()

            'sql command
            'the return should be a datatable the contains a list
            'of daily sodium totals and the day.
            RefreshDataTable()

            ' The controls limit these values: min 0 to 9999, max 1 to 10000, sections 2 to 20,
            ' goal 0 to 10000. A stored value outside its limit throws here, and the later
            ' controls are left unset.
            udMinimum.Value = m_LowerRange
            udMaximum.Value = m_UpperRange
            udSections.Value = m_HorzSections
            udGoal.Value = m_GoalSodium
            ' Setting the pickers raises dtpStart_ValueChanged, which is not guarded by loading.
            ' That reloads dt with this one-month range and replaces the table loaded above.
            ' FormatDateTime drops the time part.
            dtpStart.Value = FormatDateTime(DateTime.Now.AddMonths(-1), DateFormat.ShortDate)
            dtpEnd.Value = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
            chkBarGraph.Checked = Me.DrawBar


            'we got the data so let's draw it
            loading = False

        Catch ex As Exception
            Dim newErr As New ErrorForm(ex, "Load Sodium Chart Info")
            newErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The cvdate(month/day/year) expression strips the time, so sodium sums group per calendar
    ''' day. Using "&lt; end + 1 day" includes the whole end day. Days with no entries have no row,
    ''' so the chart spaces points by row index, not by date.
    ''' </summary>
    Private Sub RefreshDataTable()
        'same statement as above, but without populating range data correctly
        'save from recalculation
        Dim sqlcmd As String
        sqlcmd = "select sum(sodium) as tsodium, " & _
            "cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as datestamp from hdSodium " & _
            "where userid = " & UserID & " and " & _
            "datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# and " & _
            "datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# " & _
            "group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) " & _
            "order by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp)))"
        dt = db.GetDataTable(sqlcmd)
    End Sub

    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        'assumes rangeform and range are set
        'this is the function which draws the graph
        Try
            'bit of set-up
            Dim ewfont As System.Drawing.Font
            Dim chartline As System.Drawing.Pen
            Dim chartbrush As System.Drawing.SolidBrush
            Dim height As Integer
            Dim counts As Integer
            Dim searchstart As Integer
            Dim a As Integer
            Dim newpoint As PointF
            Dim lastpoint As PointF
            Dim RangeForm As Integer
            Dim Range As Integer
            Dim RangeDiff As Integer
            Dim VertSects As Integer
            Dim r As Rectangle
            Dim width As Integer
            Dim w As Font
            Dim x As String
            Dim sz As SizeF
            Dim z As Integer
            Dim index As Decimal
            Dim newfontsz As SizeF
            Dim size As Decimal
            Dim newfontsz2 As SizeF
            Dim dy As Decimal
            Dim dy2 As Decimal
            Dim dx As Decimal
            Dim ny As Decimal
            Dim nx As Decimal
            Dim goal As Decimal
            Dim p As Pen

            Dim shorten As Integer = 20

            ' For the panel this is its client area; when printing it is the printable page.
            width = g.VisibleClipBounds.Width
            height = g.VisibleClipBounds.Height

            ewfont = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            If forprint Then
                z = width
                x = "Dietary Sodium Chart"
                w = New System.Drawing.Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                sz = g.MeasureString(x, w)
                ' For printing, the chart is 3/4 of the page width and 3/4 of that high. For
                ' example, 800 wide gives 600 by 450, with the box at x = (800-600)/2+50 = 150, y
                ' = 200, size 540 by 410.
                width = width / 4 * 3
                height = width * 3 / 4
                r = New Rectangle(CType((z - width) / 2 + 50, Integer), 200, width - 60, height - 40)
                g.DrawString(x, w, System.Drawing.Brushes.Black, (z - sz.Width) / 2, 100)
            Else
                ' A 50 px left margin leaves room for the value labels drawn at r.Left - 48.
                r = New Rectangle(50, 20, width - 60, height - 50)
            End If

            '**DRAW BORDERS ETC.
            RangeForm = m_UpperRange
            Range = m_LowerRange
            RangeDiff = RangeForm - Range
            VertSects = m_HorzSections
            ' Value per section. For example, 1000 to 2500 in 5 sections gives 300.
            size = CType(RangeDiff / VertSects, Decimal)

            chartline = New Pen(Color.SteelBlue, 4)
            chartbrush = New SolidBrush(Color.SteelBlue)

            Dim bFirst As Boolean = True
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.DrawRectangle(Pens.LightGray, r)
            'draw the horizontal lines
            For a = 1 To VertSects - 1
                g.DrawLine(System.Drawing.Pens.LightGray, r.Left, CType(r.Top + (r.Height / VertSects) * a, Integer), r.Right, CType(r.Top + (r.Height / VertSects) * a, Integer))
            Next

            ''draw numbers on the vertical
            For a = 0 To VertSects
                index = CType(RangeForm - (a * size), Decimal)
                ' The bottom label is forced to exactly Range so that rounding in size cannot
                ' shift it. For example, 1000 to 2000 in 3 sections gives a size of 333.33.
                If a = VertSects Then index = Range
                g.DrawString(CType(index, Integer), ewfont, System.Drawing.Brushes.Black, CType(r.Left - 48, Single), CType(r.Top + (r.Height / VertSects) * a - 5, Single))
            Next

            If DrawBar Then
                'based on our data table and expected D.P.S. draw chart for first time
                'counts the total number of data points
                counts = dt.Rows.Count
                ' No rows, so dx = 1 avoids a division by zero.
                If counts <= 0 Then
                    dx = 1
                Else
                    dx = CType(r.Width / counts, Decimal)
                End If

                'count is the total number of individual days to chart
                'start chart at D.P.S again if the number of 1. 
                'its displayable region or
                'number of v.p.s. over range region
                searchstart = counts - 1

                'we now have an array of total number of sodium values for
                'each date for the given time period
                'from 1 to count
                'draw upper bar
                'searchstart >= 0 to < count
                If searchstart < 0 Then searchstart = 0

                If counts > 0 Then
                    ' Bar width leaves a 4 px gap around each of the counts bars. For example,
                    ' width 542 with 10 days gives (542 - 44) / 10 = 49.8. Each bar starts 2 px
                    ' into its slot of width dx.
                    Dim wd As Decimal = CType(((r.Width - (counts + 1) * 4) / counts), Decimal)
                    'now lets draw the bars!
                    For a = 0 To searchstart
                        dy = CType((Convert.ToInt32(dt.Rows(a)("tsodium")) - Range), Decimal)
                        ' Totals below Range draw at zero height and totals above the maximum draw
                        ' full height. Otherwise the total is scaled linearly; for example, Range
                        ' 1000, RangeDiff 1500, height 274 and a total of 1750 give 750 * 274 /
                        ' 1500 = 137.
                        If dy < 0 Then
                            dy = 0
                        ElseIf dy > RangeDiff Then
                            dy = CType(r.Height, Decimal)
                        Else
                            dy = CType((dy * r.Height) / RangeDiff, Decimal)
                        End If

                        newpoint = New PointF(r.Left + (a * dx) + 2, CType(r.Bottom - dy, Single))
                        lastpoint = New PointF(CType(r.Left + (a * dx) + wd, Decimal), r.Bottom)
                        'draw the bar
                        'x y width height
                        g.FillRectangle(chartbrush, New RectangleF(newpoint, New SizeF(CType(wd, Single), r.Bottom - newpoint.Y)))

                        'draw text
                        newfontsz2 = g.MeasureString(FormatDateTime(dt.Rows(a)("datestamp").ToString(), DateFormat.ShortDate), ewfont)
                        ' The date is centred over the bar, just above its top.
                        g.DrawString(FormatDateTime(dt.Rows(a)("datestamp").ToString(), DateFormat.ShortDate), ewfont, System.Drawing.Brushes.Black, New PointF(newpoint.X + (CType(wd, Single) - newfontsz2.Width) / 2, newpoint.Y - newfontsz2.Height + 2))

                    Next

                End If
            Else

                'based on our data table and expected D.P.S. draw chart for first time
                'counts the total number of data points
                counts = dt.Rows.Count
                ' Points sit at the ends of counts - 1 intervals. With zero or one row, dx = 1
                ' avoids a division by zero.
                If counts - 1 <= 0 Then
                    dx = 1
                Else
                    dx = CType(r.Width / (counts - 1), Decimal)
                End If

                'count is the total number of individual days to chart
                'start chart at D.P.S again if the number of 1. 
                'its displayable region or
                'number of v.p.s. over range region
                searchstart = counts - 2

                'we now have an array of total number of sodium values for
                'each date for the given time period
                'from 1 to count
                'draw upper bar
                'searchstart >= 0 to < count
                If searchstart < 0 Then searchstart += 1

                ' searchstart is counts - 2, raised by one when negative. With zero rows the loop
                ' does not run. With one row it runs once.
                For a = 0 To searchstart
                    'go through the entries drawing a line.
                    'if there are less than two entries we must draw as many bars
                    'as is possible worth of lines(1 or 0, just draw the bar)
                    'draws lines until u < counts
                    Dim b As Integer = a + 1
                    ' With a single row the segment collapses onto that one point.
                    If counts = 1 Then b = a

                    dy = CType((Convert.ToInt32(dt.Rows(a)("tsodium")) - Range), Decimal)
                    If dy < 0 Then
                        dy = 0
                    ElseIf dy > RangeDiff Then
                        dy = CType(r.Height, Decimal)
                    Else
                        dy = CType((dy * r.Height) / RangeDiff, Decimal)
                    End If

                    dy2 = CType((Convert.ToInt32(dt.Rows(b)("tsodium")) - Range), Decimal)
                    If dy2 < 0 Then
                        dy2 = 0
                    ElseIf dy2 > RangeDiff Then
                        dy2 = CType(r.Height, Decimal)
                    Else
                        dy2 = CType((dy2 * r.Height) / RangeDiff, Decimal)
                    End If

                    newpoint = New PointF(CType((r.Left + (a * dx)), Single), CType(r.Bottom - dy, Single))
                    lastpoint = New PointF(CType((r.Left + (b * dx)), Single), CType(r.Bottom - dy2, Single))
                    g.DrawLine(chartline, newpoint, lastpoint)
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(newpoint.X - 3, newpoint.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(lastpoint.X - 3, lastpoint.Y - 3), New SizeF(10, 10)))

                    ' Only the first pass labels point a. Every later label belongs to the end
                    ' point b, so each date is drawn once.
                    If bFirst Then
                        ' The label goes 18 px above the point, unless the next day is higher.
                        ' Then the line rises, and the label moves 4 px below to stay clear of it.
                        ny = newpoint.Y - 18
                        If a + 1 < counts Then
                            If Convert.ToInt32(dt.Rows(a)("tsodium")) < Convert.ToInt32(dt.Rows(b)("tsodium")) Then ny = newpoint.Y + 4
                        End If
                        g.DrawString(FormatDateTime(dt.Rows(a)("datestamp").ToString(), DateFormat.ShortDate), ewfont, System.Drawing.Brushes.Black, newpoint.X - 4, CType(ny, Single))

                    End If

                    newfontsz = g.MeasureString(FormatDateTime(dt.Rows(b)("datestamp").ToString(), DateFormat.ShortDate), ewfont)
                    ny = lastpoint.Y - 18
                    If a + 2 < counts Then
                        If Convert.ToInt32(dt.Rows(b)("tsodium")) < Convert.ToInt32(dt.Rows(b + 1)("tsodium")) Then ny = lastpoint.Y + 4
                    End If
                    nx = lastpoint.X - 4
                    ' Keeps the last label inside the right edge of the chart.
                    If (CType(nx, Single) + newfontsz.Width) > r.Right Then
                        nx = r.Right - newfontsz.Width + 4
                    End If
                    g.DrawString(FormatDateTime(dt.Rows(b)("datestamp").ToString(), DateFormat.ShortDate), ewfont, System.Drawing.Brushes.Black, CType(nx, Single), CType(ny, Single))

                    bFirst = False
                Next
            End If
            ' End If draw bar

            If (m_GoalSodium > 0 And m_GoalSodium >= m_LowerRange And m_GoalSodium <= m_UpperRange) Then
                p = New Pen(Color.DarkOrange)
                ' Height of the goal above the bottom. For example, goal 2300, lower 1000, diff
                ' 1500 and height 274 give 1300 / 1500 * 274 ≈ 237.5. The line is only drawn when
                ' the goal lies within the range.
                goal = CType(((m_GoalSodium - m_LowerRange) / RangeDiff * r.Height), Decimal)
                g.DrawLine(Pens.DarkOrange, r.Left + 1, CType(r.Bottom - goal, Single), r.Right - 1, CType(r.Bottom - goal, Single))
            End If

            If Not p Is Nothing Then p.Dispose()
            If Not w Is Nothing Then w.Dispose()
            chartbrush.Dispose()
            chartline.Dispose()
            ewfont.Dispose()

        Catch ex As Exception
            Dim newerr As New ErrorForm(ex, "Draw Sodium Chart")
            newerr.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Skipped during Load, while the ranges and dt are still being set.
        If loading = False Then
            DrawGraph(e.Graphics)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the bottom controls and buttons at fixed offsets from the form's bottom and right
    ''' edges. At the minimum height of 443, the buttons sit at top 362.
    ''' </summary>
    Private Sub SodiumChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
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

        Me.Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' These properties only set fields: they neither update the controls nor repaint. Load
    ''' replaces any values set before it runs.
    ''' </summary>
    Public Property UpperRange() As Integer
        Get
            UpperRange = m_UpperRange
        End Get
        Set(ByVal Value As Integer)
            m_UpperRange = Value
        End Set
    End Property

    Public Property LowerRange() As Integer
        Get
            LowerRange = m_LowerRange
        End Get
        Set(ByVal Value As Integer)
            m_LowerRange = Value
        End Set
    End Property

    Public Property HorzSections() As Integer
        Get
            HorzSections = m_HorzSections
        End Get
        Set(ByVal Value As Integer)
            m_HorzSections = Value
        End Set
    End Property

    Public Property GoalSodium() As Integer
        Get
            GoalSodium = m_GoalSodium
        End Get
        Set(ByVal Value As Integer)
            m_GoalSodium = Value
        End Set
    End Property

    Private Sub udMinimum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMinimum.ValueChanged
        If loading = False Then
            'changes the lower range of data values we look at for monitorong
            If udMinimum.Value >= udMaximum.Value Then
                udMinimum.Value = udMaximum.Value - 1
            End If
            m_LowerRange = CType(udMinimum.Value, Integer)
            Me.Panel1.Invalidate()
        End If
    End Sub

    Private Sub udMaximum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMaximum.ValueChanged
        If loading = False Then
            'changes the upper range of data values we look at for monitorong
            If udMaximum.Value <= udMinimum.Value Then
                ' Lowering max pushes min down to max - 1 instead of refusing the change. This
                ' raises udMinimum_ValueChanged.
                udMinimum.Value = udMaximum.Value - 1
            End If
            m_UpperRange = CType(udMaximum.Value, Integer)
            Me.Panel1.Invalidate()
        End If
    End Sub

    Private Sub udSections_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSections.ValueChanged
        If loading = False Then
            'changes the number of vertical or horizontal sections
            m_HorzSections = CType(udSections.Value, Integer)
            Me.Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Button3 is the AcceptButton, so Enter re-reads all four controls and repaints.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'just validates that all necessary numbers are ok
        m_LowerRange = CType(udMinimum.Value, Integer)
        m_UpperRange = CType(udMaximum.Value, Integer)
        m_HorzSections = CType(udSections.Value, Integer)
        m_GoalSodium = CType(udGoal.Value, Integer)
        Me.Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' The footer is drawn 10 px below the page margins, then the chart is drawn in its print
    ''' layout.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim newfont As New Drawing.Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics = e.Graphics
        Dim w As Rectangle = e.MarginBounds
        Dim m As String = "Printed on " & DateTime.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by ExampleMed!™ Tools (www.examplemed.example)"
        Dim sz As SizeF = e.Graphics.MeasureString(m, newfont)
        e.Graphics.DrawString(m, newfont, Brushes.Black, (e.PageBounds.Width - sz.Width) / 2, e.MarginBounds.Bottom + 10)

        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub udGoal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udGoal.ValueChanged
        If loading = False Then
            m_GoalSodium = CType(udGoal.Value, Integer)
            Me.Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Handles both pickers and is not guarded by loading, so it also runs during Load.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Me.Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' The choice is written to 'barsodium' when the form closes.
    ''' </summary>
    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        If chkBarGraph.Checked Then
            DrawBar = True
        Else
            DrawBar = False
        End If
        Me.Panel1.Invalidate()
    End Sub
End Class
