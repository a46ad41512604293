''' <summary>
''' Charts one user's pain readings for one topic (pt) over a chosen date range, as a line graph
''' with dots or as a bar graph, on screen and on paper. Load reads the user's bar/line choice from
''' hdConfig, creating a default row if none exists, fills dt from hdPain and sets the date pickers;
''' FormClosing writes the choice back and closes the database. Date changes requery dt and repaint,
''' while the checkbox and Button3 only repaint. Panel1's Paint handler and PrintPage both end in
''' DrawGraph, which reads dt, DrawBar and the range fields. UserID and pt must be set before the
''' form loads, since every query uses them.
''' </summary>
Public Class PainChart

    ''' <summary>
    ''' Culture captured at load and used to convert each row's datestamp for the chart labels.
    ''' </summary>
    Private _ci As System.Globalization.CultureInfo
    ''' <summary>
    ''' Readings in the range, ordered by datestamp; replaced on every refresh and read by position
    ''' in DrawGraph.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' One database object for all queries on this form; its connection is closed when the form
    ''' closes.
    ''' </summary>
    Private db As New SysDB

    ''' <summary>
    ''' Y-axis limits and gridline count; with 0 to 10 and 10 sections, each gridline marks one pain
    ''' level.
    ''' </summary>
    Private m_UpperRange As Integer = 10
    Private m_LowerRange As Integer = 0
    Private m_HorzSections As Integer = 10

    ''' <summary>
    ''' True while Load runs, so Paint does not draw before dt and the pickers are ready.
    ''' </summary>
    Private loading As Boolean = False

    Public UserID As Integer = -1, pt As PainTopic = Nothing

    ''' <summary>
    ''' True draws bars and false draws the line graph; stored per user as val_int 1 or 0 under
    ''' option 'barpain'.
    ''' </summary>
    Private DrawBar As Boolean = False

    Private Sub PainChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim Info As String
            Dim ss As Integer = 0
            ' The Boolean is saved as 1 or 0 to match what Load converts back.
            If DrawBar Then ss = 1

            Info = "update hdConfig set val_int = " & ss & " where option = 'barpain' and userid = " & UserID
            db.Execute(Info)

            If dt IsNot Nothing Then dt.Clear()
            db.CloseConnection()
        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Save Pain Chart Info")
            err.ShowDialog()
        End Try
    End Sub

    Private Sub PainChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            loading = True

            _ci = System.Globalization.CultureInfo.CurrentCulture


            Dim info As String = "select val_int from hdConfig where option = 'barpain' and userid = " & UserID
            Dim reader As OleDb.OleDbDataReader = db.GetReader(info)

            If reader.Read Then
                DrawBar = Convert.ToBoolean(reader("val_int"))
            Else
                ' First visit for this user: a row holding 0 (line graph) is inserted so the
                ' update on closing has a row to change.
                info = "insert into hdConfig([userid], [option], [val_int]) values(" & UserID & ", 'barpain', 0)"
                db.Execute(info)
            End If

            ' The reader is closed before any further query runs on db.
            reader.Close()

            ' This query uses the pickers' designer values; setting them below raises
            ' ValueChanged, which queries again with the final range.
            RefreshDataTable()

            ' FormatDateTime yields a date-only string, so the start becomes midnight one month
            ' back once converted to the picker's Date.
            dtpStart.Value = FormatDateTime(DateTime.Now.AddMonths(-1), DateFormat.ShortDate)
            dtpEnd.Value = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
            ' Setting Checked raises CheckedChanged, which sets DrawBar to this same value and
            ' invalidates the panel.
            chkBarGraph.Checked = DrawBar

            loading = False

        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Load Pain Chart Info")
            err.ShowDialog()
        End Try
    End Sub

    Private Sub RefreshDataTable()
        Dim selCommand As String

        ' The range runs from midnight of the start day up to, but not including, midnight after
        ' the end day, so the whole end day counts; end 3/15 gives datestamp < #03/16/...#. Dates
        ' are written MM/dd/yyyy in the invariant culture inside # delimiters.
        selCommand = "select * from hdPain where topicid = " & pt.ID & " and userid = " & UserID & " and datestamp >= #" & dtpStart.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & dtpEnd.Value.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"

        dt = db.GetDataTable(selCommand)

    End Sub

    ''' <summary>
    ''' Screen drawing; printing calls the overload with True.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics)
        DrawGraph(g, False)
    End Sub

    ''' <summary>
    ''' Lays out DrawArea, draws the frame, gridlines and Y labels, then bars or the line graph from
    ''' dt; drawing errors are shown in an ErrorForm.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Try
            Dim WhiteSpace As Integer = 20
            Dim ymax As Integer
            Dim ymin As Integer
            Dim num_results As Integer
            Dim yrange As Integer
            Dim NumHorzSections As Integer
            Dim StepYValue As Decimal
            Dim barX As Decimal
            Dim pen As Pen
            Dim brush As SolidBrush
            Dim Y1, y2 As PointF
            Dim dyForY2 As Integer
            Dim DiffValue As Decimal
            Dim value As Decimal
            Dim y1a As Decimal, y2a As Decimal
            Dim bmp_wid As Integer
            Dim DrawArea As Rectangle
            Dim DrawYear As Boolean
            Dim font As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

            Dim bmp_hgt As Integer

            ' Gives the printable area on a page; on screen the panel's client area is used.
            With g.VisibleClipBounds()
                bmp_wid = .Width
                bmp_hgt = .Height
            End With
            ' On screen the panel's client size replaces the clip bounds.
            If Not forprint Then
                bmp_wid = Panel1.ClientSize.Width
                bmp_hgt = Panel1.ClientSize.Height
            End If


            If forprint Then
                Dim sx As Integer = bmp_wid

                Dim PrintText As String = "Pain Level Chart - " & pt.Topic
                Dim font1 As Font = New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                ' Measure the text.
                Dim TextSize As SizeF = g.MeasureString(PrintText, font1)

                ' Printed chart is three quarters of the printable width and three quarters as
                ' tall; width 800 gives 600 by 450, so DrawArea starts at x 150, y 200 and is 540
                ' by 410.
                bmp_wid = bmp_wid / 4 * 3
                bmp_hgt = bmp_wid * 3 / 4

                ' Draw the picture at the desired size.
                DrawArea = New Rectangle((sx - bmp_wid) / 2 + 50, 200, bmp_wid - 60, bmp_hgt - 40)

                ' The title is centred across the full printable width at y 100, above the chart.
                g.DrawString(PrintText, font1, Brushes.Black, (sx - TextSize.Width) / 2, 100)
                font1.Dispose()

            Else
                ' The 50-pixel left margin holds the Y-axis labels.
                DrawArea = New Rectangle(50, 20, bmp_wid - 60, bmp_hgt - 50)
            End If

            ymax = m_UpperRange
            ymin = m_LowerRange
            yrange = ymax - ymin

            NumHorzSections = m_HorzSections
            ' Value between neighbouring gridlines; 10 / 10 = 1.
            StepYValue = yrange / NumHorzSections

            pen = New Pen(Color.Red, 4)
            brush = New SolidBrush(Color.Red)

            DrawYear = True

            ' Draw the rectangle.
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias


            g.DrawRectangle(Pens.LightGray, DrawArea)

            ' Only inner lines are drawn here; the top and bottom edges come from the rectangle.
            For i As Integer = 1 To NumHorzSections - 1
                g.DrawLine(Pens.LightGray, DrawArea.Left, CInt(DrawArea.Top + DrawArea.Height / NumHorzSections * i), DrawArea.Right, CInt(DrawArea.Top + DrawArea.Height / NumHorzSections * i))
            Next

            ' Labels run from ymax at the top to ymin at the bottom; the last is forced to ymin so
            ' rounding cannot shift it.
            For i As Integer = 0 To NumHorzSections
                DiffValue = ymax - i * StepYValue

                If i = NumHorzSections Then
                    DiffValue = ymin
                End If

                ' Each label sits 48 px left of the frame and 5 px above its gridline.
                g.DrawString(Convert.ToInt32(DiffValue), font, Brushes.Black, DrawArea.Left - 48, DrawArea.Top + DrawArea.Height / NumHorzSections * i - 5)
            Next

            If DrawBar Then



                num_results = dt.Rows.Count

                ' barX is the horizontal slot per reading; with no rows it is 1 and no bars are
                ' drawn.
                If num_results <= 0 Then
                    barX = 1
                Else
                    barX = DrawArea.Width / num_results
                End If

                dyForY2 = num_results - 1

                If dyForY2 < 0 Then
                    dyForY2 = 0
                End If

                If num_results > 0 Then
                    ' Bar width leaves 4 px gaps; width 600 and 5 rows give (600 - 24) / 5 = 115.2
                    ' in a 120-px slot, and each bar starts 2 px into its slot.
                    Dim xstepbar As Decimal = (DrawArea.Width - ((num_results + 1) * 4)) / num_results
                    For i As Integer = 0 To dyForY2
                        ' Readings below ymin draw no bar, above ymax a full-height bar; otherwise
                        ' level 7 in a 400-px area is 7 * 400 / 10 = 280 px.
                        value = Convert.ToInt32(dt.Rows(i).Item("painlevel")) - ymin

                        If value < 0 Then
                            value = 0
                        ElseIf value > yrange Then
                            value = DrawArea.Height
                        Else
                            value = value * DrawArea.Height / yrange
                        End If

                        Y1 = New PointF(DrawArea.Left + i * barX + 2, DrawArea.Bottom - value)
                        y2 = New PointF(DrawArea.Left + i * barX + xstepbar, DrawArea.Bottom)
                        g.FillRectangle(brush, New RectangleF(Y1, New SizeF(xstepbar, DrawArea.Bottom - Y1.Y)))
                    Next i

                    ' Labels get a second pass after every bar is filled, so no later bar paints
                    ' over a label.
                    For i As Integer = 0 To dyForY2
                        value = Convert.ToInt32(dt.Rows(i).Item("painlevel")) - ymin

                        If value < 0 Then
                            value = 0
                        ElseIf value > yrange Then
                            value = DrawArea.Height
                        Else
                            value = value * DrawArea.Height / yrange
                        End If

                        Y1 = New PointF(DrawArea.Left + i * barX + 2, DrawArea.Bottom - value)
                        y2 = New PointF(DrawArea.Left + i * barX + xstepbar, DrawArea.Bottom)
                        Dim PainSize As SizeF = g.MeasureString(Convert.ToDateTime(dt.Rows(i).Item("datestamp"), _ci).ToString("M/d/yyyy h:mm tt") & " - " & dt.Rows(i).Item("resolution").ToString & "", font)
                        ' The date and resolution are centred over the bar, just above its top.
                        g.DrawString(Convert.ToDateTime(dt.Rows(i).Item("datestamp"), _ci).ToString("M/d/yyyy h:mm tt") & " - " & dt.Rows(i).Item("resolution").ToString & "", font, Brushes.Black, Y1.X + (xstepbar - PainSize.Width) / 2, Y1.Y - PainSize.Height + 2)
                    Next i
                End If
            Else


                num_results = dt.Rows.Count

                ' Points spread from the left edge to the right edge; 5 rows across 600 px are 150
                ' px apart.
                If num_results - 1 <= 0 Then
                    barX = 1
                Else
                    barX = DrawArea.Width / (num_results - 1)
                End If
                ' Segment count is rows minus one; one row still gives one pass, and no rows give
                ' a bound of -1, so nothing is drawn.
                dyForY2 = num_results - 2
                If dyForY2 < 0 Then
                    dyForY2 = dyForY2 + 1
                End If

                For i As Integer = 0 To dyForY2
                    Dim j As Integer = i + 1
                    ' With a single reading the segment runs from the point to itself, leaving
                    ' just a dot.
                    If num_results = 1 Then
                        j = i
                    End If

                    y1a = Convert.ToInt32(dt.Rows(i).Item("painlevel")) - ymin

                    If y1a < 0 Then
                        y1a = 0
                    ElseIf y1a > yrange Then
                        y1a = DrawArea.Height
                    Else
                        y1a = y1a * DrawArea.Height / yrange
                    End If

                    y2a = Convert.ToInt32(dt.Rows(j).Item("painlevel")) - ymin

                    If y2a < 0 Then
                        y2a = 0
                    ElseIf y2a > yrange Then
                        y2a = DrawArea.Height
                    Else
                        y2a = y2a * DrawArea.Height / yrange
                    End If

                    Y1 = New PointF(DrawArea.Left + i * barX, DrawArea.Bottom - y1a)
                    y2 = New PointF(DrawArea.Left + j * barX, DrawArea.Bottom - y2a)

                    g.DrawLine(pen, Y1, y2)
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(Y1.X - 3, Y1.Y - 3), New SizeF(10, 10)))
                    g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(y2.X - 3, y2.Y - 3), New SizeF(10, 10)))
                Next i

                ' Labels get their own pass after all lines and dots, so line segments do not
                ' cover text.
                For i As Integer = 0 To dyForY2
                    Dim j As Integer = i
                    If num_results = 1 Then
                        j = i
                    End If

                    y1a = Convert.ToInt32(dt.Rows(i).Item("painlevel")) - ymin

                    If y1a < 0 Then
                        y1a = 0
                    ElseIf y1a > yrange Then
                        y1a = DrawArea.Height
                    Else
                        y1a = y1a * DrawArea.Height / yrange
                    End If

                    y2a = Convert.ToInt32(dt.Rows(j).Item("painlevel")) - ymin

                    If y2a < 0 Then
                        y2a = 0
                    ElseIf y2a > yrange Then
                        y2a = DrawArea.Height
                    Else
                        y2a = y2a * DrawArea.Height / yrange
                    End If

                    Y1 = New PointF(DrawArea.Left + i * barX, DrawArea.Bottom - y1a)
                    y2 = New PointF(DrawArea.Left + j * barX, DrawArea.Bottom - y2a)

                    If DrawYear Then
                        y2.Y = Y1.Y - 18

                        If i + 1 < num_results Then
                            If Convert.ToInt32(dt.Rows(j).Item("painlevel")) < Convert.ToInt32(dt.Rows(i + 1).Item("painlevel")) Then
                                y2.Y = Y1.Y + 4
                            End If
                        End If
                    End If

                    Dim PainSize As SizeF = g.MeasureString(Convert.ToDateTime(dt.Rows(j).Item("datestamp"), _ci).ToString("M/d/yyyy h:mm tt") & " - " & dt.Rows(i).Item("resolution").ToString & "", font)
                    ' A label sits 18 px above its point, or 4 px below when the next reading is
                    ' higher and the line rises to the right.
                    y2.Y = Y1.Y - 18

                    If i + 2 < num_results Then
                        If Convert.ToInt32(dt.Rows(j).Item("painlevel")) < Convert.ToInt32(dt.Rows(i + 1).Item("painlevel")) Then
                            y2.Y = Y1.Y + 4
                        End If
                    End If

                    ' A label starts 4 px left of its point and is pulled back left if it would
                    ' cross the frame's right edge.
                    y2.X = Y1.X - 4

                    If y2.X + PainSize.Width > DrawArea.Right Then
                        y2.X = DrawArea.Right - PainSize.Width + 4
                    End If

                    g.DrawString(Convert.ToDateTime(dt.Rows(j).Item("datestamp"), _ci).ToString("M/d/yyyy h:mm tt") & " - " & dt.Rows(i).Item("resolution").ToString & "", font, Brushes.Black, y2.X, y2.Y)

                    DrawYear = False
                Next i

            End If
            font.Dispose()
            pen.Dispose()
            brush.Dispose()
        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Draw Pain Level Chart")
            err.ShowDialog()
        End Try

    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

        ' Skips drawing while Load is still running.
        If Not loading Then
            DrawGraph(e.Graphics)
        End If

    End Sub


    ''' <summary>
    ''' Buttons, pickers and labels keep fixed offsets from the bottom and right edges; the repaint
    ''' is needed because DrawArea is sized from the panel.
    ''' </summary>
    Private Sub PainChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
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

    ''' <summary>
    ''' Redraws from the current dt without requerying.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' A centred footer with the print date and time goes 10 px below the bottom margin, then the
    ''' chart is drawn in print layout.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim text As String
        Dim footer_font As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim gr As Graphics = e.Graphics
        Dim margins As Rectangle = e.MarginBounds


        text = "Printed on " & Date.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by GalsaLia!™ Software (www.evladex.example)"
        Dim text_size As SizeF = e.Graphics.MeasureString(text, footer_font)

        e.Graphics.DrawString(text, footer_font, Brushes.Black, (e.PageBounds.Width - text_size.Width) / 2, e.MarginBounds.Bottom + 10)
        footer_font.Dispose()
        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Prints only when the dialog is confirmed, using the chosen printer settings.
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Both pickers share this handler: requery for the new range, then repaint.
    ''' </summary>
    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        RefreshDataTable()
        Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Only switches the chart style; the choice is saved when the form closes.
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
