' Shows one user's stored estrogen readings (pg/mL) for a chosen date window as a line or bar
' chart on Panel1, and prints the same chart. Load reads the axis bounds, section count, goal
' level and chart mode from per-user hdConfig rows, seeding missing min/max rows from the
' readings, and FormClosing writes the current values back. RefreshDataTable fills the shared
' DataTable from hdEstrogen for the pickers' range. Each control handler updates its field and
' invalidates Panel1, whose Paint handler calls DrawGraph. The loading flag keeps painting and
' most value handlers idle until Load has filled every control.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Globalization

Public Class EstrogenChart
    ''' <summary>
    ''' Culture captured at load, used to convert each row's datestamp when building line-chart
    ''' labels.
    ''' </summary>
    Dim _ci As CultureInfo
    ''' <summary>
    ''' Readings for the current date window, sorted by datestamp; replaced by RefreshDataTable and
    ''' read by DrawGraph, which relies on that order to plot left to right.
    ''' </summary>
    Dim dt As DataTable
    Dim db As New SysDB
    ''' <summary>
    ''' Axis bounds in pg/mL: DrawGraph maps m_LowerRange to the bottom of the plot and m_UpperRange
    ''' to the top.
    ''' </summary>
    Private m_UpperRange As Integer
    Private m_LowerRange As Integer
    ''' <summary>
    ''' Number of horizontal bands; DrawGraph divides both the value range and the plot height by
    ''' it.
    ''' </summary>
    Private m_HorzSections As Integer
    Private m_GoalEstrogen As Integer
    ''' <summary>
    ''' True while Load sets the controls, so their ValueChanged handlers and Paint do nothing with
    ''' half-initialised fields.
    ''' </summary>
    Dim loading As Boolean = False
    ''' <summary>
    ''' Every query filters on userid = UserID, so the form reads and writes only this user's rows.
    ''' </summary>
    Public UserID As Integer = -1
    Dim DrawBar As Boolean = False

    ''' <summary>
    ''' Saves the five settings with UPDATE statements only, so it changes rows that already exist;
    ''' exceptions are shown in ErrorForm and the form still closes.
    ''' </summary>
    Private Sub Estrogen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim sql As String
            Dim bar As Integer = 0

            ' val_int is an integer column, so the Boolean goes in as 1 or 0; Load turns it back
            ' with Convert.ToBoolean, where any nonzero value is True.
            If DrawBar Then bar = 1

            sql = "update hdConfig set val_int = " & m_LowerRange & " where option = 'minestrogen' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & m_UpperRange & " where option = 'maxestrogen' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & m_HorzSections & " where option = 'estrogensections' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & m_GoalEstrogen & " where option = 'goalestrogen' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & bar & " where option = 'barestrogen' and userid = " & UserID
            db.Execute(sql)

            ' Empties the loaded readings before the shared connection is closed.
            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Save Estrogen Chart Info")
            ef.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Min and max fall back to the stored readings and are inserted into hdConfig when missing, so
    ''' later loads find them. Sections, goal and bar mode are read without a fallback, so Load
    ''' expects those rows to exist.
    ''' </summary>
    Private Sub Estrogen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim rdr As OleDbDataReader = Nothing
        Try
            Dim sql As String

            ' Set first so that assigning the up-down controls below does not run their handlers.
            ' The date-picker and checkbox handlers do not test this flag.
            loading = True
            _ci = CultureInfo.CurrentCulture

            sql = "select val_int from hdConfig where option = 'minestrogen' and userid = " & UserID
            rdr = db.GetReader(sql)
            If rdr.Read Then
                m_LowerRange = Convert.ToInt32(rdr.Item("val_int"))
            Else
                ' The empty reader is closed before the variable is reused for the readings query.
                rdr.Close()
                sql = "select [level] from hdEstrogen where userid = " & UserID & " order by [level]"
                rdr = db.GetReader(sql)
                If rdr.Read Then
                    ' The query sorts ascending, so this is the lowest stored level; the axis
                    ' starts 5 below it but not below 0, e.g. a low of 42 gives 37.
                    m_LowerRange = Math.Max(0, Convert.ToInt32(rdr.Item("level")) - 5)
                Else
                    ' No readings and no setting: the axis starts at 100.
                    m_LowerRange = 100
                End If
                ' Seeds the setting so later loads take the first branch.
                sql = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'minestrogen', " & m_LowerRange & ")"
                db.Execute(sql)
            End If
            rdr.Close()

            sql = "select val_int from hdConfig where option = 'maxestrogen' and userid = " & UserID
            rdr = db.GetReader(sql)
            If rdr.Read Then
                m_UpperRange = Convert.ToInt32(rdr.Item("val_int"))
            Else
                rdr.Close()
                ' Descending sort makes the first row the highest level.
                sql = "select [level] from hdEstrogen where userid = " & UserID & " order by [level] desc"
                rdr = db.GetReader(sql)
                If rdr.Read Then
                    ' The axis ends 5 above the highest reading, e.g. a high of 180 gives 185.
                    m_UpperRange = Convert.ToInt32(rdr.Item("level")) + 5
                Else
                    ' No readings and no setting: the axis ends at 500.
                    m_UpperRange = 500
                End If
                sql = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", 'maxestrogen', " & m_UpperRange & ")"
                db.Execute(sql)
            End If
            rdr.Close()

            sql = "select val_int from hdConfig where option = 'estrogensections' and userid = " & UserID
            rdr = db.GetReader(sql)
            ' The Read result is not tested here, unlike the min/max lookups above.
            rdr.Read()
            m_HorzSections = Convert.ToInt32(rdr.Item("val_int"))
            rdr.Close()

            sql = "select val_int from hdConfig where option = 'goalestrogen' and userid = " & UserID
            rdr = db.GetReader(sql)
            rdr.Read()
            m_GoalEstrogen = Convert.ToInt32(rdr.Item("val_int"))
            rdr.Close()

            sql = "select val_int from hdConfig where option = 'barestrogen' and userid = " & UserID
            rdr = db.GetReader(sql)
            rdr.Read()
            ' Any nonzero stored value selects bar mode.
            DrawBar = Convert.ToBoolean(rdr.Item("val_int"))
            rdr.Close()

            ' Runs with the pickers' initial values. Setting dtpStart and dtpEnd below fires their
            ' handler, which reloads the table for the real window.
            RefreshDataTable()

            ' Assigning a NumericUpDown a value outside its Minimum/Maximum throws, and the
            ' exception goes to the Catch below.
            udMinimum.Value = m_LowerRange
            udMaximum.Value = m_UpperRange
            udSections.Value = m_HorzSections
            udGoal.Value = m_GoalEstrogen
            ' FormatDateTime followed by CDate drops the time of day, so the window starts at
            ' midnight one month back and ends at midnight today.
            dtpStart.Value = CDate(FormatDateTime(DateTime.Now.AddMonths(-1), DateFormat.ShortDate))
            dtpEnd.Value = CDate(FormatDateTime(DateTime.Now, DateFormat.ShortDate))
            chkBarGraph.Checked = DrawBar

            loading = False
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Load Estrogen Chart Info")
            ef.ShowDialog()
        Finally
            ' Closes a reader left open when an exception interrupted one of the lookups.
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Access date literals inside # are read as month/day/year, hence the invariant MM/dd/yyyy
    ''' whatever the current culture. The end bound is the day after dtpEnd with a strict &lt;, so
    ''' readings taken at any time on the end day are included.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim sql As String

        sql = "select * from hdEstrogen where userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "# order by datestamp"
        dt = db.GetDataTable(sql)
    End Sub

    ''' <summary>
    ''' Pairs a reading's date with the spot where its label goes. Line mode collects these while
    ''' drawing and draws them only after every segment, so labels sit on top of the lines and dots.
    ''' </summary>
    Private Class ChartDates
        Private m_date As Date
        Private m_point1 As PointF

        Public Sub New(ByVal datestamp As Date, ByVal pt1 As PointF)
            m_date = datestamp
            m_point1 = pt1
        End Sub

        Public Overrides Function ToString() As String
            ' Fixed M/d/yyyy format, independent of the current culture.
            Return m_date.ToString("M/d/yyyy")
        End Function

        Public Property DateStamp() As Date
            Get
                Return m_date
            End Get
            Set(ByVal Value As Date)
                m_date = Value
            End Set
        End Property

        Public Property Point1() As PointF
            Get
                Return m_point1
            End Get
            Set(ByVal Value As PointF)
                m_point1 = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Screen drawing; sizes come from Panel1.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Maps a level to y as Bottom - (level - lower) * Height / (upper - lower), clamped to the
    ''' plot. E.g. lower 100, upper 500, height 400: level 300 sits 200 px above the bottom, level
    ''' 50 on the bottom, level 600 at the top.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Try
            Dim rows As Integer
            Dim doneOnce As Boolean
            Dim f1 As Font
            Dim brushFill As SolidBrush
            Dim penDraw As Pen
            Dim SectionWidth As Integer
            Dim leftEstrogen As Integer
            Dim rightEstrogen As Integer
            Dim sectPixels As Integer
            Dim estrogendelta As Integer
            Dim rectGraph As Rectangle

            ' Pixels kept left of the plot for the pg/mL labels.
            SectionWidth = 70
            Dim paddingTop As Integer = 20

            ' The size comes from the page's Graphics when printing and from the panel's client
            ' area on screen.
            Dim r As RectangleF = g.VisibleClipBounds
            If Not forprint Then
                r = New RectangleF(0, 0, Panel1.ClientSize.Width, Panel1.ClientSize.Height)
            End If
            Dim xdist As Integer = r.Width
            Dim ydist As Integer = r.Height
            f1 = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            If forprint Then
                Dim oldXdist As Integer
                Dim meterSize As SizeF
                Dim strTitle As String
                Dim fntTitle As Font
                oldXdist = xdist

                strTitle = "Estrogen Chart"

                fntTitle = New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                meterSize = g.MeasureString(strTitle, fntTitle)
                ' On paper the plot is three quarters of the page width, with a height of three
                ' quarters of that. E.g. an 800-wide page gives xdist 600 and ydist 450, so the
                ' plot rectangle is left 170, top 200, width 520, height 410, below a title
                ' centred at y 100.
                xdist = xdist / 4 * 3
                ydist = xdist * 3 / 4

                rectGraph = New Rectangle((oldXdist - xdist) / 2 + SectionWidth, 200, xdist - 10 - SectionWidth, ydist - 40)

                g.DrawString(strTitle, fntTitle, Brushes.Black, (oldXdist - meterSize.Width) / 2, 100)
                fntTitle.Dispose()
            Else
                ' On screen: 70 px left for labels, 20 px top, 10 px right margin and 50 px below.
                rectGraph = New Rectangle(SectionWidth, 20, xdist - 10 - SectionWidth, ydist - 50)
            End If

            rightEstrogen = m_UpperRange
            leftEstrogen = m_LowerRange
            estrogendelta = rightEstrogen - leftEstrogen

            sectPixels = m_HorzSections

            ' Value span of one band, e.g. 100 to 500 in 4 sections gives 100, so the labels run
            ' 500, 400, 300, 200, 100 from the top.
            Dim szSection As Decimal = estrogendelta / sectPixels
            penDraw = New Pen(Color.CornflowerBlue, 4)
            brushFill = New SolidBrush(Color.CornflowerBlue)
            ' True only for the first segment, which labels its start point; every segment labels
            ' its end point, so each reading gets one label.
            doneOnce = True

            Dim dates As New ArrayList

            g.SmoothingMode = SmoothingMode.AntiAlias
            g.DrawRectangle(Pens.LightGray, rectGraph)
            ' Only inner lines; the outer border is already drawn by DrawRectangle.
            For i As Integer = 1 To sectPixels - 1
                g.DrawLine(Pens.LightGray, rectGraph.Left, Convert.ToInt32(rectGraph.Top + (rectGraph.Height / sectPixels * i)), rectGraph.Right, Convert.ToInt32(rectGraph.Top + (rectGraph.Height / sectPixels * i)))
            Next
            For i As Integer = 0 To sectPixels
                Dim iEstrogen As Decimal = rightEstrogen - (i * szSection)
                ' The bottom label is set to the exact lower bound instead of the value built by
                ' subtraction.
                If i = sectPixels Then iEstrogen = leftEstrogen
                ' The label is shifted 5 px up so the text sits roughly centred on its grid line,
                ' and its value is rounded to a whole number.
                g.DrawString(Convert.ToInt32(iEstrogen) & " pg/mL", f1, Brushes.Black, rectGraph.Left - SectionWidth + 2, CSng(rectGraph.Top + (rectGraph.Height / sectPixels * i) - 5))
            Next

            ' Each reading gets an equal slot of Width / rows. The bar width leaves 4 px gaps:
            ' width 520 with 4 rows gives 130 px slots and bars of (520 - 20) / 4 = 125 px, each
            ' starting 2 px into its slot.
            If DrawBar Then
                rows = dt.Rows.Count
                Dim pxPerEntry As Decimal
                If rows <= 0 Then
                    pxPerEntry = 1
                Else
                    pxPerEntry = rectGraph.Width / rows
                End If

                Dim endCount As Integer = rows - 1
                If endCount < 0 Then endCount = 0
                If rows > 0 Then
                    Dim barWidth As Integer = (rectGraph.Width - ((rows + 1) * 4)) / rows
                    For i As Integer = 0 To endCount
                        Dim oldEstrogen As Decimal
                        ' Readings below the lower bound get a zero-height bar and readings above
                        ' the upper bound fill the full height.
                        oldEstrogen = Convert.ToInt32(dt.Rows(i).Item("level")) - leftEstrogen
                        If oldEstrogen < 0 Then
                            oldEstrogen = 0
                        ElseIf oldEstrogen > estrogendelta Then
                            oldEstrogen = rectGraph.Height
                        Else
                            oldEstrogen = oldEstrogen * rectGraph.Height / estrogendelta
                        End If
                        Dim oldPoint As New PointF(rectGraph.Left + (i * pxPerEntry) + 2, rectGraph.Bottom - oldEstrogen)
                        Dim newPoint As New PointF(rectGraph.Left + (i * pxPerEntry) + barWidth, rectGraph.Bottom)

                        g.FillRectangle(brushFill, New RectangleF(oldPoint, New SizeF(CSng(barWidth), CSng(rectGraph.Bottom - oldPoint.Y))))

                        ' Bar labels use the culture's short date and are centred just above the
                        ' bar top, unlike line mode's fixed M/d/yyyy labels.
                        Dim size As SizeF = g.MeasureString(FormatDateTime(CDate(dt.Rows(i).Item("datestamp").ToString), DateFormat.ShortDate), f1)
                        g.DrawString(FormatDateTime(CDate(dt.Rows(i).Item("datestamp").ToString), DateFormat.ShortDate), f1, Brushes.Black, New PointF(oldPoint.X + (barWidth - size.Width) / 2, oldPoint.Y - size.Height + 2))
                    Next
                End If
            Else
                'draw non-bar graph
                rows = dt.Rows.Count
                ' N readings make N - 1 segments spread across the full width. With 0 rows,
                ' endCount becomes -1 and nothing is drawn. With 1 row, j equals i, so one dot is
                ' drawn at the left edge.
                Dim pxPerEntry As Decimal
                If rows - 1 <= 0 Then
                    pxPerEntry = 1
                Else
                    pxPerEntry = rectGraph.Width / (rows - 1)
                End If
                Dim endCount As Integer = rows - 2
                If endCount < 0 Then endCount += 1

                For i As Integer = 0 To endCount
                    Dim j As Integer = i + 1
                    If rows = 1 Then j = i
                    Dim oldEstrogen As Decimal
                    Dim newEstrogen As Decimal
                    oldEstrogen = Convert.ToInt32(dt.Rows(i).Item("level")) - leftEstrogen
                    If oldEstrogen < 0 Then
                        oldEstrogen = 0
                    ElseIf oldEstrogen > estrogendelta Then
                        oldEstrogen = rectGraph.Height
                    Else
                        oldEstrogen = oldEstrogen * rectGraph.Height / estrogendelta
                    End If
                    newEstrogen = Convert.ToInt32(dt.Rows(j).Item("level")) - leftEstrogen
                    If newEstrogen < 0 Then
                        newEstrogen = 0
                    ElseIf newEstrogen > estrogendelta Then
                        newEstrogen = rectGraph.Height
                    Else
                        newEstrogen = newEstrogen * rectGraph.Height / estrogendelta
                    End If
                    Dim oldPoint As New PointF(rectGraph.Left + (i * pxPerEntry), rectGraph.Bottom - oldEstrogen)
                    Dim newPoint As New PointF(rectGraph.Left + (j * pxPerEntry), rectGraph.Bottom - newEstrogen)
                    g.DrawLine(penDraw, oldPoint, newPoint)
                    ' The dot's top-left corner is 3 px up and left of the point.
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(oldPoint.X - 3, oldPoint.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(newPoint.X - 3, newPoint.Y - 3), New SizeF(10, 10)))
                    If doneOnce Then
                        Dim yDate As Decimal
                        ' The start label goes 18 px above the point, or 4 px below it when the
                        ' next reading is higher, keeping the text off the rising line.
                        yDate = oldPoint.Y - 18
                        If (i + 1) < rows Then
                            If Convert.ToInt32(dt.Rows(i).Item("level")) < Convert.ToInt32(dt.Rows(j).Item("level")) Then
                                yDate = oldPoint.Y + 4
                            End If
                        End If
                        dates.Add(New ChartDates(Convert.ToDateTime(dt.Rows(i).Item("datestamp"), _ci), New PointF(oldPoint.X - 4, yDate)))
                    End If

                    Dim strDate As String = FormatDateTime(CDate(dt.Rows(j).Item("datestamp").ToString), DateFormat.ShortDate)
                    Dim size As SizeF = g.MeasureString(strDate, f1)
                    Dim leftDate As Decimal
                    Dim topDate As Decimal

                    topDate = newPoint.Y - 18
                    ' The end point's label uses the same rule, comparing with the reading after
                    ' it when one exists.
                    If (i + 2) < rows Then
                        If Convert.ToInt32(dt.Rows(i + 1).Item("level")) < Convert.ToInt32(dt.Rows(j + 1).Item("level")) Then
                            topDate = newPoint.Y + 4
                        End If
                    End If
                    leftDate = newPoint.X - 4
                    ' Pulls a label left so it does not run past the plot's right edge.
                    If CSng(leftDate) + size.Width > rectGraph.Right Then leftDate = rectGraph.Right - size.Width + 4

                    dates.Add(New ChartDates(Convert.ToDateTime(dt.Rows(j).Item("datestamp"), _ci), New PointF(leftDate, topDate)))
                    doneOnce = False
                Next

                Dim cd As ChartDates
                ' Labels are drawn after all lines and dots so nothing is painted over them.
                For Each cd In dates
                    g.DrawString(cd.DateStamp.ToString("M/d/yyyy"), f1, Brushes.Black, cd.Point1)
                Next
            End If

            ' Goal line only when it is positive and within the axis. E.g. lower 100, upper 500,
            ' goal 300, height 400 puts it 200 px above the bottom.
            If m_GoalEstrogen > 0 And _
               m_GoalEstrogen >= m_LowerRange And _
               m_GoalEstrogen <= m_UpperRange Then
                Dim myPen As New Pen(Color.DarkOrange)
                Dim goallevel As Decimal = (m_GoalEstrogen - m_LowerRange) / estrogendelta * rectGraph.Height
                g.DrawLine(Pens.DarkOrange, CSng(rectGraph.Left + 1), CSng(rectGraph.Bottom - goallevel), CSng(rectGraph.Right - 1), CSng(rectGraph.Bottom - goallevel))
                myPen.Dispose()
            End If
            ' The font, pen and brush are created on each call, so they are released here.
            f1.Dispose()
            penDraw.Dispose()
            brushFill.Dispose()
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Draw Estrogen Chart")
            ef.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Fields and controls may not be set yet during Load.
        If loading = True Then Exit Sub

        DrawGraph(e.Graphics)
    End Sub

    Private Sub Estrogen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The bottom controls keep fixed offsets from the form's height and width, and the group
        ' box grows with the form. The repaint is needed because DrawGraph sizes itself from
        ' Panel1.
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
    ''' The four properties change only their field; nothing is redrawn or checked until the panel
    ''' next repaints.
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

    Public Property GoalEstrogen() As Integer
        Get
            Return m_GoalEstrogen
        End Get
        Set(ByVal Value As Integer)
            m_GoalEstrogen = Value
        End Set
    End Property

    Private Sub udMinimum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMinimum.ValueChanged
        If loading = True Then Exit Sub
        ' Keeps min below max by pushing max up, e.g. min 500 with max 500 sets max to 501. That
        ' assignment fires udMaximum's handler, which stores the new max and repaints.
        If udMinimum.Value >= udMaximum.Value Then udMaximum.Value = udMinimum.Value + 1
        m_LowerRange = udMinimum.Value
        Panel1.Invalidate()
    End Sub

    Private Sub udMaximum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMaximum.ValueChanged
        If loading = True Then Exit Sub
        ' Mirror of the minimum rule: min is pushed down to one below max.
        If udMaximum.Value <= udMinimum.Value Then udMinimum.Value = udMaximum.Value - 1
        m_UpperRange = udMaximum.Value
        Panel1.Invalidate()
    End Sub

    Private Sub udSections_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSections.ValueChanged
        If loading = True Then Exit Sub
        m_HorzSections = udSections.Value
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Copies all four up-down values at once, including the goal, and redraws.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        m_LowerRange = udMinimum.Value
        m_UpperRange = udMaximum.Value
        m_HorzSections = udSections.Value
        m_GoalEstrogen = udGoal.Value
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws the footer centred 10 px below the bottom margin, then the chart on the same page.
    ''' HasMorePages is left unset, so one page prints.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim pf As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim FooterSize As SizeF
        Dim FooterString As String

        FooterString = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by Fabrikam Health (www.fabrikamhealth.example)"
        FooterSize = e.Graphics.MeasureString(FooterString, pf)
        e.Graphics.DrawString(FooterString, pf, Brushes.Black, (e.PageBounds.Width - FooterSize.Width) / 2, e.MarginBounds.Bottom + 10)
        pf.Dispose()

        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints only when the user confirms the dialog, using the chosen printer.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub udGoal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udGoal.ValueChanged
        If loading = True Then Exit Sub
        m_GoalEstrogen = udGoal.Value
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Handles both pickers: the table is re-queried so the chart matches the new window.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Switches between bar and line drawing; FormClosing saves the choice.
    ''' </summary>
    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        If chkBarGraph.Checked = True Then
            DrawBar = True
        Else
            DrawBar = False
        End If
        Panel1.Invalidate()
    End Sub
End Class
