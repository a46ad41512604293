' Shows one user's step counts from hdSteps as a line or bar chart in Panel1. The axis bounds,
' number of sections, goal line and chart style are stored per user in hdConfig. Load reads those
' settings, seeding the minimum and maximum from recorded steps when missing, then fills the
' controls while the loading flag holds their change handlers back. The control handlers update
' the m_ fields and invalidate Panel1, whose Paint handler calls DrawGraph, and printing reuses
' DrawGraph with a page layout. FormClosing writes the settings back, and UserID must be set
' before the form loads because every query filters on it.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data.OleDb

Public Class Pedometer

    ''' <summary>
    ''' Rows of hdSteps for UserID between dtpStart and dtpEnd, ordered by datestamp;
    ''' RefreshDataTable replaces it and DrawGraph reads it.
    ''' </summary>
    Private dt As DataTable
    Private db As New SysDB
    Private m_UpperRange As Integer         ' highest value
    Private m_LowerRange As Integer         ' lowest value
    Private m_HorzSections As Integer       ' number of horizontal sections
    Private m_GoalSteps As Integer          ' goal steps
    ''' <summary>
    ''' True only while Pedometer_Load runs, so filling the up-down controls does not run their
    ''' ValueChanged handlers and Paint does not draw from half-loaded fields.
    ''' </summary>
    Private loading As Boolean = False
    Public UserID As Integer = -1           ' user id this record refers to
    ''' <summary>
    ''' Chooses bars over points and lines; stored in hdConfig as 1 or 0 under 'barsteps'.
    ''' </summary>
    Private DrawBar As Boolean = False

    ''' <summary>
    ''' Writes the five settings back with update statements, which only change rows that already
    ''' exist for this user; Load inserts minsteps and maxsteps when absent and expects the other
    ''' three to exist.
    ''' </summary>
    Private Sub Pedometer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim sql As String
            Dim barsteps As Integer = 0

            ' val_int is an integer column, so the Boolean is stored as 1 or 0.
            If DrawBar Then
                barsteps = 1
            End If

            sql = "update hdConfig set val_int = " & m_LowerRange & " where option = 'minsteps' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & m_UpperRange & " where option = 'maxsteps' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & m_HorzSections & " where option = 'stepsections' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & m_GoalSteps & " where option = 'goalsteps' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & barsteps & " where option = 'barsteps' and userid = " & UserID
            db.Execute(sql)

            ' Runs only after all five updates succeed; a failing update jumps to the catch and
            ' skips the rest.
            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()

        Catch ex As Exception
            Dim EForm As New ErrorForm(ex, "Save Pedometer Chart")
            EForm.ShowDialog()
        End Try
    End Sub

    Private Sub Pedometer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dr As OleDbDataReader = Nothing
        Try
            Dim sql As String

            ' Set before any control is touched so the ValueChanged handlers return early.
            loading = True
            sql = "select val_int from hdConfig where option = 'minsteps' and userid = " & UserID
            dr = db.GetReader(sql)

            ' A stored value wins; otherwise a bound is derived from recorded steps and saved.
            If dr.Read Then
                m_LowerRange = Convert.ToInt32(dr("val_int"))
            Else
                dr.Close()
                ' Ascending order puts the smallest count first: a smallest of 1234 gives a lower
                ' bound of 1134, a smallest of 60 gives -40, clamped to 0, and no rows gives 500.
                sql = "select steps from hdSteps where userid = " & UserID & " order by steps"
                dr = db.GetReader(sql)
                If dr.Read Then
                    m_LowerRange = Convert.ToInt32(dr("steps")) - 100
                    If m_LowerRange < 0 Then m_LowerRange = 0
                Else
                    m_LowerRange = 500
                End If
                ' Saved so later loads read it back and the FormClosing update has a row to
                ' change.
                sql = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'minsteps', " & m_LowerRange & ")"
                db.Execute(sql)
            End If
            ' Closes whichever reader is open at this point, the hdConfig one or the hdSteps one.
            dr.Close()

            sql = "select val_int from hdConfig where option = 'maxsteps' and userid = " & UserID
            dr = db.GetReader(sql)

            If dr.Read Then
                m_UpperRange = Convert.ToInt32(dr("val_int"))
            Else
                dr.Close()
                ' Descending order puts the largest count first: a largest of 8000 gives an upper
                ' bound of 8100, no rows gives 2500, and there is no clamp on this side.
                sql = "select steps from hdSteps where userid = " & UserID & " order by steps desc"
                dr = db.GetReader(sql)
                If dr.Read Then
                    m_UpperRange = Convert.ToInt32(dr("steps")) + 100
                Else
                    m_UpperRange = 2500
                End If
                sql = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'maxsteps', " & m_UpperRange & ")"
                db.Execute(sql)
            End If
            dr.Close()

            ' These three settings have no fallback; without a row, Read returns False, reading
            ' the field throws, and the catch reports it.
            sql = "select val_int from hdConfig where option = 'stepsections' and userid = " & UserID
            dr = db.GetReader(sql)
            dr.Read()
            m_HorzSections = Convert.ToInt32(dr("val_int"))
            dr.Close()

            sql = "select val_int from hdConfig where option = 'goalsteps' and userid = " & UserID
            dr = db.GetReader(sql)
            dr.Read()
            m_GoalSteps = Convert.ToInt32(dr("val_int"))
            dr.Close()

            sql = "select val_int from hdConfig where option = 'barsteps' and userid = " & UserID
            dr = db.GetReader(sql)
            dr.Read()
            ' Any nonzero val_int gives True.
            DrawBar = Convert.ToBoolean(dr("val_int"))
            dr.Close()

            ' Rows are loaded before the controls are filled, so the first paint has data.
            RefreshDataTable()

            ' Each stored value must lie within its control's Minimum and Maximum, or the
            ' assignment throws and the catch reports it.
            udMinimum.Value = m_LowerRange
            udMaximum.Value = m_UpperRange
            udSections.Value = m_HorzSections
            udGoal.Value = m_GoalSteps

            ' Defaults the range to the last month; the date handlers have no loading check, so
            ' each assignment also re-queries and invalidates.
            dtpStart.Value = FormatDateTime(Date.Now.AddMonths(-1), DateFormat.ShortDate)
            dtpEnd.Value = FormatDateTime(Date.Now, DateFormat.ShortDate)
            chkBarGraph.Checked = DrawBar
            ' From here on, Paint draws and the control handlers act.
            loading = False

        Catch ex As Exception
            ' An exception can leave a reader open partway through the sequence above.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            Dim EForm As New ErrorForm(ex, "Load Pedometer Chart")
            EForm.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Builds # date literals in invariant MM/dd/yyyy form. The upper bound is the day after dtpEnd
    ''' with a strict less-than, so rows at any time on the end day are included.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim sql As String
        sql = "select * from hdSteps where userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"
        dt = db.GetDataTable(sql)
    End Sub

    ''' <summary>
    ''' Screen drawing into the current panel size.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Lays out the plot rectangle gd, draws grid and axis labels, then bars or a line series, then
    ''' the goal line. Any exception shows an ErrorForm, and the Finally disposes the font, pen and
    ''' brush.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)

        Dim LabelValues As Boolean = True
        Dim f As Font
        Dim sb As SolidBrush
        Dim graphheight As Integer
        Dim graphwidth As Integer
        Dim linepen As Pen
        Dim lowerx, topx As Integer
        Dim lowervals, uppervals, range, sections As Integer ' upper & lower values for left side values
        Dim step_value As Decimal ' the value of each horizontal section
        Dim pt1, pt2 As PointF
        Dim rng As Decimal
        Dim rows As Integer
        Dim radius As Decimal
        Dim ds As Decimal
        Dim stepsize As Decimal
        Dim labelsize As SizeF
        Dim stepsize2 As SizeF
        Dim labelx As Decimal
        Try
            Dim gd As Rectangle
            Dim stepchange As Decimal
            Dim step_width As Decimal

            ' Top margin of the on-screen plot.
            Dim offset_y As Integer = 20

            ' Printing sizes from the page's visible clip; the screen sizes from the panel's
            ' client area.
            If forprint Then
                graphwidth = g.VisibleClipBounds.Width
                graphheight = g.VisibleClipBounds.Height
            Else
                graphwidth = Panel1.ClientSize.Width
                graphheight = Panel1.ClientSize.Height
            End If

            f = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            If forprint Then
                Dim chartname As String

                Dim PrintFont As New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                chartname = "Pedometer Chart"
                Dim titlesize As SizeF = g.MeasureString(chartname, PrintFont)
                Dim pw As Integer = g.VisibleClipBounds.Width
                ' Width becomes three quarters of the page and height three quarters of that
                ' width. For an 800-wide clip, graphwidth is 600 and graphheight 450, giving gd =
                ' (150, 200, 540, 410).
                graphwidth = graphwidth * 3 / 4
                graphheight = graphwidth * 3 / 4
                gd = New Rectangle(((pw - graphwidth) / 2) + 50, 200, graphwidth - 60, graphheight - 40)
                ' The title is centred horizontally at y 100, above the plot, which starts at y
                ' 200.
                g.DrawString(chartname, PrintFont, Brushes.Black, (pw - titlesize.Width) / 2, 100)
                PrintFont.Dispose()
            Else
                ' Leaves 50 px on the left for axis labels, 10 on the right, 20 on top and 30
                ' below.
                gd = New Rectangle(50, offset_y, graphwidth - 60, graphheight - 50)
            End If

            uppervals = m_UpperRange
            lowervals = m_LowerRange
            range = uppervals - lowervals
            sections = m_HorzSections
            ' Value per section. With bounds 500 and 2500 and 4 sections, range is 2000 and
            ' step_value 500; sections must be above zero.
            step_value = range / sections

            linepen = New Pen(Color.DarkGreen, 4)
            sb = New SolidBrush(Color.DarkGreen)

            LabelValues = True

            ' set smooth drawing
            g.SmoothingMode = SmoothingMode.AntiAlias

            ' draw container box
            g.DrawRectangle(Pens.LightGray, gd)
            ' draw horizontal lines
            For i = 1 To sections - 1
                ' Inner grid lines only, because the box already draws the top and bottom edges.
                g.DrawLine(Pens.LightGray, gd.Left, CSng(gd.Top + (gd.Height / sections * i)), gd.Right, CSng(gd.Top + (gd.Height / sections * i)))
            Next

            ' write vertical text values
            For i = 0 To sections
                ' Labels run from upper at the top down to lower; the last one is forced to
                ' lowervals so rounding cannot drift. The example above gives 2500, 2000, 1500,
                ' 1000, 500.
                rng = uppervals - (i * step_value)
                If i = sections Then
                    rng = lowervals
                End If
                ' Placed inside the 50 px left margin and raised 5 px to sit roughly centred on
                ' its grid line.
                g.DrawString(CInt(rng), f, Brushes.Black, gd.Left - 48, gd.Top + (gd.Height / sections * i) - 5)
            Next

            If DrawBar Then
                ' draw graph with bars
                rows = dt.Rows.Count
                ' Bar mode gives every row an equal slot of gd.Width / rows.
                If rows <= 0 Then
                    stepchange = 1 ' to avoid division by zero error below!
                Else
                    stepchange = gd.Width / rows
                End If
                ' Ensure at least 1 step
                lowerx = rows - 1
                If lowerx < 0 Then lowerx = 0
                If rows > 0 Then
                    ' Leaves a 4 px gap at each of the rows + 1 boundaries. A width of 540 with 5
                    ' rows gives slots of 108 and bars of (540 - 24) / 5 = 103.2.
                    step_width = (gd.Width - ((rows + 1) * 4)) / rows
                    ' draw bars
                    For i = 0 To lowerx
                        ' Counts below the lower bound sit at 0 and counts above the upper bound
                        ' fill the height; others scale. With lower 500, range 2000 and height
                        ' 410, a count of 1500 gives 1000 * 410 / 2000 = 205.
                        radius = Convert.ToInt32(dt.Rows(i).Item("steps")) - lowervals
                        If radius < 0 Then
                            radius = 0 ' negative values are set to zero
                        ElseIf radius > range Then
                            radius = gd.Height ' values above upper ranges take the top of the graph
                        Else
                            radius = (radius * gd.Height) / range
                        End If
                        ' draw bar
                        pt1 = New PointF(gd.Left + (i * stepchange) + 2, gd.Bottom - radius)
                        pt2 = New PointF(gd.Left + (i * stepchange) + step_width, gd.Bottom)
                        g.FillRectangle(sb, New RectangleF(pt1, New SizeF(step_width, gd.Bottom - pt1.Y)))
                        ' The date label is centred over the bar and sits just above its top.
                        labelsize = g.MeasureString(FormatDateTime(dt.Rows(i).Item("datestamp").ToString, DateFormat.ShortDate), f)
                        g.DrawString(FormatDateTime(dt.Rows(i).Item("datestamp").ToString, DateFormat.ShortDate), f, Brushes.Black, New PointF(pt1.X + (step_width - labelsize.Width) / 2, pt1.Y - labelsize.Height + 2))
                    Next
                End If
            Else
                ' draw graph with points & lines

                rows = dt.Rows.Count
                ' Line mode spreads rows - 1 intervals across the width, so the first point is on
                ' the left edge and the last on the right; 5 rows over 540 gives 135.
                If rows - 1 <= 0 Then
                    stepchange = 1 ' to avoid division by zero error below!
                Else
                    stepchange = gd.Width / (rows - 1)
                End If
                ' Ensure at least 1 step
                lowerx = rows - 2
                If lowerx < 0 Then lowerx += 1
                For i = 0 To lowerx
                    topx = i + 1
                    If rows = 1 Then topx = i
                    radius = Convert.ToInt32(dt.Rows(i).Item("steps")) - lowervals
                    If radius < 0 Then
                        radius = 0 ' negative values are set to zero
                    ElseIf radius > range Then
                        radius = gd.Height ' values above upper ranges take the top of the graph
                    Else
                        radius = (radius * gd.Height) / range
                    End If
                    ' The segment's end point uses the same clamping and scaling as its start.
                    stepsize = Convert.ToInt32(dt.Rows(topx).Item("steps")) - lowervals
                    If stepsize < 0 Then
                        stepsize = 0
                    ElseIf stepsize > range Then
                        stepsize = gd.Height
                    Else
                        stepsize = (stepsize * gd.Height) / range
                    End If

                    ' draw line
                    pt1 = New PointF(gd.Left + (i * stepchange), gd.Bottom - radius)
                    pt2 = New PointF(gd.Left + (topx * stepchange), gd.Bottom - stepsize)
                    g.DrawLine(linepen, pt1, pt2)
                    ' draw pt1 dot
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pt1.X - 3, pt1.Y - 3), New SizeF(10, 10)))
                    ' draw pt2 dot
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pt2.X - 3, pt2.Y - 3), New SizeF(10, 10)))
                    ' draw point text
                    If LabelValues Then
                        ds = pt1.Y - 18 ' default height
                        ' A label sits 18 px above its point by default. When the next count is
                        ' higher, the line leaves upward, so the label moves 4 px below the point.
                        If i + 1 < rows Then ' check that we dont cause label overwrite
                            If Convert.ToInt32(dt.Rows(i).Item("steps")) < Convert.ToInt32(dt.Rows(topx).Item("steps")) Then ' if next to go up, let it overwrite last normaly drawn label
                                ds = pt1.Y + 4
                            End If
                        End If
                        g.DrawString(FormatDateTime(dt.Rows(i).Item("datestamp").ToString, DateFormat.ShortDate), f, Brushes.Black, pt1.X - 4, ds)
                    End If
                    ' draw pt2 datestamp
                    stepsize2 = g.MeasureString(FormatDateTime(dt.Rows(topx).Item("datestamp").ToString, DateFormat.ShortDate), f)
                    ds = pt2.Y - 18
                    ' The same placement for the end point looks one row further on; i + 2 < rows
                    ' guarantees row topx + 1 exists.
                    If i + 2 < rows Then ' check that we dont cause label overwrite
                        If Convert.ToInt32(dt.Rows(topx).Item("steps")) < Convert.ToInt32(dt.Rows(topx + 1).Item("steps")) Then ' if next to go up, let it overwrite last normaly drawn label
                            ds = pt2.Y + 4
                        End If
                    End If
                    labelx = pt2.X - 4
                    ' Keeps an end label from running past the right edge by shifting it left
                    ' until it ends 4 px beyond gd.Right.
                    If labelx + stepsize2.Width > gd.Right Then
                        labelx = gd.Right - stepsize2.Width + 4
                    End If
                    g.DrawString(FormatDateTime(dt.Rows(topx).Item("datestamp").ToString, DateFormat.ShortDate), f, Brushes.Black, labelx, ds)
                    LabelValues = False
                Next
            End If

            ' mark goal
            If (m_GoalSteps > 0) And (m_GoalSteps >= m_LowerRange) And (m_GoalSteps <= m_UpperRange) Then
                Dim orpen As New Pen(Color.DarkOrange)
                Dim toge As Decimal = ((m_GoalSteps - m_LowerRange) / range) * gd.Height
                g.DrawLine(Pens.DarkOrange, gd.Left + 1, gd.Bottom - toge, gd.Right - 1, gd.Bottom - toge)
                orpen.Dispose()
            End If

        Catch ex As Exception
            Dim EForm As New ErrorForm(ex, "Draw Pedometer Chart")
            EForm.ShowDialog()
        Finally
            ' Any of these may still be Nothing if an exception came before it was created.
            If f IsNot Nothing Then f.Dispose()
            If linepen IsNot Nothing Then linepen.Dispose()
            If sb IsNot Nothing Then sb.Dispose()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Skipped during load, while the fields and dt may not be set yet.
        If Not loading Then
            DrawGraph(e.Graphics)
        End If
    End Sub

    ''' <summary>
    ''' Pins the bottom-row controls at fixed offsets from the form's height and stretches
    ''' GroupBox1, then repaints so the chart follows the new size.
    ''' </summary>
    Private Sub Pedometer_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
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
    ''' These properties only expose the fields: a change takes effect at the next paint and is
    ''' saved on close.
    ''' </summary>
    Public Property UpperRange() As Integer
        ' highest value
        Get
            Return m_UpperRange
        End Get
        Set(ByVal value As Integer)
            m_UpperRange = value
        End Set
    End Property

    Public Property LowerRange() As Integer
        ' lowest value
        Get
            Return m_LowerRange
        End Get
        Set(ByVal value As Integer)
            m_LowerRange = value
        End Set
    End Property

    Public Property HorzSections() As Integer
        ' number of horizontal sections
        Get
            Return m_HorzSections
        End Get
        Set(ByVal value As Integer)
            m_HorzSections = value
        End Set
    End Property

    Public Property GoalSteps() As Integer
        ' goal steps
        Get
            Return m_GoalSteps
        End Get
        Set(ByVal value As Integer)
            m_GoalSteps = value
        End Set
    End Property

    Private Sub udMinimum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMinimum.ValueChanged
        ' adjust miniumum to roll to maximum if needed
        If Not loading Then
            ' Keeps the minimum below the maximum: raising it to 3000 with a maximum of 2500 makes
            ' the maximum 3001, and that assignment runs udMaximum_ValueChanged, which updates
            ' m_UpperRange.
            If udMinimum.Value >= udMaximum.Value Then udMaximum.Value = udMinimum.Value + 1
            m_LowerRange = udMinimum.Value
            Panel1.Invalidate()
        End If
    End Sub

    Private Sub udMaximum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMaximum.ValueChanged
        ' adjust maximum to roll to minimum if needed
        If Not loading Then
            ' The mirror of the minimum rule: lowering the maximum to or below the minimum drops
            ' the minimum to one less, which runs udMinimum_ValueChanged.
            If udMaximum.Value <= udMinimum.Value Then udMinimum.Value = udMaximum.Value - 1
            m_UpperRange = udMaximum.Value
            Panel1.Invalidate()
        End If
    End Sub

    Private Sub udSections_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSections.ValueChanged
        If Not loading Then
            m_HorzSections = udSections.Value
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Re-reads all four up-down values at once, with no loading check, and redraws.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        m_LowerRange = udMinimum.Value
        m_UpperRange = udMaximum.Value
        m_HorzSections = udSections.Value
        m_GoalSteps = udGoal.Value
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws a one-line footer centred on the page width 10 units below the bottom margin, then the
    ''' chart in print layout; HasMorePages is not set, so one page prints.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim dpo As String
        Dim f As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics = e.Graphics
        Dim pa As Rectangle = e.MarginBounds
        Dim z As SizeF

        dpo = "Printed on " & DateTime.Now.ToShortDateString() & " at " & DateTime.Now.ToShortTimeString() & " by GalsaLia!™ Software (www.galsalia.example)"
        z = e.Graphics.MeasureString(dpo, f)
        e.Graphics.DrawString(dpo, f, Brushes.Black, (e.PageBounds.Width - z.Width) / 2, e.MarginBounds.Bottom + 10)
        f.Dispose()

        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints only when the dialog returns OK, using the printer chosen there.
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub udGoal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udGoal.ValueChanged
        If Not loading Then
            m_GoalSteps = udGoal.Value
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Handles both pickers, re-querying on every change so the chart matches the new range.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Also runs when Load sets Checked, which only queues a repaint.
    ''' </summary>
    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        If chkBarGraph.Checked Then
            DrawBar = True
        Else
            DrawBar = False
        End If
        Panel1.Invalidate()
    End Sub

End Class
