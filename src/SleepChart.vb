' Charts one user's nightly sleep hours over a chosen date range, either as a line graph or as a
' bar graph, with a horizontal goal line. On load it reads three per-user settings (section count,
' goal hours, bar mode) from hdConfig and fills a DataTable of hdSleep rows. While the controls
' are being filled, the loading flag keeps their change handlers and the panel's painting
' inactive. After that, control changes update the fields and invalidate Panel1, whose Paint
' handler calls DrawGraph; printing reuses DrawGraph with a page-scaled plot area. On closing, the
' three settings are written back.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Public Class SleepChart

    ''' <summary>
    ''' Holds the hdSleep rows ordered by datestamp, and DrawGraph reads their "hours" and
    ''' "datestamp" columns; RefreshDataTable replaces it every time the date range changes.
    ''' </summary>
    Private dt As DataTable
    Private db As New SysDB

    ''' <summary>
    ''' Vertical axis span in hours, 0 to 24 by default; the public properties can change it, but it
    ''' is not saved.
    ''' </summary>
    Private m_UpperRange As Integer = 24
    Private m_LowerRange As Integer = 0
    ''' <summary>
    ''' Number of horizontal bands in the grid; DrawGraph divides both the plot height and the hour
    ''' range by it.
    ''' </summary>
    Private m_HorzSections As Integer
    Private m_GoalSleep As Integer
    ''' <summary>
    ''' True only during SleepChart_Load, so the up-down handlers and Panel1_Paint skip their work
    ''' while the controls receive their stored values.
    ''' </summary>
    Private loading As Boolean = False
    ''' <summary>
    ''' Every query filters on this value, so it has to be set before the form loads.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' Chooses bar mode over line mode, and is stored as 1 or 0 under the barsleep option.
    ''' </summary>
    Private DrawBar As Boolean = False

    ''' <summary>
    ''' Saves the three settings with UPDATE statements only, so a user's hdConfig rows must already
    ''' exist for these values to persist.
    ''' </summary>
    Private Sub Sleep_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim sql As String
            Dim bar As Integer = 0
            If DrawBar Then bar = 1
            sql = "update hdConfig set val_int = " & m_HorzSections & " where option = 'sleepsections' and userid = " & UserID
            db.Execute(sql)
            sql = "update hdConfig set val_int = " & m_GoalSleep & " where option = 'goalsleep' and userid = " & UserID
            db.Execute(sql)
            sql = "update hdConfig set val_int = " & bar & " where option = 'barsleep' and userid = " & UserID
            db.Execute(sql)
            ' Empties the table and closes the connection only after all three updates have run.
            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()
        Catch ex As Exception
            Dim err As ErrorForm
            err = New ErrorForm(ex, "Save Sleep Chart Info")
            err.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reads each setting with its own reader and closes that reader before opening the next.
    ''' </summary>
    Private Sub SleepChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim reader As OleDbDataReader = Nothing
        Dim sql As String
        Try
            loading = True
            sql = "select val_int from hdConfig where option = 'sleepsections' and userid = " & UserID
            reader = db.GetReader(sql)
            reader.Read()
            m_HorzSections = Convert.ToInt32(reader("val_int"))
            reader.Close()
            sql = "select val_int from hdConfig where option = 'goalsleep' and userid = " & UserID
            reader = db.GetReader(sql)
            reader.Read()
            m_GoalSleep = Convert.ToInt32(reader("val_int"))
            reader.Close()
            sql = "select val_int from hdConfig where option = 'barsleep' and userid = " & UserID
            reader = db.GetReader(sql)
            reader.Read()
            ' Convert.ToBoolean turns any nonzero val_int into True.
            DrawBar = Convert.ToBoolean(reader("val_int"))
            reader.Close()
            ' Runs before the date pickers are set below, so it first queries with the designer's
            ' picker values. Setting dtpStart and dtpEnd then fires dtpStart_ValueChanged, which
            ' is not gated by loading and queries again with the real range.
            RefreshDataTable()
            udSections.Value = m_HorzSections
            udGoal.Value = m_GoalSleep
            ' FormatDateTime yields a short-date string, so the picker gets midnight of the day
            ' one month back; the end picker gets midnight today.
            dtpStart.Value = FormatDateTime(DateTime.Now.AddMonths(-1), DateFormat.ShortDate)
            dtpEnd.Value = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
            chkBarGraph.Checked = DrawBar
            loading = False
        Catch ex As Exception
            ' loading is not reset on this path, so painting and the up-down handlers stay
            ' inactive after a failed load.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            Dim err As ErrorForm
            err = New ErrorForm(ex, "Load Sleep Chart Info")
            err.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Builds # date literals in MM/dd/yyyy with the invariant culture so the query text does not
    ''' depend on the machine's locale. The end bound is the day after the end picker with a strict
    ''' less-than, so every entry on the end date itself is included.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim sql As String
        sql = "select * from hdSleep where userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) _
        & "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"
        dt = db.GetDataTable(sql)
    End Sub

    ''' <summary>
    ''' Screen overload; Panel1_Paint uses it, and it sizes from the panel.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Try
            'Declaring Variables
            Dim LeftMargin As Integer = 20
            Const fontName As String = "Tahoma"
            Dim cf As Font
            Dim x, y, i, nextPoint, last, points, upper, lower, range, sections As Integer
            Dim increment, lblNum As Decimal
            Dim item As Font
            Dim print As String
            Dim printSize As SizeF
            Dim barwidth, printWidth As Integer
            Dim sleepinc As Decimal
            Dim r As Rectangle
            Dim P1, P2 As PointF
            Dim sleep1, sleep2, y5, x5, goal As Decimal
            Dim labelsize As SizeF

            ' Printing sizes from the page's visible clip bounds, while the screen path uses the
            ' panel's client area instead.
            x = CInt(g.VisibleClipBounds.Width)
            y = CInt(g.VisibleClipBounds.Height)
            If Not forprint Then
                x = Panel1.ClientSize.Width
                y = Panel1.ClientSize.Height
            End If

            cf = New Font(fontName, 12, FontStyle.Regular, GraphicsUnit.Pixel)

            If forprint Then
                printWidth = x
                print = "Sleep Chart"
                item = New Font(fontName, 24, FontStyle.Bold, GraphicsUnit.Pixel)
                printSize = g.MeasureString(print, item)

                ' For print the chart takes three quarters of the page width, with height at three
                ' quarters of that. A page 800 wide gives x=600 and y=450, and r becomes (150,
                ' 200, 540, 410) under a title centred at y=100.
                x = CInt(x / 4 * 3)
                y = CInt(x * 3 / 4)

                r = New Rectangle(CInt(((printWidth - x) / 2) + 50), 200, x - 60, y - 40)
                g.DrawString(print, item, Brushes.Black, (printWidth - printSize.Width) / 2, 100)
            Else
                ' The 50-pixel left margin leaves room for the hour labels, which are drawn at
                ' r.Left - 48.
                r = New Rectangle(50, 20, x - 60, y - 50)
            End If

            'Calculating Range
            upper = m_UpperRange
            lower = m_LowerRange
            range = upper - lower
            sections = m_HorzSections 'input value
            ' Hours per band: a range of 24 over 6 sections gives 4, so the labels read 24, 20, 16
            ' and so on down to 0.
            increment = range / sections

            'Drawing Graph
            Const itemspace As Integer = 4
            Dim myPen As New Pen(Color.CornflowerBlue, 4)
            Dim myBrush As New SolidBrush(Color.CornflowerBlue)
            Dim first As Boolean = True

            g.SmoothingMode = SmoothingMode.AntiAlias

            'Draw Labels
            g.DrawRectangle(Pens.LightGray, r)
            ' Draws only the interior band lines, because the rectangle already supplies the top
            ' and bottom edges.
            For i = 1 To sections - 1
                g.DrawLine(Pens.LightGray, r.Left, Convert.ToInt32(r.Top + r.Height / sections * i), r.Right, Convert.ToInt32(r.Top + r.Height / sections * i))
            Next
            For i = 0 To sections
                lblNum = upper - (i * increment)
                ' Forces the bottom label to the exact lower bound instead of a value built up
                ' from the increment.
                If i = sections Then lblNum = lower
                g.DrawString(Convert.ToInt32(lblNum) & " hrs.", cf, Brushes.Black, r.Left - 48, r.Top + r.Height / sections * i - 5)
            Next

            'Draw Graph Points
            If DrawBar Then
                'Bar Graph
                points = dt.Rows.Count
                ' sleepinc is the horizontal slot per row. With r.Width 540 and 5 rows, each slot
                ' is 108, and barwidth is (540 - 6*4)/5, which rounds to 103.
                If points <= 0 Then
                    sleepinc = 1
                Else
                    sleepinc = r.Width / points
                End If

                'Checks if there are more than 1 point. Used to avoid i_f clauses in loops
                last = points - 1
                If last < 0 Then last = 0
                If points > 0 Then
                    barwidth = CInt((r.Width - (points + 1) * itemspace) / points)
                    For i = 0 To last
                        ' Hours are shifted by the lower bound and then scaled to pixels. With 6
                        ' hours, a range of 24 and a height of 410, the bar rises 102.5 pixels.
                        sleep1 = Convert.ToInt32(dt.Rows(i)("hours")) - lower
                        'Reduces the point to be no more than the height and no less than zero
                        If sleep1 < 0 Then
                            sleep1 = 0
                        ElseIf sleep1 > range Then
                            ' Values above the range are pinned to the full height, and values
                            ' below it sit at zero, so nothing is drawn outside r.
                            sleep1 = r.Height
                        Else
                            sleep1 = (sleep1 * r.Height) / range
                        End If
                        P1 = New PointF(r.Left + (i * sleepinc) + itemspace \ 2, r.Bottom - sleep1)
                        P2 = New PointF(r.Left + (i * sleepinc) + barwidth, r.Bottom)
                        g.FillRectangle(myBrush, New RectangleF(P1, New SizeF(barwidth, r.Bottom - P1.Y)))
                        'Draw Date over top of bar
                        labelsize = g.MeasureString(FormatDateTime(dt.Rows(i)("datestamp").ToString, DateFormat.ShortDate), cf)
                        g.DrawString(FormatDateTime(dt.Rows(i)("datestamp").ToString, DateFormat.ShortDate), cf, Brushes.Black, _
                            New PointF(P1.X + ((barwidth - labelsize.Width) / 2), P1.Y - labelsize.Height + itemspace \ 2))
                    Next
                End If
            Else
                'Line Graph
                points = dt.Rows.Count
                ' Points are spread with points - 1 gaps so the first sits on the left edge and
                ' the last on the right. With a single row the spacing falls back to 1.
                If points - 1 <= 0 Then
                    sleepinc = 1
                Else
                    sleepinc = r.Width / (points - 1)
                End If

                'Checks if there are more than 1 point. Used to avoid i_f clauses in loops
                last = points - 2
                If last < 0 Then last = last + 1
                For i = 0 To last
                    nextPoint = i + 1
                    If points = 1 Then nextPoint = i
                    sleep1 = Convert.ToInt32(dt.Rows(i)("hours")) - lower
                    'Reduces the point to be no more than the height and no less than zero
                    If sleep1 < 0 Then
                        sleep1 = 0
                    ElseIf sleep1 > range Then
                        sleep1 = r.Height
                    Else
                        sleep1 = (sleep1 * r.Height) / range
                    End If
                    sleep2 = Convert.ToInt32(dt.Rows(nextPoint)("hours")) - lower
                    'Reduces the point to be no more than the height and no less than zero
                    If sleep2 < 0 Then
                        sleep2 = 0
                    ElseIf sleep2 > range Then
                        sleep2 = r.Height
                    Else
                        sleep2 = (sleep2 * r.Height) / range
                    End If
                    P1 = New PointF(r.Left + (i * sleepinc), r.Bottom - sleep1)
                    P2 = New PointF(r.Left + (nextPoint * sleepinc), r.Bottom - sleep2)
                    g.DrawLine(myPen, P1, P2)
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(P1.X - 3, P1.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(P2.X - 3, P2.Y - 3), New SizeF(10, 10)))

                    ' Only the first pass labels its start point; every later pass labels only its
                    ' segment's end, so each date is drawn once.
                    If first Then
                        y5 = P1.Y - 18 'puts label above
                        ' The label moves below the point when the line rises to the next point,
                        ' which keeps the text off the outgoing segment.
                        If (i + 1) < points AndAlso Convert.ToInt32(dt.Rows(i)("hours")) < Convert.ToInt32(dt.Rows(nextPoint)("hours")) Then
                            y5 = P1.Y + 4 'puts label below
                        End If
                        g.DrawString(FormatDateTime(dt.Rows(i)("datestamp").ToString, DateFormat.ShortDate), cf, Brushes.Black, P1.X - 4, y5)
                    End If
                    labelsize = g.MeasureString(FormatDateTime(dt.Rows(nextPoint)("datestamp").ToString, DateFormat.ShortDate), cf)
                    'first calculate the label above (arbitrary)
                    y5 = P2.Y - 18
                    ' Applies the same above-or-below choice to the end point by comparing it with
                    ' the row after it, when that row exists.
                    If (i + 2) < points AndAlso Convert.ToInt32(dt.Rows(nextPoint)("hours")) < Convert.ToInt32(dt.Rows(i + 2)("hours")) Then
                        y5 = P2.Y + 4
                    End If
                    'check length of label to keep from going over right border
                    x5 = P2.X - 4
                    ' Pulls the label left when it would run past the plot's right edge; this only
                    ' affects the last few points.
                    If x5 + labelsize.Width > r.Right Then
                        x5 = r.Right - labelsize.Width + 4
                    End If
                    'draw the text
                    g.DrawString(FormatDateTime(dt.Rows(nextPoint)("datestamp").ToString, DateFormat.ShortDate), cf, Brushes.Black, x5, y5)
                    first = False
                Next
            End If

            ' The goal line is drawn only when the goal is positive and inside the axis range. A
            ' goal of 8 on a 0 to 24 axis with a height of 410 sits about 136.7 pixels above the
            ' bottom.
            If m_GoalSleep > 0 And m_GoalSleep >= m_LowerRange And m_GoalSleep <= m_UpperRange Then
                'draw goal
                Dim myPen2 As New Pen(Color.DarkOrange)
                goal = ((m_GoalSleep - m_LowerRange) / range) * r.Height
                g.DrawLine(Pens.DarkOrange, r.Left + 1, CSng(r.Bottom - goal), r.Right - 1, CSng(r.Bottom - goal))
                myPen2.Dispose()
            End If
            myPen.Dispose()
            myBrush.Dispose()
            cf.Dispose()
            ' item is only created on the print path, so it is disposed only there.
            If forprint Then item.Dispose()
        Catch ex As Exception
            Dim err As ErrorForm
            err = New ErrorForm(ex, "Draw Sleep Chart")
            err.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Skips drawing while loading, when dt and the settings may not be filled yet.
        If Not loading Then DrawGraph(e.Graphics)
    End Sub

    ''' <summary>
    ''' Keeps the bottom controls at fixed offsets from the form's lower and right edges, then
    ''' repaints the graph at its new size.
    ''' </summary>
    Private Sub Sleep_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Button1.Top = Me.Height - 81
        Button1.Left = Me.Width - 94
        Button2.Top = Me.Height - 81
        Button2.Left = Me.Width - 174
        GroupBox1.Width = Me.Width - 22
        GroupBox1.Height = Me.Height - 99
        Label3.Top = Me.Height - 77
        Label4.Top = Me.Height - 77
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
    ''' Top of the vertical axis; DrawGraph reads it on every paint.
    ''' </summary>
    Public Property UpperRange() As Integer
        Get
            UpperRange = m_UpperRange
        End Get
        Set(ByVal Value As Integer)
            m_UpperRange = Value
        End Set
    End Property

    ''' <summary>
    ''' Bottom of the vertical axis; hours are measured upward from it.
    ''' </summary>
    Public Property LowerRange() As Integer
        Get
            LowerRange = m_LowerRange
        End Get
        Set(ByVal Value As Integer)
            m_LowerRange = Value
        End Set
    End Property

    ''' <summary>
    ''' Same field as udSections controls; FormClosing saves this value.
    ''' </summary>
    Public Property HorzSections() As Integer
        Get
            HorzSections = m_HorzSections
        End Get
        Set(ByVal Value As Integer)
            m_HorzSections = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies the new section count immediately once loading is over.
    ''' </summary>
    Private Sub udSections_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSections.ValueChanged
        If Not loading Then
            m_HorzSections = udSections.Value
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Copies both up-down values at once and repaints, regardless of the loading flag.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        m_HorzSections = udSections.Value
        m_GoalSleep = udGoal.Value
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Prints a footer centred on the page width just below the bottom margin, then draws the graph
    ''' in print mode. That graph is sized from the page clip bounds, not from the margins.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim itemheight As Font = New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim gr As Graphics = e.Graphics
        Dim bounds As Rectangle = e.MarginBounds
        Dim copyRightPrint As String = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by Sample Medical Suite (www.samplevendor.example)"
        Dim size As SizeF = e.Graphics.MeasureString(copyRightPrint, itemheight)
        e.Graphics.DrawString(copyRightPrint, itemheight, Brushes.Black, (e.PageBounds.Width - size.Width) / 2, e.MarginBounds.Bottom + 10)
        itemheight.Dispose()
        'draw graph
        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints only when the dialog is confirmed, using the printer chosen there.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Updates the goal line as soon as the value changes, after loading.
    ''' </summary>
    Private Sub udGoal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udGoal.ValueChanged
        If Not loading Then
            m_GoalSleep = udGoal.Value
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Shared by both date pickers, so changing either end re-queries the data and repaints.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        ' Switches between bar and line mode; FormClosing saves the choice as 1 or 0.
        If chkBarGraph.Checked Then DrawBar = True Else DrawBar = False
        Panel1.Invalidate()
    End Sub

End Class
