''' <summary>
''' Shows one user's height readings for a chosen date range, either as a line chart with dated
''' points or as a bar chart, and can print the same drawing. Load reads the bar/line choice from
''' hdConfig, fills the DataTable from hdHeight and sets the date pickers; closing writes the choice
''' back. The date pickers re-query and then invalidate Panel1, while resizing, Button3 and the
''' check box only invalidate it, and the Paint handler then calls DrawGraph. Printing calls
''' DrawGraph too, with the printer's Graphics. The vertical scale runs from m_LowerRange to
''' m_UpperRange in m_HorzSections bands, and each axis label is its value divided by 12 with a foot
''' mark.
''' </summary>
Public Class HeightChart
    Private _ci As Globalization.CultureInfo
    Dim dt As DataTable
    Dim db As New SysDB
    Private m_UpperRange As Integer
    Private m_LowerRange As Integer
    Private m_HorzSections As Integer
    Private m_GoalHeight As Integer

    ''' <summary>
    ''' Set for the whole of Load; the Paint handler returns early while it is True, so no drawing
    ''' happens while Load is still setting things up.
    ''' </summary>
    Private loading As Boolean = False
    ''' <summary>
    ''' Public so it can be set before Load runs; every query and the config update filter on it,
    ''' and -1 is the value left when it is not set.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' True selects the bar chart, False the line chart; it is stored in hdConfig.val_int as 1 or
    ''' 0.
    ''' </summary>
    Private DrawBar As Boolean = False

    Private Sub Height_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'save the bar setting
            Dim barValue As Integer = 0
            If DrawBar = True Then barValue = 1
            ' This is an update only, so the setting is saved only if a barheight row already
            ' exists for this user.
            Dim sql As String = "update hdConfig set val_int = " & barValue & " where option = 'barheight' and userid = " & UserID
            db.Execute(sql)

            If dt IsNot Nothing Then dt.Clear()
            ' The table is cleared and the connection closed here, after the setting has been
            ' saved.
            db.CloseConnection()

        Catch ex As Exception
            Dim efrm As New ErrorForm(ex, "Save Height Chart Info")
            efrm.ShowDialog()
        End Try
    End Sub

    Private Sub Height_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            loading = True
            ' Kept for converting datestamp values to dates inside DrawGraph.
            _ci = Globalization.CultureInfo.CurrentCulture
            ' Defaults of 0 to 72 in six bands make each band 12 units, so the axis reads 6', 5'
            ' and so on down to 0'.
            m_LowerRange = 0
            m_UpperRange = 72
            m_HorzSections = 6

            'figure out if the drawbar is on or not
            Dim sql As String = "select val_int from hdConfig where option = 'barheight' and userid = " & UserID
            Dim dr As OleDb.OleDbDataReader = db.GetReader(sql)
            Try
                ' If no row matches, Read returns False and reading the column throws, so control
                ' jumps to the outer Catch and the rest of Load is skipped.
                dr.Read()
                'if it doesn't exist this will throw an exception
                DrawBar = Convert.ToBoolean(dr("val_int"))
            Finally
                ' The reader is closed whether or not the conversion threw.
                dr.Close()
            End Try

            ' This runs with the pickers' designer values. Setting the pickers below fires
            ' ValueChanged, which queries again with the real range.
            RefreshDataTable()

            ' FormatDateTime gives back a string that is turned back into a Date, so the time part
            ' is dropped; the range starts one month before today.
            dtpStart.Value = FormatDateTime(DateTime.Now.AddMonths(-1), DateFormat.ShortDate)
            dtpEnd.Value = FormatDateTime(DateTime.Now, DateFormat.ShortDate)

            ' Setting Checked raises CheckedChanged, which copies the same value back into DrawBar
            ' and invalidates the panel.
            chkBarGraph.Checked = DrawBar

            loading = False

        Catch ex As Exception
            Dim efrm As New ErrorForm(ex, "Load Height Chart Info")
            efrm.ShowDialog()
        End Try
    End Sub

    Private Sub RefreshDataTable()
        ' The # date literals use MM/dd/yyyy in the invariant culture, so the query does not
        ' depend on the user's regional settings. The upper bound is the day after dtpEnd and is
        ' exclusive, so readings at any time on the end day are included; for example an end date
        ' of 5 March gives datestamp < 6 March. Ordering by datestamp makes the left-to-right
        ' order chronological.
        Dim sql As String = "select * from hdHeight where userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & _
        "# and datestamp < #" & Me.dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"
        dt = db.GetDataTable(sql)
    End Sub

    ''' <summary>
    ''' The screen overload, used by the Paint handler.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' When forprint is True the drawing area is the printer page's visible bounds and a title is
    ''' added; otherwise it is Panel1's client area.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)

        Try
            Dim marginScale As Integer = 20

            Dim area As RectangleF = g.VisibleClipBounds
            If Not forprint Then
                area = New RectangleF(0, 0, Panel1.ClientSize.Width, Panel1.ClientSize.Height)
            End If
            Dim graphWidth As Integer = area.Width
            Dim graphHeight As Integer = area.Height

            Dim f As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            Dim r As Rectangle

            If forprint Then
                Dim pagewidth = graphWidth
                Dim Text = "Height Chart"
                Dim GraphTitleFont = New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                Dim sf = g.MeasureString(Text, GraphTitleFont)
                ' A chart that is three quarters of the page wide and three quarters of that high;
                ' for an 800-unit page this gives 600 by 450 and r = (150, 200, 540, 410).
                graphWidth = graphWidth / 4 * 3
                graphHeight = graphWidth * 3 / 4

                r = New Rectangle((pagewidth - graphWidth) / 2 + 50, 200, graphWidth - 60, graphHeight - 40)
                g.DrawString(Text, GraphTitleFont, Brushes.Black, (pagewidth - sf.Width) / 2, 100)
                GraphTitleFont.Dispose()
            Else
                ' The left margin of 50 leaves room for the foot labels drawn 48 units left of the
                ' frame.
                r = New Rectangle(50, 20, graphWidth - 60, graphHeight - 50)
            End If

            Dim UpperRange As Integer = m_UpperRange
            Dim LowerRange As Integer = m_LowerRange
            Dim RangeSize As Integer = UpperRange - LowerRange

            Dim Sections As Integer = m_HorzSections
            ' This is the value step between labels; with the defaults it is 72 / 6 = 12.
            Dim sectionspace As Decimal = RangeSize / Sections

            Dim p As Pen = New Pen(Color.CornflowerBlue, 4)
            Dim brsh As SolidBrush = New SolidBrush(Color.CornflowerBlue)

            Dim firsttime As Boolean = True
            Dim al As New ArrayList()

            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            'draw the rectangle
            g.DrawRectangle(Pens.LightGray, r)

            'draw the horizontal lines
            For i As Integer = 1 To Sections - 1
                ' Only the interior lines are drawn here; the top and bottom edges come from the
                ' frame rectangle.
                g.DrawLine(Pens.LightGray, r.Left, Convert.ToInt32(r.Top + (r.Height / Sections * i)), r.Right, Convert.ToInt32(r.Top + (r.Height / Sections * i)))
            Next

            'draw the horizontal labels
            For i As Integer = 0 To Sections

                Dim val As Decimal = UpperRange - (i * sectionspace)
                ' The last label is set to LowerRange directly, so the bottom label is not built
                ' up from the step.
                If i = Sections Then val = LowerRange

                ' The "/" here divides in floating point, so a value that is not a multiple of 12
                ' prints as a fraction, for example 66 shows as 5.5'.
                g.DrawString(Convert.ToInt32(val) / 12 & "'", f, Brushes.Black, (r.Left - (48)), (r.Top + (r.Height / Sections * i) - 5))
            Next

            'measure the data table
            Dim hTotalCnt As Integer = dt.Rows.Count
            Dim hSpace As Decimal

            If hTotalCnt <= 0 Then
                hSpace = 1
            Else
                ' Bar mode gives each row an equal slot; line mode works out its own spacing
                ' below.
                hSpace = r.Width / hTotalCnt
            End If

            'draw the data, but only do it for the first n numbers, where n is the total number of entries in the data table that are visible
            Dim nEndCount As Integer = hTotalCnt - 1

            If nEndCount < 0 Then
                nEndCount = 0
            End If

            If DrawBar Then

                If hTotalCnt > 0 Then

                    ' This leaves a 4-unit gap before, between and after the bars; a 540-wide
                    ' frame with 5 rows gives (540 - 24) / 5 = 103.2, which is stored as 103.
                    Dim barwidth As Integer = (r.Width - ((hTotalCnt + 1) * 4)) / hTotalCnt

                    'draw the data points and connecting lines
                    For i As Integer = 0 To nEndCount

                        'get the pixel we want to plot
                        Dim diff As Decimal = Convert.ToDecimal(dt.Rows(i).Item("height")) - m_LowerRange

                        ' Heights below the range sit on the bottom edge and heights above it
                        ' reach the top; otherwise the height is scaled, so 36 in a range of 0 to
                        ' 72 with a frame 410 high is 205 units up.
                        If diff < 0 Then
                            diff = 0
                        ElseIf diff > RangeSize Then
                            diff = r.Height
                        Else
                            diff = diff * r.Height / RangeSize
                        End If

                        ' Each bar starts 2 units into its slot.
                        Dim pt1 As New PointF(Convert.ToSingle(r.Left + (i * hSpace) + 2), Convert.ToSingle(r.Bottom - diff))
                        Dim pt2 As New PointF(Convert.ToSingle(r.Left + (i * hSpace) + barwidth), Convert.ToSingle(r.Bottom))

                        g.FillRectangle(brsh, New RectangleF(pt1, New SizeF(barwidth, r.Bottom - pt1.Y)))

                        Dim sfsize As SizeF = g.MeasureString(FormatDateTime(dt.Rows(i).Item("datestamp").ToString, DateFormat.ShortDate), f)

                        ' The date is centered over the bar and drawn just above its top.
                        g.DrawString(FormatDateTime(dt.Rows(i).Item("datestamp").ToString, DateFormat.ShortDate), f, Brushes.Black, pt1.X + ((barwidth - sfsize.Width) / 2), pt1.Y - sfsize.Height + 2)
                    Next
                End If

            Else
                Dim hTotalCnt2 As Integer = dt.Rows.Count
                If hTotalCnt2 - 1 <= 0 Then
                    hSpace = 1
                Else
                    ' Dividing by count - 1 puts the first reading on the left edge and the last
                    ' on the right edge; 5 rows across 540 units are 135 apart.
                    hSpace = r.Width / (hTotalCnt2 - 1)
                End If
                ' Each pass draws the segment from row i to row ii. With one row nEndCount becomes
                ' 0 and ii equals i, so one zero-length segment draws the lone point. With no rows
                ' nEndCount ends at -1 and the loop does not run.
                nEndCount = hTotalCnt - 2
                If nEndCount < 0 Then
                    nEndCount += 1
                End If
                For i As Integer = 0 To nEndCount
                    Dim ii As Integer = i + 1
                    If hTotalCnt = 1 Then
                        ii = i
                    End If
                    ' Both ends of the segment are clamped and scaled the same way as the bars.
                    Dim diff As Decimal = Convert.ToDecimal(dt.Rows(i).Item("height")) - m_LowerRange

                    If diff < 0 Then
                        diff = 0
                    ElseIf diff > RangeSize Then
                        diff = r.Height
                    Else
                        diff = diff * r.Height / RangeSize
                    End If
                    Dim diff2 As Decimal = Convert.ToDecimal(dt.Rows(ii).Item("height")) - m_LowerRange
                    If diff2 < 0 Then
                        diff2 = 0
                    ElseIf diff2 > RangeSize Then
                        diff2 = r.Height
                    Else
                        diff2 = diff2 * r.Height / RangeSize
                    End If

                    'draw the line
                    Dim pt1 As New PointF(Convert.ToSingle(r.Left + i * hSpace), Convert.ToSingle(r.Bottom - diff))
                    Dim pt2 As New PointF(Convert.ToSingle(r.Left + ii * hSpace), Convert.ToSingle(r.Bottom - diff2))

                    g.DrawLine(p, pt1, pt2)

                    'draw the point
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pt1.X - 3, pt1.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pt2.X - 3, pt2.Y - 3), New SizeF(10, 10)))

                    'draw the height - the date is always printed right below it
                    If firsttime Then
                        Dim locationy As Decimal = pt1.Y - 18

                        ' If the next reading is higher, the label moves to 8 units below the
                        ' point instead of 18 above, so it stays off the rising line.
                        If (i + 1) < hTotalCnt AndAlso Convert.ToDecimal(dt.Rows(i).Item("height")) < Convert.ToDecimal(dt.Rows(ii).Item("height")) Then
                            locationy = pt1.Y + 8
                        End If

                        al.Add(New ChartDates(New HeightClass(0, Convert.ToDecimal(dt.Rows(i).Item("height")), Convert.ToDateTime(dt.Rows(i).Item("datestamp"), _ci)), New PointF(pt1.X - 4, Convert.ToSingle(locationy))))
                    End If

                    'create the height classes so they can decide how to default it

                    Dim hclass As New HeightClass(0, Convert.ToDecimal(dt.Rows(ii).Item("height")), Convert.ToDateTime(dt.Rows(ii).Item("datestamp"), _ci))

                    Dim sfsize As SizeF = g.MeasureString(hclass.CurrentDate.ToShortDateString, f)

                    'to the right (the evaluation next in the chain) is always the focus, so just print the labels to the right of those points
                    Dim locationy2 As Decimal = pt2.Y - 18

                    'first weigh to see if the next weight in the chain is more than this one so underline is never an anomaly
                    If (i + 2 < hTotalCnt AndAlso Convert.ToDecimal(dt.Rows(i + 1).Item("height")) < Convert.ToDecimal(dt.Rows(ii + 1).Item("height"))) Then
                        locationy2 = pt2.Y + 8
                    End If

                    Dim locationx As Decimal = pt2.X - 4
                    ' This pulls a label that would run past the frame back so it ends at the
                    ' right edge.
                    If Convert.ToSingle(locationx) + sfsize.Width > r.Right Then
                        locationx = r.Right - sfsize.Width
                    End If

                    al.Add(New ChartDates(New HeightClass(0, Convert.ToDecimal(dt.Rows(ii).Item("height")), Convert.ToDateTime(dt.Rows(ii).Item("datestamp"), _ci)), New PointF(Convert.ToSingle(locationx), Convert.ToSingle(locationy2))))

                    firsttime = False
                Next

                ' The labels are drawn only after all lines and dots, so they appear on top of
                ' them.
                For Each ch As ChartDates In al
                    g.DrawString(ch.Height.CurrentDate.ToShortDateString, f, Brushes.Black, ch.Point1)
                Next

            End If
            f.Dispose()
            p.Dispose()
            brsh.Dispose()
        Catch ex As Exception
            Dim efrm As New ErrorForm(ex, "Draw Height Chart")
            efrm.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        If loading Then Exit Sub
        DrawGraph(e.Graphics)
    End Sub

    Private Sub Height_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        'Add code here to move an control/form that anchors somewhere other than top left
        Button1.Top = Me.Height - 66
        Button1.Left = Me.Width - 94

        Button2.Top = Me.Height - 66
        Button2.Left = Me.Width - 174

        GroupBox1.Width = Me.Width - 22
        GroupBox1.Height = Me.Height - 82

        Button3.Top = Me.Height - 66

        chkBarGraph.Top = Me.Height - 59
        Label5.Top = Me.Height - 61
        Label6.Top = Me.Height - 61
        dtpStart.Top = Me.Height - 63
        dtpEnd.Top = Me.Height - 63

        Panel1.Invalidate()
    End Sub
    ''' <summary>
    ''' DrawGraph reads the backing fields, so changes to these range properties show on the next
    ''' repaint.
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
    Public Property GoalHeight() As Integer
        Get
            Return m_GoalHeight
        End Get
        Set(ByVal Value As Integer)
            m_GoalHeight = Value
        End Set
    End Property

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' This only forces a repaint with the current data; it does not query again.
        Panel1.Invalidate()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage


        ' The footer is centered on the full page width and placed 10 points below the margin
        ' bounds, before the chart is drawn in print mode.
        Dim f As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = e.MarginBounds

        Dim footer As String = "Printed on " & DateTime.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by GalsaLia!™ Software (www.heydocsoftware.example)"
        Dim sf As SizeF = e.Graphics.MeasureString(footer, f)
        e.Graphics.DrawString(footer, f, Brushes.Black, (e.PageBounds.Width - sf.Width) / 2, e.MarginBounds.Bottom + 10)
        f.Dispose()

        DrawGraph(e.Graphics, True)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            ' HasMorePages is never set, so the document prints as a single page.
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' Both pickers share this handler, so changing either one queries again and repaints.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        If chkBarGraph.Checked Then
            DrawBar = True
        Else
            DrawBar = False
        End If

        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Holds the reading that a line-chart label shows and the point where the label is drawn, so
    ''' all labels can be drawn after the lines.
    ''' </summary>
    Private Class ChartDates
        Dim m_height As HeightClass
        Dim m_point1 As PointF

        Public Sub New(ByVal heightInfo As HeightClass, ByVal pt1 As PointF)
            m_height = heightInfo
            m_point1 = pt1
        End Sub

        Public Overrides Function ToString() As String
            Return m_height.ToString
        End Function

        Public Property Height() As HeightClass
            Get
                Return m_height
            End Get
            Set(ByVal Value As HeightClass)
                m_height = Value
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

End Class
