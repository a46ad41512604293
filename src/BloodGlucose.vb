''' <summary>
''' A form that charts one user's blood glucose readings over a date range, either as a line graph
''' or as a bar chart, with a shaded target band, on screen and on paper. Load reads the user's
''' stored target bounds and chart mode from hdConfig, sets the controls and fills dt with readings.
''' Closing writes those three settings back and closes the database connection. The loading flag
''' stops the date pickers from requerying and Panel1 from painting while Load runs. Date changes
''' and Button3 refill dt through RefreshDataTable, while the target spinners and the bar checkbox
''' only update shared fields; each of these then invalidates Panel1, and its Paint handler and the
''' print handler both render through DrawGraph.
''' </summary>
Public Class BloodGlucose

    ''' <summary>
    ''' Holds the readings for the current range, sorted by datestamp; DrawGraph indexes its rows by
    ''' position, so a row's order is its place along the x axis.
    ''' </summary>
    Dim dt As DataTable
    Private db As New SysDB

    Dim m_StartDate As Date
    Dim m_EndDate As Date
    ''' <summary>
    ''' m_TargetS is the top of the target band (stored as 'targethigh') and m_TargetE is its bottom
    ''' (stored as 'targetlow').
    ''' </summary>
    Dim m_TargetS As Integer
    Dim m_TargetE As Integer
    ''' <summary>
    ''' True while Load runs, so the Paint handler and the date picker handlers skip their work when
    ''' Load sets the controls.
    ''' </summary>
    Dim loading As Boolean = False
    ''' <summary>
    ''' Every query and update filters on this value, so it should be assigned before the form
    ''' loads.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' Selects bar mode (True) or line mode (False); it is stored as 1 or 0 under 'barglucose'.
    ''' </summary>
    Dim DrawBar As Boolean = False

    Private Sub BloodGlucose_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Dim sql As String
            Dim i As Integer = 0

            ' The Boolean is turned into 0 or 1 so that it fits the integer val_int column.
            If DrawBar Then
                i = 1
            End If

            sql = "update hdConfig set val_int = '" & m_TargetS & "' where option = 'targethigh' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = '" & m_TargetE & "' where option = 'targetlow' and userid = " & UserID
            db.Execute(sql)

            sql = "update hdConfig set val_int = " & i & " where option = 'barglucose' and userid = " & UserID
            db.Execute(sql)

            ' Empties the cached readings before the connection is closed.
            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()

        Catch ex As Exception
            Dim oForm As New ErrorForm(ex, "Save Blood Glucose Chart")
            oForm.ShowDialog()
        End Try
    End Sub

    Private Sub BloodGlucose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            loading = True
            ' The default range runs from one month ago to now; it replaces any StartDate or
            ' EndDate assigned before Load.
            m_StartDate = DateTime.Now.AddMonths(-1)
            m_EndDate = DateTime.Now

            Dim sql As String

            sql = "select val_int from hdConfig where option = 'targethigh' and userid = " & UserID
            dr = db.GetReader(sql)
            ' Only the first row of each setting is read. If the row is missing, reading val_int
            ' throws, and the Catch closes the open reader before showing the error.
            dr.Read()

            m_TargetS = Convert.ToInt32(dr("val_int"))

            dr.Close()

            sql = "select val_int from hdConfig where option = 'targetlow' and userid = " & UserID
            dr = db.GetReader(sql)
            dr.Read()

            m_TargetE = Convert.ToInt32(dr("val_int"))

            dr.Close()
            sql = "select val_int from hdConfig where option = 'barglucose' and userid = " & UserID
            dr = db.GetReader(sql)
            dr.Read()

            ' Any nonzero stored value gives True, so it selects bar mode.
            DrawBar = Convert.ToBoolean(dr("val_int"))

            dr.Close()

            ' These assignments raise ValueChanged, but the handlers return at once because
            ' loading is still True.
            dtpStart.Value = m_StartDate
            dtpEnd.Value = m_EndDate

            ' udUpper is set first, so the stored lower value is checked against the stored upper
            ' value rather than the designer's udUpper of 130.
            udUpper.Value = m_TargetS
            udLower.Value = m_TargetE
            chkBarGraph.Checked = DrawBar

            ' Only the date part of each bound is written, in the invariant MM/dd/yyyy form
            ' between # delimiters. The start becomes midnight of its day, inclusive. The end is
            ' pushed to midnight of the next day and made exclusive, so readings at any time on
            ' the end day are kept.
            sql = "select * from hdBloodGlucose where userid = " & UserID & " and datestamp >= #" & _
                m_StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & m_EndDate.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"
            dt = db.GetDataTable(sql)

            loading = False

        Catch ex As Exception
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            Dim oForm As New ErrorForm(ex, "Load Blood Glucose Chart")
            oForm.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds dt with the same range query that Load uses; callers invalidate Panel1 afterwards
    ''' so that the new rows get drawn.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim sql As String
        sql = "select * from hdBloodGlucose where userid = " & UserID & " and datestamp >= #" & _
                m_StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & m_EndDate.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"
        dt = db.GetDataTable(sql)
    End Sub
    Private Sub DrawGraph(ByVal g As Graphics)
        ' Screen painting uses the layout without a title.
        DrawGraph(g, False)
    End Sub
    ''' <summary>
    ''' Lays out the plot rectangle r, draws the target band, the grid and the axis labels, then
    ''' plots dt as bars or as a joined line. When printing, the chart is three quarters of the
    ''' printable width, its height is three quarters of that width, and a title sits above it. A
    ''' clip width of 800 gives width 600, height 450, and r = (140, 200, 550, 410).
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        'parameters
        Try
            Dim xmarginv As Integer = 20
            Dim width As Integer = g.VisibleClipBounds.Width
            Dim height As Integer = g.VisibleClipBounds.Height

            Dim font As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim r As Rectangle
            If forprint Then

                Dim m_print As Integer = width
                Dim text As String = "Blood Glucose Chart"
                Dim font2 As New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                Dim size As SizeF = g.MeasureString(text, font2)

                width = ((width / 4) * 3)
                height = ((width * 3) / 4)

                r = New Rectangle(((m_print - width) / 2 + 40), 200, width - 50, height - 40)
                g.DrawString(text, font2, Brushes.Black, (m_print - size.Width) / 2, 100)
                font2.Dispose()
            Else
                ' On screen, the left and bottom margins leave room for the value labels and the
                ' date labels.
                r = New Rectangle(30, 20, width - 40, height - 50)

            End If

            ' The scale is fixed at 0 to 300 whatever the data holds, so every reading shares one
            ' axis.
            Dim maxvalue As Integer = 300
            Dim minvalue As Integer = 0
            Dim range As Integer = maxvalue - minvalue

            Dim BoxCount As Integer = 15

            ' With 300 split into 15 boxes, each gridline step is 20.
            Dim blockvalueRange As Decimal = range / BoxCount

            Dim seriesPen As New Pen(Color.Maroon, 4)
            Dim seriesBrush As New SolidBrush(Color.Maroon)

            Dim ShowTime As Boolean = True

            Dim targetbrush As Color = Color.FromArgb(60, 0, 255, 0)


            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' Draw in target levels
            Dim recTarget As New RectangleF(r.Left, r.Bottom - (m_TargetS / maxvalue * r.Height), r.Width, ((m_TargetS - m_TargetE) / maxvalue * r.Height))
            Dim targetFill As New SolidBrush(targetbrush)
            g.FillRectangle(targetFill, recTarget)
            targetFill.Dispose()
            ' draw main rect
            g.DrawRectangle(Pens.LightGray, r)

            ' draw lines
            For n As Integer = 1 To (BoxCount - 1)
                g.DrawLine(Pens.LightGray, r.Left, Convert.ToInt32(r.Top + (r.Height / BoxCount) * n), r.Right, Convert.ToInt32(r.Top + (r.Height / BoxCount) * n))
            Next

            Dim DrawRectWidth As Decimal
            ' Left Labels
            For x As Integer = 0 To BoxCount

                ' The labels run from 300 at the top down to 0 at the bottom, in steps of 20.
                Dim Label As Decimal = maxvalue - (x * blockvalueRange)

                If x = BoxCount Then Label = minvalue

                ' Labels go into the left margin, raised slightly so that they line up with their
                ' gridline.
                g.DrawString(Convert.ToInt32(Label), font, Brushes.Black, r.Left - 28, r.Top + (r.Height / BoxCount) * x - 5)

            Next
            ' Draw Data
            Dim xx As Integer
            If DrawBar = True Then
                ' In bar mode each reading gets an equal slot of r.Width / count. The bar width
                ' takes 4 pixels per gap out of the total. With a width of 500 and 4 readings,
                ' each slot is 125 and each bar is (500 - 20) / 4 = 120.
                Dim count As Integer = dt.Rows.Count
                If count <= 0 Then
                    DrawRectWidth = 1
                Else
                    DrawRectWidth = (r.Width / count)
                End If


                Dim lastIndex As Integer = count - 1

                If lastIndex < 0 Then lastIndex = 0

                If count > 0 Then
                    Dim bWidth As Decimal = ((r.Width - ((count + 1) * 4)) / count)

                    For n As Integer = 0 To lastIndex
                        ' Readings below the minimum draw no bar, and readings above 300 fill the
                        ' full height. Any other reading is scaled: 150 on a plot 400 pixels high
                        ' gives a bar 200 pixels tall.
                        Dim valueHeight As Decimal = Convert.ToInt32(dt.Rows(n).Item("glucoselevel")) - minvalue
                        If valueHeight < 0 Then
                            valueHeight = 0
                        ElseIf valueHeight > range Then
                            valueHeight = r.Height
                        Else
                            valueHeight = (valueHeight * r.Height) / range
                        End If

                        Dim p1 As New PointF(r.Left + (n * DrawRectWidth) + 2, r.Bottom - valueHeight)
                        Dim p2 As New PointF(r.Left + (n * DrawRectWidth) + bWidth, r.Bottom)


                        g.FillRectangle(seriesBrush, New RectangleF(p1, New SizeF(bWidth, r.Bottom - p1.Y)))
                        ' The short date is centered over its bar, just above the bar's top.
                        Dim date_string As SizeF = g.MeasureString(FormatDateTime(dt.Rows(n).Item("datestamp").ToString, DateFormat.ShortDate), font)
                        g.DrawString(FormatDateTime(dt.Rows(n).Item("datestamp").ToString, DateFormat.ShortDate), font, Brushes.Black, New PointF(p1.X + (Convert.ToSingle(bWidth) - date_string.Width) / 2, p1.Y - date_string.Height + 2))

                    Next n
                End If

            Else

                ' In line mode, count points are spread across count - 1 intervals, so the first
                ' and last points touch the edges. With 5 readings over 400 pixels, point n sits
                ' at Left + 100n.
                Dim count As Integer = dt.Rows.Count
                If (count - 1) <= 0 Then
                    DrawRectWidth = 1
                Else
                    DrawRectWidth = (r.Width / (count - 1))
                End If

                ' The loop draws one segment from row n to row n + 1, for n = 0 to count - 2. With
                ' one reading, lastIndex becomes 0 and xx stays 0, so a lone dot is drawn. With no
                ' readings, lastIndex becomes -1 and nothing is plotted.
                Dim lastIndex As Integer = count - 2

                If lastIndex < 0 Then lastIndex = lastIndex + 1

                For n As Integer = 0 To lastIndex
                    'draw lines between datapoints
                    xx = n + 1

                    If count = 1 Then
                        xx = n
                    End If

                    Dim valueHeight As Decimal = Convert.ToInt32(dt.Rows(n).Item("glucoselevel")) - minvalue
                    If valueHeight < 0 Then
                        valueHeight = 0
                    ElseIf valueHeight > range Then
                        valueHeight = r.Height
                    Else
                        valueHeight = (valueHeight * r.Height) / range
                    End If

                    Dim valueHeight2 As Decimal = Convert.ToInt32(dt.Rows(xx).Item("glucoselevel")) - minvalue
                    If valueHeight2 < 0 Then
                        valueHeight2 = 0
                    ElseIf valueHeight2 > range Then
                        valueHeight2 = r.Height
                    Else
                        valueHeight2 = (valueHeight2 * r.Height) / range
                    End If

                    Dim p1 As New PointF(r.Left + (n * DrawRectWidth), r.Bottom - valueHeight)
                    Dim p2 As New PointF(r.Left + (xx * DrawRectWidth), r.Bottom - valueHeight2)

                    g.DrawLine(seriesPen, p1, p2)
                    ' draw data points
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(p1.X - 3, p1.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(p2.X - 3, p2.Y - 3), New SizeF(10, 10)))

                    ' draw label
                    If ShowTime Then
                        Dim labelY As Decimal = p1.Y - 18
                        ' When the next reading is higher, the line leaves the point going up, so
                        ' the label moves below the point to keep it off the line.
                        If n + 1 < count AndAlso Convert.ToInt32(dt.Rows(n).Item("glucoselevel")) < Convert.ToInt32(dt.Rows(xx).Item("glucoselevel")) Then
                            labelY = p1.Y + 4
                        End If

                        g.DrawString(FormatDateTime(dt.Rows(n).Item("datestamp").ToString, DateFormat.ShortDate), font, Brushes.Black, p1.X - 4, Convert.ToSingle(labelY))
                    End If

                    Dim date_string2 As SizeF = g.MeasureString(FormatDateTime(dt.Rows(xx).Item("datestamp").ToString, DateFormat.ShortDate), font)
                    Dim labelY2 As Decimal = p2.Y - 18
                    ' The same placement rule is applied to p2, using the reading after it; n + 2
                    ' < count keeps row xx + 1 within dt.
                    If n + 2 < count AndAlso Convert.ToInt32(dt.Rows(xx).Item("glucoselevel")) < Convert.ToInt32(dt.Rows(xx + 1).Item("glucoselevel")) Then
                        labelY2 = p2.Y + 4
                    End If
                    Dim labelX2 As Decimal = p2.X - 4
                    ' A label that would run past the right edge is moved left so that it ends at
                    ' r.Right.
                    If (Convert.ToSingle(labelX2) + date_string2.Width) > r.Right Then
                        labelX2 = r.Right - date_string2.Width + 4
                    End If

                    g.DrawString(FormatDateTime(dt.Rows(xx).Item("datestamp").ToString, DateFormat.ShortDate), font, Brushes.Black, Convert.ToSingle(labelX2), Convert.ToSingle(labelY2))
                    ShowTime = False

                Next n

            End If

            font.Dispose()
            seriesPen.Dispose()
            seriesBrush.Dispose()

        Catch ex As Exception
            Dim oForm As New ErrorForm(ex, "Draw Blood Glucose Chart")
            oForm.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        ' Painting waits until Load has finished, because dt and the targets are only ready after
        ' that.
        If Not loading Then DrawGraph(e.Graphics)
    End Sub

    Private Sub BloodGlucose_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The controls keep fixed offsets from the bottom and right edges, and the invalidate
        ' redraws the chart at the new panel size.
        Button1.Top = Me.Height - 83   ' Close Button
        Button1.Left = Me.Width - 94
        Button2.Top = Me.Height - 83   ' Print Button
        Button2.Left = Me.Width - 174
        GroupBox1.Width = Me.Width - 22
        GroupBox1.Height = Me.Height - 99
        Label1.Top = Me.Height - 79
        Label2.Top = Me.Height - 79
        Label3.Top = Me.Height - 55
        Label4.Top = Me.Height - 55
        dtpStart.Top = Me.Height - 83
        dtpEnd.Top = Me.Height - 83
        udLower.Top = Me.Height - 59
        udUpper.Top = Me.Height - 59
        Button3.Top = Me.Height - 83
        chkBarGraph.Top = Me.Height - 57
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Setting the date here only stores it; it does not requery or move the date pickers.
    ''' </summary>
    Public Property StartDate() As Date
        Get
            Return m_StartDate
        End Get
        Set(ByVal Value As Date)
            m_StartDate = Value
        End Set
    End Property
    Public Property EndDate() As Date
        Get
            Return m_EndDate
        End Get
        Set(ByVal Value As Date)
            m_EndDate = Value
        End Set
    End Property

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim footerfont As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics = e.Graphics
        Dim mbounds As Rectangle = e.MarginBounds
        ' The footer is centered across the full page width and sits 10 units below the margin
        ' bounds, clear of the chart.
        Dim footertext As String = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by GalsaLia!™ Software (www.heydocsoftware.example)"

        Dim footersize As SizeF = e.Graphics.MeasureString(footertext, footerfont)
        e.Graphics.DrawString(footertext, footerfont, Brushes.Black, (e.PageBounds.Width - footersize.Width) / 2, e.MarginBounds.Bottom + 10)
        ' HasMorePages is never set, so the output is always one page.
        DrawGraph(e.Graphics, True)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The printer chosen in the dialog is copied to the document, and PrintPage does the
        ' drawing.
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged
        If loading Then Exit Sub
        m_StartDate = dtpStart.Value
        ' The start cannot pass the end. Setting dtpStart.Value raises this handler again, and
        ' that inner call then sees equal dates and refreshes.
        If m_StartDate > m_EndDate Then
            m_StartDate = m_EndDate
            dtpStart.Value = m_EndDate
        End If
        RefreshDataTable()

        Panel1.Invalidate()
    End Sub

    Private Sub dtpEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEnd.ValueChanged
        If loading Then Exit Sub
        m_EndDate = dtpEnd.Value
        ' The same rule applies here from the other side: the end is pulled back to the start.
        If m_EndDate < m_StartDate Then
            m_EndDate = m_StartDate
            dtpEnd.Value = m_StartDate
        End If
        RefreshDataTable()

        Panel1.Invalidate()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Requeries the unchanged range, so rows added since the last query appear.
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    Private Sub udLower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udLower.ValueChanged
        ' The lower target stays at least 1 below the upper. The corrected Value raises this
        ' handler again, and the second call then passes the check.
        If udLower.Value >= udUpper.Value Then
            udLower.Value = udUpper.Value - 1
        End If

        m_TargetE = Convert.ToInt32(udLower.Value)

        Panel1.Invalidate()
    End Sub

    Private Sub udUpper_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udUpper.ValueChanged

        ' The upper target stays at least 1 above the lower, in the same way as the check in
        ' udLower_ValueChanged.
        If udUpper.Value <= udLower.Value Then
            udUpper.Value = udLower.Value + 1
        End If

        m_TargetS = Convert.ToInt32(udUpper.Value)

        Panel1.Invalidate()
    End Sub

    Private Sub chkBarGraph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBarGraph.CheckedChanged
        ' Only the mode flag changes; the same rows in dt are redrawn. The flag is saved when the
        ' form closes.
        If chkBarGraph.Checked Then
            DrawBar = True
        Else
            DrawBar = False
        End If

        Panel1.Invalidate()
    End Sub

 End Class
