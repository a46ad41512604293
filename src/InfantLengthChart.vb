' Draws one user's infant length measurements against age in months, on a panel and on a printed
' page, either as a connected line of points or as one bar per measurement. Load reads the user's
' bar-or-line choice from hdConfig, inserting a default row if there is none, and fills a
' DataTable of hdInfantLength rows. FormClosing writes that choice back and closes the database
' connection. The paint, resize and print handlers all call DrawGraph, which reads the shared
' table, the axis range fields and DrawBar. The loading flag keeps painting off until Load has
' filled the table.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Public Class InfantLengthChart
    ''' <summary>
    ''' Captured in Load and passed to Convert.ToDateTime when line-mode labels are built from
    ''' datestamp values.
    ''' </summary>
    Private _ci As Globalization.CultureInfo
    ''' <summary>
    ''' Holds the hdInfantLength rows for UserID in age order; RefreshDataTable replaces it,
    ''' FormClosing clears it, and DrawGraph reads it on every paint.
    ''' </summary>
    Private dt As DataTable
    Private db As New SysDB

    ''' <summary>
    ''' Pairs a measurement with the point where its length label goes. DrawGraph collects these
    ''' while drawing segments and draws the text only after every line and dot is down, so no label
    ''' is covered.
    ''' </summary>
    Private Class ChartDates
        Public Sub New(ByVal length As InfantLength, ByVal pt1 As PointF)
            m_length = length
            m_point1 = pt1
        End Sub

        ''' <summary>
        ''' Delegates to the InfantLength's own text form.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_length.ToString
        End Function

        Private m_length As InfantLength

        Public Property Length() As InfantLength
            Get
                Return m_length
            End Get
            Set(ByVal value As InfantLength)
                m_length = value
            End Set
        End Property

        Private m_point1 As PointF

        Public Property Point1() As PointF
            Get
                Return m_point1
            End Get
            Set(ByVal value As PointF)
                m_point1 = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Stores DrawBar as 1 or 0 in the user's 'barinfantlength' row. Load inserts that row when it
    ''' is missing, so this update has a row to match.
    ''' </summary>
    Private Sub InfantLength_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim sql As String
            Dim i As Integer = 0
            If DrawBar Then
                i = 1
            End If
            sql = "update hdConfig set val_int = " & i & " where option = 'barinfantlength' and userid = " & UserID
            db.Execute(sql)

            ' The table is emptied before the connection closes, so nothing holds the rows after
            ' the form goes away.
            If dt IsNot Nothing Then dt.Clear()

            db.CloseConnection()
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Save Infant Length Chart Info")
            ef.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Sets the axis before any painting, which overwrites any values given through UpperRange,
    ''' LowerRange or HorzSections beforehand.
    ''' </summary>
    Private Sub InfantLength_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            loading = True

            _ci = System.Globalization.CultureInfo.CurrentCulture

            ' A range of 12 to 32 in 10 sections puts gridlines 2 apart, labelled 32, 30, down to
            ' 12.
            m_LowerRange = 12
            m_UpperRange = 32
            m_HorzSections = 10

            Dim sql As String = "select val_int from hdConfig where option = 'barinfantlength' and userid = " & UserID
            Dim rdr As OleDb.OleDbDataReader = db.GetReader(sql)
            ' With no saved row, a 0 row is inserted and DrawBar keeps its default False, so the
            ' line chart is shown.
            If Not rdr.Read Then
                sql = "insert into hdConfig ([option], userid, val_int) values('barinfantlength', " & UserID & ", 0)"
                db.Execute(sql)
            Else
                ' Any nonzero val_int turns bar mode on.
                DrawBar = Convert.ToBoolean(rdr("val_int"))
            End If
            rdr.Close()

            RefreshDataTable()

            loading = False
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Load Infant Length Chart Info")
            ef.ShowDialog()
        End Try
    End Sub

    Private Sub RefreshDataTable()
        ' Ordering by age matters in line mode, where each row is joined to the next, so the line
        ' runs left to right.
        Dim sql As String = "select * from hdInfantLength where userid = " & UserID & " order by age"
        dt = db.GetDataTable(sql)
    End Sub

    ''' <summary>
    ''' Screen overload, scaled to the panel instead of the page.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Scales the chart to the panel's client area on screen, or to the graphics' visible clip
    ''' bounds (the page) when printing.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        ' Declared outside the Try so the Finally block can dispose whichever of them was created,
        ' even after an error.
        Dim font As Font = Nothing
        Dim pen As Pen = Nothing
        Dim brush As SolidBrush = Nothing
        Try
            Dim offset As Integer = 20
            ' When printing, the page's visible clip bounds size the chart; on screen they are
            ' replaced by the panel's client size.
            Dim vcb As RectangleF = g.VisibleClipBounds
            If Not forprint Then
                vcb = New RectangleF(0, 0, Panel1.ClientSize.Width, Panel1.ClientSize.Height)
            End If
            Dim width As Integer = CInt(vcb.Width)
            Dim height As Integer = CInt(vcb.Height)
            font = New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            Dim rectGraph As Rectangle
            If forprint Then
                Dim pgw As Integer = width
                Dim gtitle As String = "Infant Length Chart"
                Dim fontgtitle As New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                Dim szgtitle As SizeF = g.MeasureString(gtitle, fontgtitle)
                ' For print, the graph is three quarters of the page width and three quarters of
                ' that high. For example, an 800-wide page gives width 600 and height 450, and a
                ' 540x400 plot at x 150, y 200, below the title drawn at y 100.
                width = CInt(width / 4 * 3)
                height = CInt(width * 3 / 4)
                rectGraph = New Rectangle(CInt((pgw - width) / 2 + 50), 200, width - 60, height - 50)
                g.DrawString(gtitle, fontgtitle, Brushes.Black, (pgw - szgtitle.Width) / 2, 100)
                fontgtitle.Dispose()
            Else
                ' On screen, 50 pixels on the left hold the length labels and 40 below hold the
                ' month numbers and the axis caption.
                rectGraph = New Rectangle(50, 20, width - 60, height - 60)
            End If

            Dim upper As Integer = m_UpperRange
            Dim lower As Integer = m_LowerRange
            Dim range As Integer = upper - lower
            Dim horzsections As Integer = m_HorzSections

            ' The value step per section; 20 / 10 gives 2.
            Dim increment As Decimal = CDec(range / horzsections)

            pen = New Pen(Color.CornflowerBlue, 4)
            brush = New SolidBrush(Color.CornflowerBlue)
            Dim firsttime As Boolean = True
            Dim listDates As New ArrayList
            Dim agelower As Integer = 0
            ' The age axis is fixed at 0 to 12 months, and the gridline and label code divides the
            ' width by 12 to match.
            Dim ageupper As Integer = 12

            g.SmoothingMode = SmoothingMode.AntiAlias

            'Draw rectangle
            g.DrawRectangle(Pens.LightGray, rectGraph)

            Dim i As Integer
            ' Only the inner lines are drawn; the rectangle already supplies the top and bottom
            ' edges.
            For i = 1 To horzsections - 1
                g.DrawLine(Pens.LightGray, rectGraph.Left, Convert.ToInt32(rectGraph.Top + rectGraph.Height / horzsections * i), rectGraph.Right, Convert.ToInt32(rectGraph.Top + rectGraph.Height / horzsections * i))
            Next

            For i = 0 To horzsections
                Dim curval As Decimal = upper - (i * increment)
                ' The last label is set to lower directly, so the bottom of the axis reads exactly
                ' lower even when the decimal step does not divide the range evenly.
                If i = horzsections Then
                    curval = lower
                End If
                ' Raised 5 pixels so each value sits level with its gridline, with an inch mark
                ' added.
                g.DrawString(Convert.ToInt32(curval) & """", font, Brushes.Black, CInt(rectGraph.Left - 48), CSng(rectGraph.Top + rectGraph.Height / horzsections * i - 5))
            Next

            For i = agelower + 1 To ageupper - 1
                g.DrawLine(Pens.LightGray, Convert.ToInt32(rectGraph.Left + rectGraph.Width / 12 * i), rectGraph.Top, Convert.ToInt32(rectGraph.Left + rectGraph.Width / 12 * i), rectGraph.Bottom)
            Next

            For i = agelower To ageupper
                ' Each month number is centred under its vertical gridline using its measured
                ' width.
                Dim size As SizeF = g.MeasureString(i, font)
                g.DrawString(i, font, Brushes.Black, Convert.ToInt32(rectGraph.Left + rectGraph.Width / 12 * i) - size.Width / 2, CSng(rectGraph.Bottom + 4))
            Next

            Dim ssize As SizeF = g.MeasureString("Age in Months", font)
            g.DrawString("Age in Months", font, Brushes.Black, CSng(rectGraph.Left + rectGraph.Width / 2 - ssize.Width / 2), CSng(rectGraph.Bottom + 20))

            ' Bar mode places bars by row position rather than by age, so the month axis does not
            ' line up with the bars.
            If DrawBar Then

                Dim rcount As Integer = dt.Rows.Count
                Dim barwidth As Decimal
                If rcount <= 0 Then
                    barwidth = 1
                Else
                    ' Each row gets an equal slot of the plot width.
                    barwidth = CDec(rectGraph.Width / rcount)
                End If

                Dim lastIndex As Integer = rcount - 1
                If lastIndex < 0 Then
                    lastIndex = 0
                End If

                If rcount > 0 Then

                    ' Bar width leaves a 4-pixel gap beside every bar. With width 540 and 5 rows
                    ' the slot is 108 and each bar is (540 - 24) / 5 = 103.2, rounded to 103,
                    ' starting 2 pixels into its slot.
                    Dim barwidthplain As Integer = CInt((rectGraph.Width - (rcount + 1) * 4) / rcount)

                    For i = 0 To lastIndex
                        ' Lengths below lower give an empty bar and lengths above the range a
                        ' full-height bar; otherwise the height is scaled. Length 22 with lower
                        ' 12, range 20 and height 400 gives 10 * 400 / 20 = 200.
                        Dim height1 As Decimal = Convert.ToDecimal(dt.Rows(i)("length")) - lower
                        If height1 < 0 Then
                            height1 = 0
                        ElseIf height1 > range Then
                            height1 = CDec(rectGraph.Height)
                        Else
                            height1 = height1 * rectGraph.Height / range
                        End If

                        Dim pointd1 As New PointF(CSng(rectGraph.Left + i * barwidth + 2), CSng(rectGraph.Bottom - height1))
                        Dim pointd2 As New PointF(CSng(rectGraph.Left + i * barwidth + barwidthplain), CSng(rectGraph.Bottom))
                        g.FillRectangle(brush, New RectangleF(pointd1, New SizeF(barwidthplain, rectGraph.Bottom - pointd1.Y)))

                        ' The date is formatted as a short date and centred over its bar,
                        ' overlapping the bar top by 2 pixels.
                        Dim szs As SizeF = g.MeasureString(FormatDateTime(CDate(dt.Rows(i)("datestamp").ToString), DateFormat.ShortDate), font)
                        g.DrawString(FormatDateTime(CDate(dt.Rows(i)("datestamp").ToString), DateFormat.ShortDate), font, Brushes.Black, New PointF((pointd1.X + (barwidthplain - szs.Width) / 2), (pointd1.Y - szs.Height + 2)))
                    Next
                End If

            Else
                ' Line mode joins row i to row i + 1, so n rows make n - 1 segments, with x taken
                ' from age and y from length.
                Dim rcount As Integer = dt.Rows.Count

                Dim barwidth As Decimal
                If rcount - 1 <= 0 Then
                    barwidth = 1
                Else
                    barwidth = CDec(rectGraph.Width / (rcount - 1))
                End If

                ' With one row lastIndex becomes 0 and a single point is drawn. With no rows it
                ' becomes -1, so the loop does not run.
                Dim lastIndex As Integer = rcount - 2
                If lastIndex < 0 Then
                    lastIndex += 1
                End If

                For i = 0 To lastIndex
                    Dim j As Integer = i + 1
                    ' A single row is paired with itself, which turns the segment into one dot.
                    If rcount = 1 Then
                        j = i
                    End If

                    Dim height1 As Decimal = Convert.ToDecimal(dt.Rows(i)("length")) - lower
                    ' Ages are clamped like lengths. Age 6 on a 540-wide plot gives 6 * 540 / 12 =
                    ' 270, and ages past 12 are pinned to the right edge.
                    Dim width1 As Decimal = Convert.ToDecimal(dt.Rows(i)("age")) - agelower

                    If height1 < 0 Then
                        height1 = 0
                    ElseIf height1 > range Then
                        height1 = CDec(rectGraph.Height)
                    Else
                        height1 = height1 * rectGraph.Height / range
                    End If
                    If width1 < 0 Then
                        width1 = 0
                    ElseIf width1 > ageupper - agelower Then
                        width1 = CDec(rectGraph.Width)
                    Else
                        width1 = width1 * rectGraph.Width / (ageupper - agelower)
                    End If

                    Dim height2 As Decimal = Convert.ToDecimal(dt.Rows(j)("length")) - lower
                    Dim width2 As Decimal = Convert.ToDecimal(dt.Rows(j)("age")) - agelower

                    If height2 < 0 Then
                        height2 = 0
                    ElseIf height2 > range Then
                        height2 = CDec(rectGraph.Height)
                    Else
                        height2 = height2 * rectGraph.Height / range
                    End If
                    If width2 < 0 Then
                        width2 = 0
                    ElseIf width2 > ageupper - agelower Then
                        width2 = CDec(rectGraph.Width)
                    Else
                        width2 = width2 * rectGraph.Width / (ageupper - agelower)
                    End If

                    Dim pointd1 As New PointF(CSng(rectGraph.Left + width1), CSng(rectGraph.Bottom - height1))
                    Dim pointd2 As New PointF(CSng(rectGraph.Left + width2), CSng(rectGraph.Bottom - height2))
                    g.DrawLine(pen, pointd1, pointd2)

                    ' Both ends get a dot, so every inner point is painted twice as the end of one
                    ' segment and the start of the next.
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pointd1.X - 3, pointd1.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(pointd2.X - 3, pointd2.Y - 3), New SizeF(10, 10)))

                    ' Only the first segment labels its starting point; every segment labels its
                    ' end point, so each point gets one label.
                    If firsttime Then
                        'Draw data for first element
                        Dim printed1 As Decimal = pointd1.Y - 18
                        ' The label goes 8 pixels below the point when the next length is greater,
                        ' so it does not sit on the rising line; otherwise it goes 18 pixels
                        ' above.
                        If (i + 1 < rcount AndAlso Convert.ToDecimal(dt.Rows(i)("length")) < Convert.ToDecimal(dt.Rows(j)("length"))) Then
                            printed1 = pointd1.Y + 8
                        End If
                        listDates.Add(New ChartDates(New InfantLength(0, Convert.ToDateTime(dt.Rows(i)("datestamp"), _ci), Convert.ToDecimal(dt.Rows(i)("age")), Convert.ToDecimal(dt.Rows(i)("length"))), New PointF(pointd1.X - 4, printed1)))

                    End If

                    'Draw data for current element
                    Dim l As InfantLength = New InfantLength(0, Convert.ToDateTime(dt.Rows(j)("datestamp"), _ci), Convert.ToDecimal(dt.Rows(j)("age")), Convert.ToDecimal(dt.Rows(j)("length")))
                    Dim size As SizeF = g.MeasureString(l.Length & """", font)

                    Dim printed As Decimal = pointd2.Y - 18
                    ' The same above-or-below rule for the end point, comparing it with the row
                    ' after it when such a row exists.
                    If (i + 2 < rcount AndAlso Convert.ToDecimal(dt.Rows(i + 1)("length")) < Convert.ToDecimal(dt.Rows(j + 1)("length"))) Then
                        printed = pointd2.Y + 8
                    End If

                    ' Keeps the label of a point near the right edge from running past the plot.
                    Dim posx As Decimal = pointd2.X - 4
                    If posx + size.Width > rectGraph.Right Then
                        posx = CDec(rectGraph.Right - size.Width + 4)
                    End If
                    listDates.Add(New ChartDates(New InfantLength(0, Convert.ToDateTime(dt.Rows(j)("datestamp"), _ci), Convert.ToDecimal(dt.Rows(j)("age")), Convert.ToDecimal(dt.Rows(j)("length"))), New PointF(posx, printed)))

                    firsttime = False
                Next

                ' Labels are drawn last so that the lines and dots stay underneath the text.
                For Each cd As ChartDates In listDates
                    g.DrawString(cd.Length.Length & """", font, Brushes.Black, cd.Point1)
                Next
            End If
        Catch ex As Exception
            ' Any drawing error is shown in an ErrorForm, and the Finally block still disposes the
            ' font, pen and brush.
            Dim ef As New ErrorForm(ex, "Draw Length Chart")
            ef.ShowDialog()
        Finally
            If font IsNot Nothing Then font.Dispose()
            If pen IsNot Nothing Then pen.Dispose()
            If brush IsNot Nothing Then brush.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Painting is skipped while Load is still reading data, because dt may not exist yet.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Panel1.Paint
        If Not loading Then
            DrawGraph(e.Graphics)
        End If
    End Sub

    ''' <summary>
    ''' Keeps both buttons in the bottom-right corner and stretches the group box with the form,
    ''' then repaints so the chart rescales to the new panel size.
    ''' </summary>
    Private Sub InfantLength_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Button1.Top = Me.Height - 66
        Button1.Left = Me.Width - 94
        Button2.Top = Me.Height - 66
        Button2.Left = Me.Width - 174
        GroupBox1.Width = Me.Width - 22
        GroupBox1.Height = Me.Height - 82

        Panel1.Invalidate()
    End Sub

    Private m_UpperRange As Integer
    Private m_LowerRange As Integer
    Private m_HorzSections As Integer
    Private m_GoalLength As Integer
    Private loading As Boolean = False
    ''' <summary>
    ''' Every query filters on this value, so the caller must set it before the form loads.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' True draws one bar per measurement; False draws the line chart. It is saved per user on
    ''' close.
    ''' </summary>
    Private DrawBar As Boolean = False

    Public Property UpperRange() As Integer
        Get
            Return m_UpperRange
        End Get
        Set(ByVal value As Integer)
            m_UpperRange = value
        End Set
    End Property

    Public Property LowerRange() As Integer
        Get
            Return m_LowerRange
        End Get
        Set(ByVal value As Integer)
            m_LowerRange = value
        End Set
    End Property

    Public Property HorzSections() As Integer
        Get
            Return m_HorzSections
        End Get
        Set(ByVal value As Integer)
            m_HorzSections = value
        End Set
    End Property

    Public Property GoalLength() As Integer
        Get
            Return m_GoalLength
        End Get
        Set(ByVal value As Integer)
            m_GoalLength = value
        End Set
    End Property

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Prints a centred footer with the print date and time 10 units below the bottom margin, then
    ''' draws the chart through the print path of DrawGraph.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim font1 As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim g As Graphics = e.Graphics
        Dim rmb As Rectangle = e.MarginBounds

        Dim ln As String = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by GalsaLia!™ Software (www.heydocsoftware.example)"
        Dim size As SizeF = e.Graphics.MeasureString(ln, font1)
        e.Graphics.DrawString(ln, font1, Brushes.Black, (e.PageBounds.Width - size.Width) / 2, e.MarginBounds.Bottom + 10)
        font1.Dispose()

        DrawGraph(e.Graphics, True)

    End Sub

    ''' <summary>
    ''' Prints only when the dialog is confirmed, and copies its settings so the chosen printer is
    ''' used.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the rows before repainting, so any new measurements appear.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Repaints the chart with the current data.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.Invalidate()
    End Sub
End Class
