''' <summary>
''' Shows one user's fatigue levels over a date range as either bars or a red line with dots, on
''' screen and on paper. On load it reads the user's bar/line choice from hdConfig, inserting a
''' default row if none exists. It then fills a shared DataTable with hdFatigue rows between the two
''' date pickers. The panel's Paint handler and the print page handler both call DrawGraph, which
''' reads that table and the DrawBar flag. Changing a date refetches rows and repaints, toggling the
''' checkbox only repaints, and closing writes DrawBar back to hdConfig.
''' </summary>
Public Class FatigueChart

    ''' <summary>
    ''' Culture used to convert each datestamp value to a DateTime before it is formatted as a
    ''' label.
    ''' </summary>
    Private _ci As System.Globalization.CultureInfo
    Private dt As DataTable
    Private db As New SysDB
    ''' <summary>
    ''' Vertical scale: levels are clamped to m_LowerRange..m_UpperRange and split into
    ''' m_HorzSections bands, so with these defaults each gridline is one unit.
    ''' </summary>
    Private m_UpperRange As Integer = 10
    Private m_LowerRange As Integer = 0
    Private m_HorzSections As Integer = 10
    ''' <summary>
    ''' True while Load runs, so Panel1_Paint skips drawing until the table and pickers are set.
    ''' </summary>
    Private loading As Boolean = False
    ''' <summary>
    ''' Every query and update in this form filters or writes by this value, both at Load and again
    ''' at closing.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' Chooses bars (True) or line and dots (False); persisted in hdConfig as val_int 1 or 0.
    ''' </summary>
    Private DrawBar As Boolean = False

    Private Sub FatigueChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim strSQL As String
            Dim boolToInt As Integer = 0

            ' The flag is stored as an integer, 1 for bars and 0 for line.
            If DrawBar Then boolToInt = 1

            strSQL = "update hdConfig set val_int = " & boolToInt & " where option = 'barfatigue' and userid = " & UserID
            db.Execute(strSQL)
            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()
        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Save Fatigue Chart Info")
            err.ShowDialog()
        End Try
    End Sub

    Private Sub FatigueChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim reader As OleDb.OleDbDataReader
            Dim strSQL As String

            loading = True
            _ci = System.Globalization.CultureInfo.CurrentCulture

            strSQL = "select val_int from hdConfig where option = 'barfatigue' and userid = " & UserID
            reader = db.GetReader(strSQL)

            ' An existing row supplies the saved choice; otherwise a row with 0 (line mode) is
            ' added so the closing update has a row to change.
            If reader.Read Then
                DrawBar = System.Convert.ToBoolean(reader("val_int"))
            Else
                strSQL = "insert into hdConfig([userid], [option], [val_int]) values(" & UserID & ", 'barfatigue', 0)"
                db.Execute(strSQL)
            End If

            reader.Close()

            ' Loads rows for whatever the pickers hold now; assigning the pickers next raises
            ' their ValueChanged handler, which refetches for the month ending today.
            RefreshDataTable()

            dtpStart.Value = FormatDateTime(DateTime.Now.AddMonths(-1), DateFormat.ShortDate)
            dtpEnd.Value = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
            ' Showing the loaded preference; if this changes Checked, CheckedChanged sets DrawBar
            ' to the same value and repaints.
            chkBarGraph.Checked = DrawBar

            loading = False
        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Load Fatigue Chart Info")
            err.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Start date is inclusive from midnight and the end date gets one day added and is exclusive,
    ''' so the whole end day counts; e.g. 3/1 to 3/31 becomes datestamp &gt;= #03/01/yyyy# and &lt;
    ''' #04/01/yyyy#. Dates are written MM/dd/yyyy in the invariant culture whatever the UI culture,
    ''' and rows come back in time order, which the drawing relies on to go left to right.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim strSQL As String
        strSQL = "select * from hdFatigue where userid = " & UserID & " and datestamp >= #" & _
            dtpStart.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & _
            (dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture)) & "# order by datestamp"
        dt = db.GetDataTable(strSQL)
    End Sub

    ''' <summary>
    ''' Screen overload; sizes come from Panel1 rather than the print page.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Draws the frame, gridlines and scale labels, then bars or a line over the rows in dt; any
    ''' exception is shown in an ErrorForm rather than raised.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Try
            Dim font As Font
            Dim brushBar As SolidBrush
            Dim penLine As Pen
            Dim pageWidth As Integer
            Dim pageHeight As Integer
            Dim rec As Rectangle
            Dim maxvalue As Integer
            Dim minvalue As Integer
            Dim range As Integer
            Dim sections As Integer
            Dim countsize As Decimal
            Dim numrows As Integer
            Dim firstrow As Boolean
            Dim n As Integer
            Dim r As Integer
            Dim pointBegin As System.Drawing.PointF
            Dim pointEnd As System.Drawing.PointF
            Dim titlefont As Font
            Dim titlestring As String
            Dim s As SizeF
            Dim graphwidth As Integer
            Dim y As Decimal
            Dim y1 As Decimal
            Dim barwidth As Decimal
            Dim ystart As Decimal
            Dim datestr As SizeF
            Dim d0 As Decimal
            Dim d1 As Decimal
            Dim d2 As Decimal
            Dim daterow As Integer

            Dim leftmargin As Integer = 20

            ' Both sizes come from the panel's client area on screen and from the visible clip,
            ' the printable area, on paper.
            pageWidth = g.VisibleClipBounds.Width
            pageHeight = g.VisibleClipBounds.Height
            If Not forprint Then
                pageWidth = Panel1.ClientSize.Width
                pageHeight = Panel1.ClientSize.Height
            End If
            font = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            ' Print layout: the graph takes 3/4 of the printable width with a 4:3 shape, centred
            ' under a title at y=100. E.g. width 800 gives pageWidth 600 and pageHeight 450, so
            ' rec starts at x=150, y=200, 540 wide and 410 high.
            If forprint Then
                graphwidth = pageWidth
                titlestring = "Fatigue Level Chart"
                titlefont = New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                s = g.MeasureString(titlestring, titlefont)
                pageWidth = pageWidth / 4 * 3
                pageHeight = pageWidth * 3 / 4
                rec = New Rectangle((graphwidth - pageWidth) / 2 + 50, 200, pageWidth - 60, pageHeight - 40)
                g.DrawString(titlestring, titlefont, System.Drawing.Brushes.Black, (graphwidth - s.Width) / 2, 100)
            Else
                ' On screen, 50 px at the left holds the scale labels and 20 px at the top is left
                ' clear.
                rec = New Rectangle(50, 20, pageWidth - 60, pageHeight - 50)
            End If

            maxvalue = m_UpperRange
            minvalue = m_LowerRange
            range = maxvalue - minvalue
            sections = m_HorzSections
            ' Value covered by one band; 10 / 10 = 1 with the defaults.
            countsize = range / sections
            penLine = New Pen(Color.Red, 4)
            brushBar = New SolidBrush(Color.Red)
            firstrow = True
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            g.DrawRectangle(System.Drawing.Pens.LightGray, rec)

            'horizontal lines
            For n = 1 To sections - 1
                g.DrawLine(System.Drawing.Pens.LightGray, rec.Left, Convert.ToInt32(rec.Top + (rec.Height / sections * n)), rec.Right, Convert.ToInt32(rec.Top + (rec.Height / sections * n)))
            Next

            ' Scale labels run from the maximum at the top down to the minimum; the last one is
            ' set to minvalue directly so no rounding of countsize can shift it, and the -5 lifts
            ' the text to sit on its gridline.
            For n = 0 To sections
                d0 = maxvalue - (n * countsize)
                If n = sections Then d0 = minvalue
                g.DrawString(System.Convert.ToInt32(d0), font, System.Drawing.Brushes.Black, rec.Left - 48, ((rec.Top + (rec.Height / sections * n)) - 5))
            Next

            If DrawBar Then
                numrows = dt.Rows.Count
                If numrows <= 0 Then
                    barwidth = 1
                Else
                    ' Each row gets an equal horizontal slot of the graph width.
                    barwidth = rec.Width / numrows
                End If

                daterow = numrows - 1
                If daterow < 0 Then daterow = 0

                '-----------------------------------------------------------------------------------------
                'BAR GRAPH
                '-----------------------------------------------------------------------------------------
                If numrows > 0 Then
                    ' Bar width leaves a 4 px gap at each of the numrows + 1 slot boundaries; e.g.
                    ' width 540 with 5 rows gives (540 - 24) / 5 = 103.2 px bars in 108 px slots,
                    ' each starting 2 px into its slot.
                    ystart = (rec.Width - (numrows + 1) * 4) / numrows
                    For n = 0 To daterow
                        ' Bar height: level minus the minimum, clamped to 0..range, scaled to the
                        ' frame; e.g. level 7 with range 10 and height 410 gives 287 px, and
                        ' anything above range fills the full height.
                        d0 = Convert.ToInt32(dt.Rows(n)("fatiguelevel")) - minvalue
                        If d0 < 0 Then
                            d0 = 0
                        ElseIf d0 > range Then
                            d0 = rec.Height
                        Else
                            d0 = d0 * rec.Height / range
                        End If
                        pointBegin = New System.Drawing.PointF(rec.Left + (n * barwidth) + 2, rec.Bottom - d0)
                        pointEnd = New System.Drawing.PointF(rec.Left + (n * barwidth) + ystart, rec.Bottom)
                        g.FillRectangle(brushBar, New RectangleF(pointBegin, New SizeF(ystart, rec.Bottom - pointBegin.Y)))
                    Next

                    ' Dates are drawn in a second pass after every bar, so no bar is painted over
                    ' a label.
                    For n = 0 To daterow
                        d0 = Convert.ToInt32(dt.Rows(n)("fatiguelevel")) - minvalue
                        If d0 < 0 Then
                            d0 = 0
                        ElseIf d0 > range Then
                            d0 = rec.Height
                        Else
                            d0 = d0 * rec.Height / range
                        End If
                        pointBegin = New System.Drawing.PointF(rec.Left + (n * barwidth) + 2, rec.Bottom - d0)
                        pointEnd = New System.Drawing.PointF(rec.Left + (n * barwidth) + ystart, rec.Bottom)

                        datestr = g.MeasureString(Convert.ToDateTime(dt.Rows(n)("datestamp"), _ci).ToString("M/d/yyyy h:mm tt"), font)
                        ' Each date is centred over its bar and sits just above the bar's top.
                        g.DrawString(Convert.ToDateTime(dt.Rows(n)("datestamp"), _ci).ToString("M/d/yyyy h:mm tt"), font, System.Drawing.Brushes.Black, New System.Drawing.PointF(pointBegin.X + (Convert.ToSingle(ystart) - datestr.Width) / 2, pointBegin.Y - datestr.Height + 2))
                    Next
                End If
            Else
                '-----------------------------------------------------------------------------------------
                'LINES & DOTS
                '-----------------------------------------------------------------------------------------
                numrows = dt.Rows.Count
                ' Points are spread over numrows - 1 intervals, so the first sits on the left edge
                ' and the last on the right edge; with one row the width is 1 and the point stays
                ' at the left.
                If (numrows - 1) <= 0 Then
                    barwidth = 1
                Else
                    barwidth = rec.Width / (numrows - 1)
                End If

                ' Each pass joins row n to row n + 1, so the loop stops one row early. With one
                ' row it runs once with r = n, drawing a single dot; with no rows daterow is -1
                ' and nothing is drawn.
                daterow = numrows - 2
                If daterow < 0 Then daterow = daterow + 1

                For n = 0 To daterow
                    r = n + 1
                    If numrows = 1 Then r = n
                    ' Same clamp-and-scale mapping as the bars, applied to both ends of the
                    ' segment.
                    d1 = Convert.ToInt32(dt.Rows(n)("fatiguelevel")) - minvalue
                    If d1 < 0 Then
                        d1 = 0
                    ElseIf d1 > range Then
                        d1 = rec.Height
                    Else
                        d1 = d1 * rec.Height / range
                    End If

                    d2 = Convert.ToInt32(dt.Rows(r)("fatiguelevel")) - minvalue
                    If d2 < 0 Then
                        d2 = 0
                    ElseIf d2 > range Then
                        d2 = rec.Height
                    Else
                        d2 = d2 * rec.Height / range
                    End If

                    pointBegin = New System.Drawing.PointF(rec.Left + (n * barwidth), rec.Bottom - d1)
                    pointEnd = New System.Drawing.PointF(rec.Left + (r * barwidth), rec.Bottom - d2)
                    g.DrawLine(penLine, pointBegin, pointEnd)
                    ' Dots go on both ends of each segment, so interior points are filled twice.
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New System.Drawing.PointF(pointBegin.X - 3, pointBegin.Y - 3), New System.Drawing.SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New System.Drawing.PointF(pointEnd.X - 3, pointEnd.Y - 3), New System.Drawing.SizeF(10, 10)))
                Next

                ' Labels are drawn in a separate pass after all segments, so lines do not cross
                ' over text.
                For n = 0 To numrows - 1
                    r = n
                    If numrows = 1 Then r = n
                    d1 = Convert.ToInt32(dt.Rows(n)("fatiguelevel")) - minvalue
                    If d1 < 0 Then
                        d1 = 0
                    ElseIf d1 > range Then
                        d1 = rec.Height
                    Else
                        d1 = d1 * rec.Height / range
                    End If

                    d2 = Convert.ToInt32(dt.Rows(r)("fatiguelevel")) - minvalue
                    If d2 < 0 Then
                        d2 = 0
                    ElseIf d2 > range Then
                        d2 = rec.Height
                    Else
                        d2 = d2 * rec.Height / range
                    End If

                    pointBegin = New System.Drawing.PointF(rec.Left + (n * barwidth), rec.Bottom - d1)
                    pointEnd = New System.Drawing.PointF(rec.Left + (r * barwidth), rec.Bottom - d2)

                    '-----------------------------------------------------------------------------------------
                    'DRAW DATE
                    '-----------------------------------------------------------------------------------------
                    If firstrow Then
                        y = pointBegin.Y - 18
                        If (n + 1) < numrows Then
                            If (Convert.ToInt32(dt.Rows(r)("fatiguelevel")) < Convert.ToInt32(dt.Rows(r)("fatiguelevel"))) Then
                                y = pointBegin.Y + 4
                            End If
                        End If
                    End If

                    datestr = g.MeasureString(Convert.ToDateTime(dt.Rows(r)("datestamp"), _ci).ToString("M/d/yyyy h:mm tt"), font)
                    ' A label sits 18 px above its point, but moves 4 px below when the next point
                    ' is higher, keeping it off the rising segment.
                    y = pointEnd.Y - 18
                    If (r + 1) < numrows Then
                        If (Convert.ToInt32(dt.Rows(r)("fatiguelevel")) < Convert.ToInt32(dt.Rows(r + 1)("fatiguelevel"))) Then
                            y = pointEnd.Y + 4
                        End If
                    End If
                    ' Labels start 4 px left of their point and are pulled back left when they
                    ' would run past the frame's right edge, as happens for the last point, which
                    ' lies on rec.Right.
                    y1 = pointEnd.X - 4

                    If (Convert.ToSingle(y1) + datestr.Width) > rec.Right Then y1 = rec.Right - datestr.Width + 4

                    g.DrawString(Convert.ToDateTime(dt.Rows(r)("datestamp"), _ci).ToString("M/d/yyyy h:mm tt"), font, System.Drawing.Brushes.Black, Convert.ToSingle(y1), Convert.ToSingle(y))
                    firstrow = False
                Next
            End If
            ' Fonts, pens and brushes are created on every draw and released here.
            font.Dispose()
            penLine.Dispose()
            brushBar.Dispose()
            If titlefont IsNot Nothing Then titlefont.Dispose()
        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Draw Fatigue Level Chart")
            err.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Paint is ignored during Load, before dt and the pickers are ready.
        If Not (loading) Then DrawGraph(e.Graphics)
    End Sub

    ''' <summary>
    ''' Keeps the buttons, pickers and labels at fixed offsets from the bottom and right edges, then
    ''' repaints because the graph is sized from the panel.
    ''' </summary>
    Private Sub FatigueChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Button1.Top = Me.Height - 66
        Button1.Left = Me.Width - 94
        Button2.Top = Me.Height - 66
        Button2.Left = Me.Width - 174
        GroupBox1.Width = Me.Width - 22
        GroupBox1.Height = Me.Height - 80
        Button3.Top = Me.Height - 66
        chkBarGraph.Top = Me.Height - 64
        Label5.Top = Me.Height - 61
        Label6.Top = Me.Height - 61
        dtpStart.Top = Me.Height - 66
        dtpEnd.Top = Me.Height - 66
        Panel1.Invalidate()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Invalidate()
    End Sub


    ''' <summary>
    ''' Prints a footer line centred just below the bottom margin, then the graph in print layout on
    ''' the same page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim font As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics
        Dim rec As Rectangle
        Dim printstring As String
        Dim s As SizeF

        g = e.Graphics
        rec = e.MarginBounds

        printstring = "Printed on " & DateTime.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by GalsaLia!™ Software (www.heydocsoftware.example)"
        s = e.Graphics.MeasureString(printstring, font)
        e.Graphics.DrawString(printstring, font, System.Drawing.Brushes.Black, (e.PageBounds.Width - s.Width) / 2, e.MarginBounds.Bottom + 10)
        font.Dispose()
        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints only when the user confirms the dialog, using the printer chosen there.
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Both pickers share this handler; any change in either date refetches the rows before
    ''' repainting.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Changes only the drawing mode here; the choice is saved to hdConfig when the form closes.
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
