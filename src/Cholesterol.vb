''' <summary>
''' Shows one user's LDL and HDL readings over a date range, either as two line series or as paired
''' bars, on screen and on paper. Load reads the user's chart-style setting from hdConfig, adding a
''' default row if none exists, sets a one-year range ending now and fills dt through
''' RefreshDataTable. The date pickers, Button3 and the checkbox then refetch or just invalidate
''' Panel1, whose Paint handler calls DrawGraph while loading is false and dt exists. Printing
''' reuses DrawGraph with forprint set, and FormClosing writes the chart style back to hdConfig.
''' </summary>
Public Class Cholesterol
    ''' <summary>
    ''' Rows from hdCholesterol for the current range in datestamp order; DrawGraph reads their ldl,
    ''' hdl and datestamp columns. It stays Nothing until RefreshDataTable first runs.
    ''' </summary>
    Private dt As DataTable
    Private db As New SysDB
    Private m_StartDate As DateTime
    Private m_EndDate As DateTime
    ''' <summary>
    ''' True while Load runs; Panel1_Paint draws nothing while it is set.
    ''' </summary>
    Private loading As Boolean = False
    ''' <summary>
    ''' The caller sets this before the form loads; it is joined directly into the userid filter of
    ''' every query the form runs.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' True selects the bar chart and False the line chart; it is kept in hdConfig as val_int 1 or
    ''' 0 under option 'barchol'.
    ''' </summary>
    Private DrawBar As Boolean = False

    ''' <summary>
    ''' Saves the chart style into the row that Load reads, or inserts when it is missing, then
    ''' releases the data and closes the connection.
    ''' </summary>
    Private Sub Cholesterol_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim sql As String
        Dim val As Integer = 0
        ' Turns the Boolean into the 0/1 value that Load reads back through Convert.ToBoolean.
        If DrawBar Then val = 1
        sql = "update hdConfig set val_int = " & val & _
            " where [option] = 'barchol' and userid = " & UserID
        db.Execute(sql)
        ' dt is still Nothing if Load failed before RefreshDataTable ran.
        If dt IsNot Nothing Then dt.Clear()
        db.CloseConnection()
    End Sub

    Private Sub Cholesterol_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Set first so that no paint during setup draws from half-set state.
            loading = True
            Dim sql As String
            sql = "select val_int from hdConfig where [option] = 'barchol' and userid = " & UserID
            Dim rs As OleDb.OleDbDataReader = db.GetReader(sql)
            If rs.Read Then
                ' Any nonzero val_int reads back as True, so the form opens in bar mode.
                DrawBar = Convert.ToBoolean(rs("val_int"))
            Else
                ' First use for this user: the row is created with 0 so FormClosing's update has a
                ' row to change, and the chart opens as lines.
                db.Execute("insert into hdConfig([option], val_int, userid) values('barchol', 0, " & UserID & ")")
                DrawBar = 0
            End If
            rs.Close()

            ' The default range covers the past year up to now.
            m_StartDate = Date.Now.AddYears(-1)
            m_EndDate = Date.Now
            ' Both fields are set before the pickers because setting a picker can raise its
            ' ValueChanged handler, which checks the new value against the other field and
            ' refetches.
            dtpStart.Value = m_StartDate
            dtpEnd.Value = m_EndDate
            chkBarGraph.Checked = DrawBar
            ' Called directly so dt is filled even when the pickers raise no change event.
            RefreshDataTable()
            loading = False
        Catch ex As Exception
            ' Cleared on failure as well, so later paints are not blocked; Paint still skips
            ' drawing while dt is Nothing.
            loading = False
            Dim frmErr As New ErrorForm(ex, "Load Cholesterol Chart")
            frmErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The dates become # literals written in invariant MM/dd/yyyy, so the query text does not
    ''' depend on the user's locale. The time part is dropped and the upper bound is the day after
    ''' m_EndDate, exclusive: an end of the 10th at 15:30 gives datestamp &lt; the 11th, which keeps
    ''' every reading on the 10th. The start bound is midnight of the start day.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim sql As String
        sql = "select * from hdCholesterol where userid = " & UserID & " and datestamp >= #" & _
            m_StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & _
            m_EndDate.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & _
            "# order by datestamp"
        dt = db.GetDataTable(sql)
    End Sub

    Private Sub DrawGraph(ByVal g As Graphics)
        ' The screen form; the panel's client size sets the layout.
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Lays out the plot rectangle, shades the target bands, draws the grid and the value scale,
    ''' then draws one of the two chart styles from dt.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Try
            Dim topMargin As Integer = 20
            ' On the printer path these are the page's visible bounds; on screen they are replaced
            ' below by Panel1's client size.
            Dim sizeX As Integer = g.VisibleClipBounds.Width
            Dim sizeY As Integer = g.VisibleClipBounds.Height
            If Not forprint Then
                sizeX = Panel1.ClientSize.Width
                sizeY = Panel1.ClientSize.Height
            End If
            Dim gFont As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim graphRec As Rectangle

            If forprint Then
                Dim w As Integer = sizeX
                Dim label As String = "Lipid Chart"
                Dim labelFont As Font
                labelFont = New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                Dim emsize As SizeF = g.MeasureString(label, labelFont)
                ' Print layout uses a chart three quarters of the page width, with a height three
                ' quarters of that. For a width of 800 this gives sizeX 600 and sizeY 450, and
                ' graphRec starts at x 140, 200 down, size 550 by 410, below the title drawn at y
                ' 100.
                sizeX = sizeX / 4 * 3
                sizeY = sizeX * 3 / 4
                graphRec = New Rectangle((w - sizeX) / 2 + 40, 200, sizeX - 50, sizeY - 40)
                g.DrawString(label, labelFont, Brushes.Black, (w - emsize.Width) / 2, 100)
                labelFont.Dispose()
            Else
                ' The left 30 pixels hold the value labels; the rest keeps small margins.
                graphRec = New Rectangle(30, 20, sizeX - 40, sizeY - 50)
            End If

            ' The vertical scale is fixed from 0 to 500 in 20 divisions, whatever the data holds.
            Dim valA As Integer = 500
            Dim valB As Integer = 0
            Dim maxRange As Integer = valA - valB
            Dim maxY As Integer = 20
            ' 500 / 20 = 25 units between grid lines and labels.
            Dim vStep As Decimal = maxRange / maxY

            Dim brMaxRed As New SolidBrush(Color.Maroon)
            Dim brMaxBlue As New SolidBrush(Color.Blue)
            Dim maxPen As New Pen(Color.Maroon, 4)
            Dim minPen As New Pen(Color.Blue, 4)
            Dim boundPen As New Pen(Color.DarkGreen, 4)
            ' Alpha 60 keeps the bands translucent, so the grid stays visible through them.
            Dim brGreen As Color = Color.FromArgb(60, 0, 255, 0)
            Dim brYellow As Color = Color.FromArgb(60, 225, 225, 0)
            Dim drawLabel As Boolean = True

            Dim i As Integer
            Dim vTop As Decimal
            Dim sampleCount As Integer
            Dim iIndex As Integer
            Dim sampleRange As Decimal
            Dim stratSize As Decimal
            Dim startLoc As Integer

            Dim amt1 As Decimal
            Dim amt2 As Decimal
            Dim ldlStart As Decimal
            Dim ldlEnd As Decimal
            Dim hdlStart As Decimal
            Dim hdlEnd As Decimal
            Dim dateString As SizeF
            Dim dateSize As SizeF
            Dim offsetDate As Decimal
            Dim labelLocation As Decimal
            Dim point1 As PointF
            Dim point2 As PointF
            Dim point3 As PointF
            Dim point4 As PointF

            'shade the target ranges
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            ' Both bands are placed in value units: green spans 100 to 140 and yellow spans 40 to
            ' 100. With a height of 400, green runs from 80 to 112 pixels above the bottom.
            Dim greenRec As New RectangleF(graphRec.Left, graphRec.Bottom - 140 / valA * graphRec.Height, graphRec.Width, 40 / valA * graphRec.Height)
            Dim yellowRec As New RectangleF(graphRec.Left, graphRec.Bottom - 100 / valA * graphRec.Height, graphRec.Width, 60 / valA * graphRec.Height)
            Using yellowBrush As New SolidBrush(brYellow)
                g.FillRectangle(yellowBrush, yellowRec)
            End Using
            Using greenBrush As New SolidBrush(brGreen)
                g.FillRectangle(greenBrush, greenRec)
            End Using
            g.DrawRectangle(Pens.LightGray, graphRec)

            'draw the grid lines
            For i = 1 To maxY - 1
                ' Draws the 19 interior lines; the outer border comes from the DrawRectangle
                ' above.
                g.DrawLine(Pens.LightGray, graphRec.Left, Convert.ToInt32(graphRec.Top + graphRec.Height / maxY * i), graphRec.Right, Convert.ToInt32(graphRec.Top + graphRec.Height / maxY * i))
            Next

            'draw the value labels
            For i = 0 To maxY
                ' Labels run from 500 at the top down to 0. The last one is forced to valB, and
                ' the -5 lifts each label to sit roughly on its line.
                vTop = valA - (i * vStep)
                If i = maxY Then vTop = valB
                g.DrawString(CStr(Convert.ToInt32(vTop)), gFont, Brushes.Black, graphRec.Left - 28, graphRec.Top + graphRec.Height / maxY * i - 5)
            Next

            If DrawBar Then

                ' Bar mode gives each reading an equal slot of graphRec.Width / count. An empty
                ' table falls back to 1, and the sampleCount check below then skips drawing.
                sampleCount = dt.Rows.Count
                If sampleCount > 0 Then
                    sampleRange = graphRec.Width / sampleCount
                Else
                    sampleRange = 1
                End If

                iIndex = sampleCount - 1
                If iIndex < 0 Then iIndex = 0

                'print the Chart
                If sampleCount > 0 Then
                    'calculate the width of each bar
                    stratSize = (graphRec.Width - ((sampleCount + 1) * 4)) / sampleCount

                    For i = 0 To iIndex
                        'y-location is only based on the amount of cholesterol
                        amt1 = Convert.ToInt32(dt.Rows(i).Item("ldl")) - valB
                        amt2 = Convert.ToInt32(dt.Rows(i).Item("hdl")) - valB

                        ' Values below 0 are pinned to the baseline and values above 500 to the
                        ' top. Otherwise the value is scaled: LDL 130 on a height of 400 gives 104
                        ' pixels.
                        If amt1 < 0 Then
                            amt1 = 0
                        ElseIf amt1 > maxRange Then
                            amt1 = graphRec.Height
                        Else
                            amt1 = (amt1 * graphRec.Height) / maxRange
                        End If

                        If amt2 < 0 Then
                            amt2 = 0
                        ElseIf amt2 > maxRange Then
                            amt2 = graphRec.Height
                        Else
                            amt2 = (amt2 * graphRec.Height) / maxRange
                        End If

                        ' LDL starts 2 pixels into the slot, and HDL starts half a pair further
                        ' right, so the two bars sit side by side.
                        point1 = New PointF(graphRec.Left + (i * sampleRange) + 2, graphRec.Bottom - amt1)
                        point2 = New PointF(graphRec.Left + (i * sampleRange) + stratSize / 2, graphRec.Bottom)
                        point3 = New PointF(graphRec.Left + (i * sampleRange) + 2 + stratSize / 2, graphRec.Bottom - amt2)
                        point4 = New PointF(graphRec.Left + (i * sampleRange) + stratSize, graphRec.Bottom)

                        ' The bar height is the distance from its top point down to the baseline.
                        g.FillRectangle(brMaxRed, New RectangleF(point1, New SizeF(stratSize / 2, graphRec.Bottom - point1.Y)))

                        g.FillRectangle(brMaxBlue, New RectangleF(point3, New SizeF(stratSize / 2, graphRec.Bottom - point3.Y)))

                        'draw the date
                        dateString = g.MeasureString(FormatDateTime(CDate(dt.Rows(i).Item("datestamp").ToString), DateFormat.ShortDate), gFont)

                        g.DrawString(FormatDateTime(CDate(dt.Rows(i).Item("datestamp").ToString), DateFormat.ShortDate), gFont, Brushes.Black, _
                                     New PointF(point1.X + (CSng(stratSize) - dateString.Width) / 2, point1.Y - dateString.Height + 2))

                    Next
                End If

            Else
                'ok let see if we have enough data to work with
                sampleCount = dt.Rows.Count

                If sampleCount - 1 > 0 Then
                    sampleRange = graphRec.Width / (sampleCount - 1)
                Else
                    sampleRange = 1
                End If

                ' With one reading, iIndex goes from -1 back to 0, and startLoc = i turns the
                ' single pass into a dot at the left edge. With none, iIndex ends at -1 and both
                ' loops are skipped.
                iIndex = sampleCount - 2
                If iIndex < 0 Then iIndex = iIndex + 1

                'print the Chart
                For i = 0 To iIndex
                    startLoc = i + 1
                    'lets just double check the sampleCount

                    If sampleCount = 1 Then startLoc = i

                    'find the amount
                    ldlStart = Convert.ToInt32(dt.Rows(i).Item("ldl")) - valB
                    ' Uses the same clamping and scaling as the bar path.
                    If ldlStart < 0 Then
                        ldlStart = 0
                    ElseIf ldlStart > maxRange Then
                        ldlStart = graphRec.Height
                    Else
                        ldlStart = (ldlStart * graphRec.Height) / maxRange
                    End If

                    ldlEnd = Convert.ToInt32(dt.Rows(startLoc).Item("ldl")) - valB
                    If ldlEnd < 0 Then
                        ldlEnd = 0
                    ElseIf ldlEnd > maxRange Then
                        ldlEnd = graphRec.Height
                    Else
                        ldlEnd = (ldlEnd * graphRec.Height) / maxRange
                    End If

                    ' Create start and end points.
                    point1 = New PointF(graphRec.Left + (i * sampleRange), graphRec.Bottom - ldlStart)
                    point2 = New PointF(graphRec.Left + (startLoc * sampleRange), graphRec.Bottom - ldlEnd)

                    ' Draw a line between the points.
                    g.DrawLine(maxPen, point1, point2)

                    ' Each end of a segment gets a marker; inner points are painted twice, once by
                    ' each segment that meets there.
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(point1.X - 3, point1.Y - 3), _
                                                                       New SizeF(10, 10)))

                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(point2.X - 3, point2.Y - 3), _
                                                         New SizeF(10, 10)))

                    ' Only the first pass labels its start point. Every later date is drawn as the
                    ' end point of the segment before it, so each reading is labelled once.
                    If drawLabel Then
                        ' The label sits above the point by default. When the next reading is
                        ' higher, the line climbs from here, so the label moves below the point to
                        ' stay clear of the line.
                        offsetDate = point1.Y - 18
                        'if there are at least predecessors after us
                        If (i + 1) < sampleCount Then
                            If Convert.ToInt32(dt.Rows(i).Item("ldl")) < Convert.ToInt32(dt.Rows(startLoc).Item("ldl")) Then _
                            offsetDate = point1.Y + 4
                        End If

                        g.DrawString(FormatDateTime(CDate(dt.Rows(i).Item("datestamp").ToString), DateFormat.ShortDate), gFont, Brushes.Black, point1.X - 4, CType(offsetDate, Single))

                    End If

                    'where should i draw the date?
                    dateSize = g.MeasureString(FormatDateTime(CDate(dt.Rows(startLoc).Item("datestamp").ToString), DateFormat.ShortDate), gFont)

                    ' Applies the same above-or-below rule to the end point, judged against the
                    ' reading after it. The i+2 test makes sure that row exists.
                    offsetDate = point2.Y - 18
                    'if there are at least predecessors after us
                    If (i + 2) < sampleCount Then
                        If Convert.ToInt32(dt.Rows(startLoc).Item("ldl")) < Convert.ToInt32(dt.Rows(startLoc + 1).Item("ldl")) Then _
                           offsetDate = point2.Y + 4
                    End If

                    ' Shifts labels near the right edge left, so the last date stays inside the
                    ' plot.
                    labelLocation = point2.X - 4
                    'if there's too much room all we need to do is this
                    If CType(labelLocation, Single) + dateSize.Width > graphRec.Right Then
                        labelLocation = graphRec.Right - dateSize.Width + 4
                    End If

                    g.DrawString(FormatDateTime(CDate(dt.Rows(startLoc).Item("datestamp").ToString), DateFormat.ShortDate), gFont, Brushes.Black, CType(labelLocation, Single), CType(offsetDate, Single))

                    'OK time to work on the values
                    drawLabel = False
                Next

                ' The HDL pass repeats the LDL geometry with the blue pen. It draws no dates
                ' because the LDL pass already placed them.
                For i = 0 To iIndex

                    startLoc = i + 1

                    'lets just double check the sampleCount

                    If sampleCount = 1 Then startLoc = i
                    'find the amount
                    hdlStart = Convert.ToInt32(dt.Rows(i).Item("hdl")) - valB
                    If hdlStart < 0 Then
                        hdlStart = 0
                    ElseIf hdlStart > maxRange Then
                        hdlStart = graphRec.Height
                    Else
                        hdlStart = (hdlStart * graphRec.Height) / maxRange
                    End If

                    hdlEnd = Convert.ToInt32(dt.Rows(startLoc).Item("hdl")) - valB
                    If hdlEnd < 0 Then
                        hdlEnd = 0
                    ElseIf hdlEnd > maxRange Then
                        hdlEnd = graphRec.Height
                    Else
                        hdlEnd = (hdlEnd * graphRec.Height) / maxRange
                    End If

                    ' Create start and end points.
                    point1 = New PointF(graphRec.Left + (i * sampleRange), graphRec.Bottom - hdlStart)
                    point2 = New PointF(graphRec.Left + (startLoc * sampleRange), graphRec.Bottom - hdlEnd)

                    ' Draw a line between the points.
                    g.DrawLine(minPen, point1, point2)

                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(point1.X - 3, point1.Y - 3), _
                                                                       New SizeF(10, 10)))

                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(point2.X - 3, point2.Y - 3), _
                                                         New SizeF(10, 10)))

                Next

            End If
            ' Frees the drawing objects made in this call.
            gFont.Dispose()
            brMaxRed.Dispose()
            brMaxBlue.Dispose()
            maxPen.Dispose()
            minPen.Dispose()
            boundPen.Dispose()
        Catch ex As Exception
            Dim frmErr As New ErrorForm(ex, "Draw Cholesterol Chart")
            frmErr.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Drawing uses the panel's client size, so the chart scales with the panel.
        If Not loading AndAlso dt IsNot Nothing Then DrawGraph(e.Graphics)
    End Sub

    ''' <summary>
    ''' The bottom controls keep fixed offsets from the form's bottom and right edges. Panel1 is
    ''' invalidated because DrawGraph sizes the chart to its client area.
    ''' </summary>
    Private Sub Cholesterol_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Button1.Top = Me.Height - 63
        Button1.Left = Me.Width - 94
        Button2.Top = Me.Height - 63
        Button2.Left = Me.Width - 174
        GroupBox1.Width = Me.Width - 22
        GroupBox1.Height = Me.Height - 79
        Label1.Top = Me.Height - 59
        Label2.Top = Me.Height - 59
        Label3.Top = Me.Height - 61
        Label4.Top = Me.Height - 61
        dtpStart.Top = Me.Height - 63
        dtpEnd.Top = Me.Height - 63
        Button3.Top = Me.Height - 63
        chkBarGraph.Top = Me.Height - 61
        Panel1.Invalidate()
    End Sub

    Public Property StartDate() As System.DateTime
        Get
            ' Load replaces both fields with its one-year default. Setting this property does not
            ' move the picker or refetch the data.
            Return Me.m_StartDate
        End Get
        Set(ByVal value As System.DateTime)
            Me.m_StartDate = value
        End Set
    End Property

    Public Property EndDate() As System.DateTime
        Get
            Return Me.m_EndDate
        End Get
        Set(ByVal value As System.DateTime)
            Me.m_EndDate = value
        End Set
    End Property


#Region " Printing "

    ''' <summary>
    ''' Prints a footer with the print time, centred 10 points below the bottom margin, then draws
    ''' the chart on the same page in print layout.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim printFont As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics = e.Graphics
        Dim m As Rectangle = e.MarginBounds
        'set the string to use as the footer
        Dim printHeader As String = "Printed on " & Date.Now.ToShortDateString() & " at " & _
            Date.Now.ToShortTimeString() & " by Sample Vendor (www.sample-vendor.example)"

        'Determine where on the page the string should start printing
        'get a sizefloat from the MeasureString function
        Dim emSize As SizeF = e.Graphics.MeasureString(printHeader, printFont)

        'draw the footer
        e.Graphics.DrawString(printHeader, printFont, Brushes.Black, (e.PageBounds.Width - emSize.Width) / 2, e.MarginBounds.Bottom + 10)
        printFont.Dispose()

        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Printing runs only when the dialog is confirmed, using the printer chosen there.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

#End Region

    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged
        ' The start may not pass the end. Writing the clamped value back to the picker raises this
        ' handler again; that second run finds the pair valid and refetches too.
        m_StartDate = dtpStart.Value
        If m_StartDate > m_EndDate Then
            m_StartDate = m_EndDate
            dtpStart.Value = m_EndDate
        End If
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    Private Sub dtpEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEnd.ValueChanged
        ' Mirrors the start handler: the end may not fall before the start.
        m_EndDate = dtpEnd.Value
        If m_EndDate < m_StartDate Then
            m_EndDate = m_StartDate
            dtpEnd.Value = m_StartDate
        End If
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Refetches without changing the range, so rows added since the last query are shown.
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        ' Only the mode changes, since both chart styles draw from the same dt. The choice is
        ' written to hdConfig when the form closes.
        If chkBarGraph.Checked Then
            DrawBar = True
        Else
            DrawBar = False
        End If
        Panel1.Invalidate()
    End Sub

End Class
