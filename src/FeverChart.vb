''' <summary>
''' Shows one user's temperature readings from hdFever as a line or bar chart on Panel1, and can
''' print the same chart. Load reads two per-user settings from hdConfig: the number of horizontal
''' sections and whether to draw bars. It then fills dt for the picked date range, and FormClosing
''' writes both settings back. Control handlers change shared fields such as m_HorzSections, DrawBar
''' and dt, then invalidate Panel1 so that Paint calls DrawGraph. The loading flag keeps Paint and
''' the section spinner idle while Load is still setting up dt and the controls.
''' </summary>
Public Class FeverChart

    ''' <summary>
    ''' Readings for the current date range in datestamp order, replaced by RefreshDataTable and
    ''' read row by row in DrawGraph.
    ''' </summary>
    Dim dt As DataTable
    Dim db As New SysDB
    ''' <summary>
    ''' The vertical axis always runs from 92 to 108 degrees, so every scaling divides by a range of
    ''' 16.
    ''' </summary>
    Dim m_UpperRange As Integer = 108
    Dim m_LowerRange As Integer = 92
    ''' <summary>
    ''' Number of horizontal bands on the chart; with the range of 16 and 4 sections, each label
    ''' step is 4 degrees.
    ''' </summary>
    Dim m_HorzSections As Integer
    ''' <summary>
    ''' Level of the orange goal line, drawn only when it lies between the lower and upper range.
    ''' </summary>
    Dim m_GoalFever As Decimal = 98.6D
    Dim loading As Boolean = False
    ''' <summary>
    ''' Concatenated into every hdConfig and hdFever query, so it must be set before the form loads.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' True draws one bar per reading, False draws a connected line; stored in hdConfig as 1 or 0.
    ''' </summary>
    Dim DrawBar As Boolean = False

    ''' <summary>
    ''' Saves the section count and chart type for this user, then clears dt and closes the database
    ''' connection; any failure is shown in ErrorForm and the form still closes.
    ''' </summary>
    Private Sub Fever_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Try
            Dim qy As String
            Dim tmp As Integer = 0

            If DrawBar = True Then tmp = 1

            qy = "update hdConfig set val_int = " & m_HorzSections & _
                " where option = 'feversections' and userid = " & UserID
            db.Execute(qy)

            qy = "update hdConfig set val_int = " & tmp & _
                " where option = 'barfever' and userid = " & UserID
            db.Execute(qy)

            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()

        Catch ex As Exception

            Dim msgError As New ErrorForm(ex, "Save Fever Chart Info")
            msgError.ShowDialog()

        End Try

    End Sub

    ''' <summary>
    ''' Each settings query uses only the first row returned; Convert.ToBoolean treats any nonzero
    ''' val_int as bar mode.
    ''' </summary>
    Private Sub FeverChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim rd As OleDb.OleDbDataReader = Nothing, qy As String

        Try
            loading = True

            qy = "select val_int from hdConfig where option = 'feversections' and userid = " & UserID
            rd = db.GetReader(qy)
            rd.Read()

            m_HorzSections = Convert.ToInt32(rd.Item("val_int"))
            rd.Close()

            qy = "select val_int from hdConfig where option = 'barfever' and userid = " & UserID
            rd = db.GetReader(qy)
            rd.Read()

            DrawBar = Convert.ToBoolean(rd.Item("val_int"))

            rd.Close()

            ' Setting the date pickers below raises dtpStart_ValueChanged whenever a value
            ' changes, and that handler queries dt again with the new range.
            RefreshDataTable()

            udSections.Value = m_HorzSections
            ' The short-date round trip strips the time, so the range starts at midnight five days
            ' ago and covers six calendar days including today.
            dtpStart.Value = CDate(FormatDateTime(Now.AddDays(-5), DateFormat.ShortDate))
            dtpEnd.Value = CDate(FormatDateTime(Now, DateFormat.ShortDate))

            chkBarGraph.Checked = DrawBar

            loading = False

        Catch ex As Exception

            Dim msgError As New ErrorForm(ex, "Load Fever Chart Info")
            msgError.ShowDialog()

        Finally
            ' Closes a reader left open when an exception skipped its Close call.
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Date literals are written in invariant yyyy-MM-dd inside # marks so the user's locale cannot
    ''' change the query; the ordering matters because DrawGraph plots rows left to right in row
    ''' order.
    ''' </summary>
    Private Sub RefreshDataTable()
        Dim qy As String
        ' Using "before the day after the end date" keeps every reading from the whole end day; an
        ' end date of March 10 queries datestamp before March 11.
        qy = "select * from hdFever where userid = " & UserID & " and datestamp >= #" & _
            dtpStart.Value.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & _
            dtpEnd.Value.AddDays(1).ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"

        dt = db.GetDataTable(qy)
    End Sub

    ''' <summary>
    ''' Screen drawing, sized to Panel1.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Lays out the plot rectangle r, draws the grid and degree labels, then either bars or a line,
    ''' then the goal line. A reading maps to pixels above r.Bottom as (fever - 92) * r.Height / 16;
    ''' for example, 100 degrees with a height of 320 is 160 px up.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)

        Dim sections As Integer
        Dim ctr As Integer
        Dim j As Integer   'Helper counter
        Dim row As Integer
        Dim r As Rectangle   'Client rectangle of control
        Dim h As Integer
        Dim w As Integer
        Dim UpperRange As Integer
        Dim LowerRange As Integer
        Dim range As Integer
        Dim horzUnits As Decimal
        Dim font As Font = Nothing
        Dim pen As Pen = Nothing
        Dim fill As SolidBrush = Nothing
        Dim showDates As Boolean
        Dim pt1 As PointF, pt2 As PointF
        Dim fever As Decimal
        Dim fever2 As Decimal
        Dim col_width As Decimal
        Dim col_widthi As Integer
        Dim rowdex As Integer
        Dim answery As Decimal, answery2 As Decimal

        Try
            Dim topofsect As Decimal

            ' Printing uses the page's clip bounds, while the screen uses the panel's client size.
            w = CInt(g.VisibleClipBounds.Width)
            h = CInt(g.VisibleClipBounds.Height)
            If Not forprint Then
                w = Panel1.ClientSize.Width
                h = Panel1.ClientSize.Height
            End If

            font = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            If forprint = True Then
                Dim pagewidth As Integer, tmpsize As SizeF, title As String
                Dim ft As Font

                pagewidth = w
                title = "Fever Chart"

                ft = New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)

                tmpsize = g.MeasureString(title, ft)
                ' The print chart takes three quarters of the page width at a 4:3 ratio; a page
                ' 800 wide gives w 600 and h 450, so r starts at (150, 200) and measures 540 by
                ' 410.
                w = CInt(w / 4 * 3)
                h = CInt(w * 3 / 4)

                r = New Rectangle(CInt((pagewidth - w) / 2 + 50), 200, w - 60, h - 40)
                g.DrawString(title, ft, Brushes.Black, (pagewidth - tmpsize.Width) / 2, 100)
                ft.Dispose()
            Else
                ' The 50 px left margin leaves room for the degree labels drawn at r.Left - 48.
                r = New Rectangle(50, 20, w - 60, h - 50)
            End If

            UpperRange = m_UpperRange
            LowerRange = m_LowerRange
            range = UpperRange - LowerRange
            sections = m_HorzSections

            'CONVERT to Pixels
            'From here on...we only care about units and pixels

            horzUnits = CDec(range / sections)

            pen = New Pen(Color.Red, 4)
            fill = New SolidBrush(Color.Red)

            showDates = True

            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            g.DrawRectangle(Pens.LightGray, r)

            ' Only the inner lines are drawn, because the border rectangle already marks the top
            ' and bottom edges.
            For ctr = 1 To sections - 1
                g.DrawLine(Pens.LightGray, _
                    r.Left, _
                    CInt(r.Top + r.Height / sections * ctr), _
                    r.Right, _
                    CInt(r.Top + r.Height / sections * ctr))

            Next

            ' Draws sections + 1 labels, and the last one is pinned to LowerRange; with 3 sections
            ' the labels are 108, 103, 97 and 92 after CInt rounding.
            For ctr = 0 To sections
                topofsect = UpperRange - ctr * horzUnits

                If ctr = sections Then topofsect = LowerRange

                g.DrawString(CInt(topofsect) & "º", font, Brushes.Black, _
                CSng(r.Left - 48), _
                CSng(r.Top + r.Height / sections * ctr - 5))

            Next

            If DrawBar = True Then
                row = dt.Rows.Count

                If row <= 0 Then
                    col_width = 1
                Else
                    col_width = CDec(r.Width / row)
                End If

                rowdex = row - 1
                If rowdex < 0 Then rowdex = 0

                If row > 0 Then

                    ' Leaves 4 px gaps between bars; a width of 540 with 5 rows gives bars 103 px
                    ' wide within 108 px slots.
                    col_widthi = CInt((r.Width - (row + 1) * 4) / row)

                    For j = 0 To rowdex
                        ' The reading is converted to a whole number before scaling, so fractional
                        ' degrees do not change a bar's height.
                        fever = CDec(Convert.ToInt32(dt.Rows(j).Item("fever")) - LowerRange)

                        ' Readings below 92 get no height, and readings above 108 are clamped to
                        ' the full plot height.
                        If fever < 0 Then
                            fever = 0
                        ElseIf fever > range Then
                            fever = r.Height
                        Else
                            fever = CDec(fever * r.Height / range)
                        End If

                        pt1 = New PointF(r.Left + (j * col_width) + 2, r.Bottom - fever)
                        pt2 = New PointF(r.Left + (j * col_width) + col_widthi, r.Bottom)

                        g.FillRectangle(fill, pt1.X, pt1.Y, col_widthi, r.Bottom - pt1.Y)

                        'Draw date label
                        Dim datestr As SizeF

                        ' Each date label is centred above its bar.
                        datestr = g.MeasureString(FormatDateTime(CDate(dt.Rows(j).Item("datestamp").ToString), DateFormat.ShortDate), font)
                        g.DrawString(FormatDateTime(CDate(dt.Rows(j).Item("datestamp").ToString), DateFormat.ShortDate), _
                            font, Brushes.Black, pt1.X + (col_widthi - datestr.Width) / 2, pt1.Y - datestr.Height + 2)

                    Next

                End If

            Else
                'LINE GRAPH BELOW
                'row = Result set count

                row = dt.Rows.Count

                ' n readings span the width with n - 1 gaps; 4 readings across 540 px are 180 px
                ' apart.
                If row - 1 <= 0 Then
                    col_width = 1
                Else
                    col_width = CDec(r.Width / (row - 1))
                End If

                ' Each pass draws the segment from row j to row j + 1. With one row, rowdex
                ' becomes 0 and ctr stays 0, giving a single dot; with no rows, rowdex is -1 and
                ' the loop does not run.
                rowdex = row - 2  'Skipfirst date (in theory)
                If rowdex < 0 Then rowdex += 1

                For j = 0 To rowdex
                    ctr = j + 1 'Second index

                    If row = 1 Then ctr = j

                    fever = CDec(Convert.ToInt32(dt.Rows(j).Item("fever")) - LowerRange)

                    If fever < 0 Then
                        fever = 0
                    ElseIf fever > range Then
                        fever = r.Height
                    Else
                        fever = CDec(fever * r.Height / range)
                    End If

                    fever2 = CDec(Convert.ToInt32(dt.Rows(ctr).Item("fever")) - LowerRange)

                    If fever2 < 0 Then
                        fever2 = 0
                    ElseIf fever2 > range Then
                        fever2 = r.Height
                    Else
                        fever2 = CDec(fever2 * r.Height / range)
                    End If

                    pt1 = New PointF(r.Left + (j * col_width), r.Bottom - fever)
                    pt2 = New PointF(r.Left + (ctr * col_width), r.Bottom - fever2)

                    g.DrawLine(pen, pt1, pt2)
                    ' Markers go on both ends, so every inner point is painted twice.
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(pt1.X - 3, pt1.Y - 3, 10, 10))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(pt2.X - 3, pt2.Y - 3, 10, 10))

                    ' Only the very first point gets its date here; every later point is labelled
                    ' as the far end of a segment.
                    If showDates = True Then

                        answery = CDec(pt1.Y - 18)

                        ' The label sits 18 px above the point, but moves 4 px below it when the
                        ' next reading is higher, so it stays clear of the rising line.
                        If j + 1 < row Then
                                If Convert.ToInt32(dt.Rows(j).Item("fever")) < Convert.ToInt32(dt.Rows(ctr).Item("fever")) Then answery = CDec(pt1.Y + 4)
                        End If

                        g.DrawString(FormatDateTime(CDate(dt.Rows(j).Item("datestamp").ToString), DateFormat.ShortDate), _
                            font, Brushes.Black, pt1.X - 4, CSng(answery))
                    End If

                    'Do part 2 of line solo...
                    Dim datestr As SizeF

                    datestr = g.MeasureString(FormatDateTime(CDate(dt.Rows(ctr).Item("datestamp").ToString), DateFormat.ShortDate), font)

                    answery = CDec(pt2.Y - 18)

                    ' The same placement rule applies to the far point, compared with the reading
                    ' after it; the last point has no following reading and keeps its label above.
                    If j + 2 < row Then
                        If Convert.ToInt32(dt.Rows(ctr).Item("fever")) < Convert.ToInt32(dt.Rows(ctr + 1).Item("fever")) Then answery = CDec(pt2.Y + 4)
                    End If

                    answery2 = CDec(pt2.X - 4)
                    ' Pulls the label left when it would run past the right edge, which mainly
                    ' affects the last date.
                    If (CSng(answery2) + datestr.Width) > r.Right Then answery2 = CDec(r.Right - datestr.Width + 4)

                    g.DrawString(FormatDateTime(CDate(dt.Rows(ctr).Item("datestamp").ToString), DateFormat.ShortDate), _
                        font, Brushes.Black, CSng(answery2), CSng(answery))

                    If showDates = True Then showDates = False

                Next

            End If

            ' With 98.6 and a height of 320, goaly is 6.6 / 16 * 320 = 132 px above the bottom.
            If m_GoalFever > 0 And m_GoalFever >= m_LowerRange And m_GoalFever <= m_UpperRange Then
                Dim goalPen As Pen, goaly As Decimal

                goalPen = New Pen(Color.DarkOrange)
                goaly = ((m_GoalFever - m_LowerRange) / range) * r.Height

                g.DrawLine(Pens.DarkOrange, _
                    CSng(r.Left + 1), CSng(r.Bottom - goaly), _
                    CSng(r.Right - 1), CSng(r.Bottom - goaly))
                goalPen.Dispose()

            End If

        Catch ex As Exception
            Dim msgError As New ErrorForm(ex, "Draw Fever Chart")
            msgError.ShowDialog()
        Finally
            ' Releases the font, pen and brush even when drawing fails partway.
            If font IsNot Nothing Then font.Dispose()
            If pen IsNot Nothing Then pen.Dispose()
            If fill IsNot Nothing Then fill.Dispose()
        End Try

    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

        ' Skipped during Load, while dt and the controls are still being filled.
        If loading = True Then Exit Sub

        DrawGraph(e.Graphics)

    End Sub

    ''' <summary>
    ''' Keeps the bottom controls at fixed offsets from the form's bottom and right edges, then
    ''' repaints because the plot size follows Panel1's size.
    ''' </summary>
    Private Sub Fever_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Button1.Top = Height - 81
        Button1.Left = Width - 94

        Button2.Top = Height - 81
        Button2.Left = Width - 174

        GroupBox1.Width = Width - 22
        GroupBox1.Height = Height - 99

        Label3.Top = Height - 77
        udSections.Top = Height - 81

        Button3.Top = Height - 81

        chkBarGraph.Top = Height - 83

        Label5.Top = Height - 54
        Label6.Top = Height - 54
        dtpStart.Top = Height - 58
        dtpEnd.Top = Height - 58

        Panel1.Invalidate()

    End Sub

    ''' <summary>
    ''' Setting this changes only the field; nothing repaints until Panel1 is invalidated.
    ''' </summary>
    Public Property HorzSections() As Integer
        Get
            Return m_HorzSections
        End Get
        Set(ByVal Value As Integer)
            m_HorzSections = Value
        End Set
    End Property

    Private Sub udSections_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udSections.ValueChanged

        If loading = True Then Exit Sub

        ' Takes effect on screen at once; the value is saved only when the form closes.
        m_HorzSections = CInt(udSections.Value)
        Panel1.Invalidate()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Applies the spinner value and redraws, even while the loading guard would block the
        ' spinner's own handler.
        m_HorzSections = CInt(udSections.Value)
        Panel1.Invalidate()

    End Sub

    ''' <summary>
    ''' Writes a footer centred on the page just below the margin, then draws the chart with the
    ''' print layout, which sizes itself from the page's clip bounds.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim ft As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As System.Drawing.Graphics, r As System.Drawing.Rectangle
        Dim s As SizeF
        Dim info As String

        g = e.Graphics
        r = e.MarginBounds

        info = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by GalsaLia!™ Software (www.vendor-site.example)"
        s = e.Graphics.MeasureString(info, ft)
        e.Graphics.DrawString(info, ft, Brushes.Black, (e.PageBounds.Width - s.Width) / 2, e.MarginBounds.Bottom + 10)
        ft.Dispose()

        DrawGraph(e.Graphics, True)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Makes the dialog box show and also checks for the user clicking and OK button.
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            ' Selects the printer selected in the dialog box.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            ' Prints the document if the user clicks print.
            PrintDocument1.Print()

        End If

    End Sub

    Private Sub udGoal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only repaints; the goal level used by DrawGraph is the fixed m_GoalFever.
        If loading = True Then Exit Sub

        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Both pickers share this handler, and it has no loading guard, so it also queries again when
    ''' Load sets the dates.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Switches the chart type for the next paint; the choice is saved to hdConfig only on closing.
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
