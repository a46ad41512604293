''' <summary>
''' Charts one user's weight records from hdWeight over a chosen date range, as a line chart with
''' date labels or as a bar chart, with an optional goal line. Load reads five per-user settings
''' from hdConfig, inserting a minimum and maximum when none are saved, fills the data table through
''' RefreshDataTable, then pushes the values into the controls while the loading flag keeps their
''' handlers and painting idle. The range fields are shared by the control handlers, the public
''' properties and DrawGraph; each handler updates a field and invalidates Panel1, whose Paint event
''' redraws through DrawGraph. Printing calls the same DrawGraph on the page graphics with a larger
''' centred layout. Closing writes the five settings back with update statements, which change only
''' rows that already exist.
''' </summary>
Public Class Weight
    ''' <summary>
    ''' Culture captured at load and used only to convert datestamp values while building line-chart
    ''' labels.
    ''' </summary>
    Private _ci As Globalization.CultureInfo
    ''' <summary>
    ''' Rows for the current user and date range, ordered by datestamp; replaced on each
    ''' RefreshDataTable and read by row index in DrawGraph.
    ''' </summary>
    Private dt As DataTable
    Private db As New SysDB

    ''' <summary>
    ''' Vertical scale in pounds: the top edge of the plot stands for m_UpperRange and the bottom
    ''' edge for m_LowerRange, split into m_HorzSections bands. A goal of 0 draws no goal line.
    ''' </summary>
    Private m_UpperRange As Integer
    Private m_LowerRange As Integer
    Private m_HorzSections As Integer
    Private m_GoalWeight As Integer

    ''' <summary>
    ''' True only while Weight_Load fills the controls, so the up-down handlers and Paint do nothing
    ''' meanwhile. The date picker and checkbox handlers do not test it.
    ''' </summary>
    Private loading As Boolean = False
    ''' <summary>
    ''' Every query filters on this value, so it has to be set before the form loads; until then it
    ''' is -1.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' Chooses the bar chart over the line chart; saved in hdConfig as 1 or 0 under 'barweight'.
    ''' </summary>
    Private DrawBar As Boolean = False

    ''' <summary>
    ''' Pairs a record's date with the point where its label goes, so the line chart can collect all
    ''' labels and draw them after the lines, on top of them.
    ''' </summary>
    Private Class ChartDates
        Private m_date As Date
        Private m_point1 As PointF
        Public Sub New(ByVal datestamp As Date, ByVal pt1 As PointF)
            m_date = datestamp
            m_point1 = pt1
        End Sub
        Public Overrides Function ToString() As String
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
    ''' Writes the current scale, goal and chart type back to the user's hdConfig rows. An error is
    ''' shown in ErrorForm and the form still closes.
    ''' </summary>
    Private Sub Weight_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim c As Integer = 0
            Dim strSQL As String
            ' val_int holds an integer, so the Boolean is stored as 1 or 0.
            If DrawBar = True Then c = 1
            strSQL = "update hdConfig set val_int = " & m_LowerRange & " where option = 'minweight' and userid = " & UserID
            db.Execute(strSQL)
            strSQL = "update hdConfig set val_int = " & m_UpperRange & " where option = 'maxweight' and userid = " & UserID
            db.Execute(strSQL)
            strSQL = "update hdConfig set val_int = " & m_HorzSections & " where option = 'weightsections' and userid = " & UserID
            db.Execute(strSQL)
            strSQL = "update hdConfig set val_int = " & m_GoalWeight & " where option = 'goalweight' and userid = " & UserID
            db.Execute(strSQL)
            strSQL = "update hdConfig set val_int = " & c & " where option = 'barweight' and userid = " & UserID
            db.Execute(strSQL)
            ' If any update throws, the catch skips clearing the table and closing the connection.
            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()
        Catch ex As Exception
            Dim myerr As New ErrorForm(ex, "Save Weight Chart Info")
            myerr.ShowDialog()
        End Try
    End Sub

    Private Sub Weight_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As Data.OleDb.OleDbDataReader = Nothing
        Try
            Dim strSQL As String

            ' Set before any control is touched, because assigning up-down values below raises
            ' their ValueChanged handlers.
            loading = True

            _ci = Globalization.CultureInfo.CurrentCulture

            ' With no saved minimum, the lightest recorded weight minus 5, not below 0, is used
            ' (162 gives 157), or 100 if the user has no weights. The value is inserted so later
            ' loads read it back.
            strSQL = "select val_int from hdConfig where option = 'minweight' and userid = " & UserID
            dr = db.GetReader(strSQL)
            If dr.Read Then
                m_LowerRange = Convert.ToInt32(dr.Item("val_int"))
            Else
                ' The first reader is closed before the fallback query reopens dr; whichever
                ' reader is open is then closed after the If.
                dr.Close()
                strSQL = "select weight from hdWeight where userid = " & UserID & " order by weight"
                dr = db.GetReader(strSQL)
                If dr.Read Then
                    m_LowerRange = Math.Max(0, Convert.ToInt32(dr.Item("weight")) - 5)
                Else
                    m_LowerRange = 100
                End If
                strSQL = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", '" & "minweight" & "', " & m_LowerRange & ")"
                db.Execute(strSQL)
            End If
            dr.Close()
            strSQL = "select val_int from hdConfig where option = 'maxweight' and userid = " & UserID
            dr = db.GetReader(strSQL)
            If dr.Read Then
                m_UpperRange = Convert.ToInt32(dr.Item("val_int"))
            Else
                ' Mirrors the minimum: the heaviest recorded weight plus 5 (162 gives 167), with
                ' no clamp, or 300 if there are no weights.
                dr.Close()
                strSQL = "select weight from hdWeight where userid = " & UserID & " order by weight desc"
                dr = db.GetReader(strSQL)
                If dr.Read Then
                    m_UpperRange = Convert.ToInt32(dr.Item("weight")) + 5
                Else
                    m_UpperRange = 300
                End If
                strSQL = "insert into hdConfig(userid, [option], val_int) values(" & UserID & ", '" & "maxweight" & "', " & m_UpperRange & ")"
                db.Execute(strSQL)
            End If
            dr.Close()
            ' These three settings have no fallback: the result of Read is ignored, so a missing
            ' row makes the Item access throw, the catch runs, and loading is left True.
            strSQL = "select val_int from hdConfig where option = 'weightsections' and userid = " & UserID
            dr = db.GetReader(strSQL)
            dr.Read()
            m_HorzSections = Convert.ToInt32(dr.Item("val_int"))
            dr.Close()
            strSQL = "select val_int from hdConfig where option = 'goalweight' and userid = " & UserID
            dr = db.GetReader(strSQL)
            dr.Read()
            m_GoalWeight = Convert.ToInt32(dr.Item("val_int"))
            dr.Close()
            strSQL = "select val_int from hdConfig where option = 'barweight' and userid = " & UserID
            dr = db.GetReader(strSQL)
            dr.Read()
            ' Any nonzero val_int converts to True.
            DrawBar = Convert.ToBoolean(dr.Item("val_int"))
            dr.Close()

            ' Queries with whatever dates the pickers hold at this point; setting dtpStart and
            ' dtpEnd below raises their shared handler, which requeries when a value actually
            ' changes.
            RefreshDataTable()

            ' Each assignment raises that control's ValueChanged, which returns at once because
            ' loading is True; a value outside the control's Minimum and Maximum throws and ends
            ' up in the catch.
            udMinimum.Value = m_LowerRange
            udMaximum.Value = m_UpperRange
            udSections.Value = m_HorzSections
            udGoal.Value = m_GoalWeight
            ' Formatting to a short date and parsing it back drops the time, so the range starts
            ' at midnight one month ago and ends at midnight today.
            dtpStart.Value = CDate(FormatDateTime(Date.Now.AddMonths(-1), DateFormat.ShortDate))
            dtpEnd.Value = CDate(FormatDateTime(Date.Now, DateFormat.ShortDate))

            ' The checkbox handler does not test loading, so it runs here, resets DrawBar to the
            ' same value and invalidates the panel.
            chkBarGraph.Checked = DrawBar

            loading = False
        Catch ex As Exception
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            Dim myerr As New ErrorForm(ex, "Load Weight Chart Info")
            myerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the user's rows between the two pickers, both days included. The end bound is the day
    ''' after dtpEnd and exclusive: start 3/1 and end 3/31 select datestamp &gt;= 03/01 and &lt;
    ''' 04/01, so entries at any time on 3/31 count. Dates are formatted month first with the
    ''' invariant culture to match how the #...# literal is read. A start later than the end matches
    ''' no rows.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim strSQL As String
        strSQL = "select * from hdWeight where userid = " & UserID & " and " & _
        "datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & _
        "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"
        dt = db.GetDataTable(strSQL)
    End Sub

    ''' <summary>
    ''' Screen drawing: sizes come from Panel1 instead of the clip bounds.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Lays out the plot rectangle r, draws its frame, band lines and pound labels, then bars or a
    ''' line, then the goal line. On screen r is the panel inset by 50 px on the left for labels.
    ''' For printing the chart is three quarters of the page width wide and three quarters of that
    ''' high, under a centred title.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Try

            Dim dates As ArrayList
            Dim bFirstTime As Boolean
            Dim fnt As Font
            Dim textbrush As SolidBrush
            Dim pen As Pen
            Dim pt1, pt2 As PointF
            Dim r As Rectangle
            Dim numVertSections As Integer
            Dim upperrange As Integer
            Dim lowerrange As Integer
            Dim i, j, k As Integer
            Dim unitrange As Integer
            Dim vertUnit As Decimal
            Dim w, x, y As Integer
            Dim textsize As SizeF
            Dim pctpts As Integer = 20

            'get the client area
            x = CInt(g.VisibleClipBounds.Width)
            y = CInt(g.VisibleClipBounds.Height)
            If Not forprint Then
                x = Panel1.ClientSize.Width
                y = Panel1.ClientSize.Height
            End If

            'get the canvas size
            fnt = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            If forprint = True Then
                w = x
                Dim p1 As String = "Weight Chart"
                Dim fnt2 As New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                textsize = g.MeasureString(p1, fnt2)
                ' For a printable width of 800: x becomes 600, y 450, and r starts at (800 - 600)
                ' / 2 + 50 = 150 from the left and 200 from the top, 540 wide and 410 high; the
                ' title sits at 100.
                x = CInt(x / 4 * 3)
                y = CInt(x * 3 / 4)
                r = New Rectangle(CInt((w - x) / 2 + 50), 200, x - 60, y - 40)
                g.DrawString(p1, fnt2, Brushes.Black, (w - textsize.Width) / 2, 100)
                fnt2.Dispose()
            Else
                r = New Rectangle(50, 20, x - 60, y - 50)
            End If

            upperrange = m_UpperRange
            lowerrange = m_LowerRange
            unitrange = upperrange - lowerrange
            numVertSections = m_HorzSections

            ' Pounds per band: a range of 100 to 300 in 10 sections gives 20.
            vertUnit = unitrange / numVertSections

            pen = New Pen(Color.CornflowerBlue, 4)
            textbrush = New SolidBrush(Color.CornflowerBlue)
            bFirstTime = True

            dates = New ArrayList()

            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.DrawRectangle(Pens.LightGray, r)

            ' Only the inner lines are drawn, since the rectangle's border gives the top and
            ' bottom.
            For i = 1 To numVertSections - 1
                g.DrawLine(Pens.LightGray, r.Left, Convert.ToInt32(r.Top + r.Height / numVertSections * i), r.Right, Convert.ToInt32(r.Top + r.Height / numVertSections * i))
            Next

            ' One label per line, top to bottom, n + 1 in all. With 157 to 167 in 3 sections,
            ' vertUnit is 3.33 and the labels read 167, 164, 160 and 157; the last is set to
            ' lowerrange so rounding cannot move it. The offsets place the text in the left
            ' margin, level with its line.
            For i = 0 To numVertSections
                Dim label As Decimal = upperrange - i * vertUnit
                If i = numVertSections Then label = lowerrange
                g.DrawString(Convert.ToInt32(label) & " lbs.", fnt, Brushes.Black, _
                             r.Left - 48, CSng(r.Top + r.Height / numVertSections * i - 5))
            Next

            ' Every record gets an equal slot of r.Width / numRecords, and bars are narrowed so
            ' that numRecords + 1 gaps of 4 px fit: width 540 with 5 records gives slots of 108
            ' and bars of (540 - 24) / 5 = 103. A bar starts 2 px into its slot.
            If DrawBar = True Then
                Dim numRecords As Integer
                Dim vertUnit2 As Decimal
                numRecords = dt.Rows.Count

                If numRecords > 0 Then
                    vertUnit2 = r.Width / numRecords
                Else
                    vertUnit2 = 1
                End If
                k = numRecords - 1
                If k < 0 Then k = 0

                If numRecords > 0 Then
                    Dim barwidth As Integer = CInt((r.Width - (CInt(numRecords) + 1) * 4) / numRecords)
                    For i = 0 To k
                        Dim newheight2 As Decimal
                        ' Bar height scales weight above the minimum to the plot height, clamped
                        ' to 0 and r.Height: with 150 to 200 and a height of 400, 175 gives 25 *
                        ' 400 / 50 = 200 px.
                        newheight2 = (Convert.ToInt32(dt.Rows(i).Item("weight")) - lowerrange)
                        If newheight2 < 0 Then
                            newheight2 = 0
                        ElseIf newheight2 > unitrange Then
                            newheight2 = r.Height
                        Else
                            newheight2 = newheight2 * r.Height / unitrange
                        End If
                        pt1 = New PointF(r.Left + i * vertUnit2 + 2, r.Bottom - newheight2)
                        pt2 = New PointF(r.Left + i * vertUnit2 + barwidth, r.Bottom)

                        g.FillRectangle(textbrush, New RectangleF(pt1, New SizeF(barwidth, r.Bottom - pt1.Y)))

                        ' Bar labels use the current culture's short date, centred over the bar
                        ' just above its top.
                        textsize = g.MeasureString(FormatDateTime(CDate(dt.Rows(i).Item("datestamp").ToString), DateFormat.ShortDate), fnt)
                        g.DrawString(FormatDateTime(CDate(dt.Rows(i).Item("datestamp").ToString), DateFormat.ShortDate), fnt, Brushes.Black, New PointF(pt1.X + (barwidth - textsize.Width) / 2, pt1.Y - textsize.Height + 2))
                    Next
                End If
            Else
                ' Points are spaced r.Width / (numRecords - 1) apart, so the first lands on the
                ' left edge and the last on the right edge. Each pass draws the segment from
                ' record i to i + 1.
                Dim numRecords As Integer
                Dim vertUnit2 As Decimal
                numRecords = dt.Rows.Count
                If (numRecords - 1) > 0 Then
                    vertUnit2 = r.Width / (numRecords - 1)
                Else
                    vertUnit2 = 1
                End If

                ' With no records k ends at -1 and the loop does not run; with one record k is 0
                ' and j equals i, so a single dot is drawn at the left edge.
                k = numRecords - 2
                If k < 0 Then k += 1
                For i = 0 To k
                    j = i + 1
                    If numRecords = 1 Then j = i
                    Dim newheight1, newheight2 As Decimal
                    newheight1 = (Convert.ToInt32(dt.Rows(i).Item("weight")) - lowerrange)
                    If newheight1 < 0 Then
                        newheight1 = 0
                    ElseIf newheight1 > unitrange Then
                        newheight1 = r.Height
                    Else
                        newheight1 = newheight1 * r.Height / unitrange
                    End If
                    newheight2 = (Convert.ToInt32(dt.Rows(j).Item("weight")) - lowerrange)
                    If newheight2 < 0 Then
                        newheight2 = 0
                    ElseIf newheight2 > unitrange Then
                        newheight2 = r.Height
                    Else
                        newheight2 = newheight2 * r.Height / unitrange
                    End If

                    pt1 = New PointF(r.Left + i * vertUnit2, r.Bottom - newheight1)
                    pt2 = New PointF(r.Left + j * vertUnit2, r.Bottom - newheight2)

                    g.DrawLine(pen, pt1, pt2)
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pt1.X - 3, pt1.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pt2.X - 3, pt2.Y - 3), New SizeF(10, 10)))

                    ' Only the first pass labels its start point; every pass labels its end point
                    ' j, so each record after the first gets one label. A label sits 18 px above
                    ' its point, or 4 px below when the next weight is higher, so the line rises
                    ' away from the text.
                    If bFirstTime Then
                        Dim PointY As Decimal = pt1.Y - 18
                        If i + 1 < numRecords Then
                            If Convert.ToInt32(dt.Rows(i).Item("weight")) < Convert.ToInt32(dt.Rows(j).Item("weight")) Then
                                PointY = pt1.Y + 4
                            End If
                        End If
                        dates.Add(New ChartDates(Convert.ToDateTime(dt.Rows(i).Item("datestamp"), _ci), New PointF(pt1.X - 4, PointY)))
                    End If
                    textsize = g.MeasureString(FormatDateTime(CDate(dt.Rows(j).Item("datestamp").ToString), DateFormat.ShortDate), fnt)
                    Dim PointY2 As Decimal = pt2.Y - 18
                    ' The next record after j exists only while i + 2 < numRecords; the last point
                    ' keeps its label above.
                    If i + 2 < numRecords Then
                        If Convert.ToInt32(dt.Rows(j).Item("weight")) < Convert.ToInt32(dt.Rows(j + 1).Item("weight")) Then
                            PointY2 = pt2.Y + 4
                        End If
                    End If
                    ' Pulls a label left so it does not run past the plot: a point on the right
                    ' edge with text 70 px wide is labelled from r.Right - 66.
                    Dim PointX2 As Decimal = pt2.X - 4
                    If Convert.ToSingle(PointX2) + textsize.Width > r.Right Then
                        PointX2 = r.Right - textsize.Width + 4
                    End If
                    dates.Add(New ChartDates(Convert.ToDateTime(dt.Rows(j).Item("datestamp"), _ci), New PointF(PointX2, PointY2)))

                    bFirstTime = False
                Next

                ' Labels go on after all segments and dots, so the line never covers the text.
                For Each cd As ChartDates In dates
                    g.DrawString(cd.DateStamp.ToString("M/d/yyyy"), fnt, Brushes.Black, cd.Point1)
                Next
            End If

            'draw the goal line
            If m_GoalWeight > 0 And m_GoalWeight >= m_LowerRange And m_GoalWeight <= m_UpperRange Then
                Dim goalpen As Pen
                goalpen = New Pen(Color.DarkOrange)

                Dim goalX As Decimal = (m_GoalWeight - m_LowerRange) / unitrange * r.Height
                g.DrawLine(Pens.DarkOrange, r.Left + 1, CSng(r.Bottom - goalX), r.Right - 1, CSng(r.Bottom - goalX))
                goalpen.Dispose()
            End If

            pen.Dispose()
            textbrush.Dispose()
            fnt.Dispose()

        Catch ex As Exception
            Dim myerr As New ErrorForm(ex, "Draw Weight Chart")
            myerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Skipped while loading, since the fields and table are not yet ready.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        If loading = False Then
            DrawGraph(e.Graphics)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the buttons, labels and inputs at fixed distances from the bottom and right edges and
    ''' stretches the group box with the form, then repaints because the chart scales to Panel1's
    ''' size.
    ''' </summary>
    Private Sub Weight_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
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
    ''' These setters only assign the field; they neither update the controls nor repaint.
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

    Public Property GoalWeight() As Integer
        Get
            Return m_GoalWeight
        End Get
        Set(ByVal Value As Integer)
            m_GoalWeight = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the minimum below the maximum: with the maximum at 200, choosing 200 sets the minimum
    ''' to 199. That assignment raises this handler again, which then passes the test and stores
    ''' 199.
    ''' </summary>
    Private Sub udMinimum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMinimum.ValueChanged
        If loading = False Then
            If udMinimum.Value >= udMaximum.Value Then
                udMinimum.Value = udMaximum.Value - 1
            End If
            m_LowerRange = CInt(udMinimum.Value)
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' When the maximum drops to the minimum or below, the minimum is lowered to one under it
    ''' (minimum 150 and maximum set to 150 gives 149); that assignment runs udMinimum_ValueChanged,
    ''' which stores the new lower range.
    ''' </summary>
    Private Sub udMaximum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMaximum.ValueChanged
        If loading = False Then
            If udMaximum.Value <= udMinimum.Value Then
                udMinimum.Value = udMaximum.Value - 1
            End If
            m_UpperRange = CInt(udMaximum.Value)
            Panel1.Invalidate()
        End If
    End Sub

    Private Sub udSections_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSections.ValueChanged
        If loading = False Then
            m_HorzSections = CInt(udSections.Value)
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Reapplies all four inputs at once, without testing loading or comparing the minimum and
    ''' maximum.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        m_LowerRange = CInt(udMinimum.Value)
        m_UpperRange = CInt(udMaximum.Value)
        m_HorzSections = CInt(udSections.Value)
        m_GoalWeight = CInt(udGoal.Value)

        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Prints a one-line footer with the date and time centred just under the bottom margin, then
    ''' the chart in its print layout. HasMorePages stays False, so the job is a single page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim fnt As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim p1 As String = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by GalsaLia!™ Software (www.sample-vendor.example)"

        Dim textsize As SizeF = e.Graphics.MeasureString(p1, fnt)
        e.Graphics.DrawString(p1, fnt, Brushes.Black, (e.PageBounds.Width - textsize.Width) / 2, e.MarginBounds.Bottom + 10)
        fnt.Dispose()

        DrawGraph(e.Graphics, True)
    End Sub

    ''' <summary>
    ''' Prints only when the dialog returns OK, using the printer settings chosen there.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub udGoal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udGoal.ValueChanged
        If loading = False Then
            m_GoalWeight = CInt(udGoal.Value)
            Panel1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Shared by both pickers: requeries the range and repaints. It runs during load as well.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEnd.ValueChanged, dtpStart.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Switches between bar and line drawing at once; the choice is saved only when the form
    ''' closes.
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
