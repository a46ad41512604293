''' <summary>
''' Charts one user's blood pressure readings between the two picked dates: systolic, diastolic and
''' pulse as three lines on a fixed 0 to 250 scale, on screen or printed.
''' </summary>
Public Class BloodPressure

    Private db As New SysDB
    Private readings As New List(Of CBloodPressure)
    Private loading As Boolean = False
    ''' <summary>
    ''' Must be set before the form loads, because every query filters on it.
    ''' </summary>
    Public UserID As Integer = -1

    Private Sub BloodPressure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The date handlers skip their queries while the two pickers are set.
        loading = True
        dtpStart.Value = Now.AddMonths(-1)
        dtpEnd.Value = Now
        loading = False
        RefreshReadings()
    End Sub

    ''' <summary>
    ''' Reads the readings from the start day up to the end of the end day, oldest first.
    ''' </summary>
    Private Sub RefreshReadings()
        Try
            Dim dr As OleDb.OleDbDataReader = db.GetParamReader("select * from hdBloodPressure where userid = ? and datestamp >= ? and datestamp < ? order by datestamp", UserID, dtpStart.Value.Date, dtpEnd.Value.Date.AddDays(1))
            readings.Clear()
            While dr.Read
                readings.Add(New CBloodPressure(Convert.ToInt32(dr("id")), Convert.ToInt32(dr("systolic")), Convert.ToInt32(dr("diastolic")), Convert.ToInt32(dr("pulse")), Convert.ToDateTime(dr("datestamp"))))
            End While
            dr.Close()
        Catch ex As Exception
            Dim oForm As New ErrorForm(ex, "Load Blood Pressure Chart")
            oForm.ShowDialog()
        End Try
        Panel1.Invalidate()
    End Sub

    Private Sub BloodPressure_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.CloseConnection()
    End Sub

    ''' <summary>
    ''' forprint draws a title and a page-sized chart. Otherwise the chart fills the panel with room
    ''' for the axis labels.
    ''' </summary>
    Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
        Try
            Dim width As Integer = g.VisibleClipBounds.Width
            Dim height As Integer = g.VisibleClipBounds.Height
            If Not forprint Then
                width = Panel1.ClientSize.Width
                height = Panel1.ClientSize.Height
            End If
            Dim font As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim r As Rectangle
            If forprint Then
                Dim m_print As Integer = width
                Dim text As String = "Blood Pressure Chart"
                Dim font2 As New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
                Dim size As SizeF = g.MeasureString(text, font2)
                width = ((width / 4) * 3)
                height = ((width * 3) / 4)
                r = New Rectangle(((m_print - width) / 2 + 40), 200, width - 50, height - 40)
                g.DrawString(text, font2, Brushes.Black, (m_print - size.Width) / 2, 100)
                font2.Dispose()
            Else
                r = New Rectangle(30, 20, width - 40, height - 50)
            End If

            ' The scale is fixed at 0 to 250 with a gridline every 25. Higher values are drawn at
            ' full height.
            Dim maxvalue As Integer = 250
            Dim BoxCount As Integer = 10
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.DrawRectangle(Pens.LightGray, r)
            For n As Integer = 0 To BoxCount
                Dim y As Single = r.Top + (r.Height / BoxCount) * n
                If n > 0 And n < BoxCount Then g.DrawLine(Pens.LightGray, r.Left, y, r.Right, y)
                g.DrawString(maxvalue - n * (maxvalue / BoxCount), font, Brushes.Black, r.Left - 28, y - 5)
            Next

            ' One line per measure, named in its own colour at the top left.
            Dim colours() As Color = {Color.Maroon, Color.Navy, Color.Green}
            Dim names() As String = {"Systolic", "Diastolic", "Pulse"}
            Dim legendX As Single = r.Left + 4
            For s As Integer = 0 To 2
                Using b As New SolidBrush(colours(s))
                    g.DrawString(names(s), font, b, legendX, r.Top + 4)
                End Using
                legendX = legendX + g.MeasureString(names(s), font).Width + 8
            Next

            ' With n readings, n - 1 intervals span the width; a single reading sits on the left edge.
            Dim stepX As Single = 0
            If readings.Count > 1 Then stepX = r.Width / (readings.Count - 1)
            Dim lastLabelRight As Single = Single.MinValue
            For n As Integer = 0 To readings.Count - 1
                Dim x As Single = r.Left + n * stepX
                Dim values() As Integer = {readings(n).Systolic, readings(n).Diastolic, readings(n).Pulse}
                For s As Integer = 0 To 2
                    Dim y As Single = r.Bottom - Math.Min(Math.Max(values(s), 0), maxvalue) / maxvalue * r.Height
                    If n > 0 Then
                        Dim before() As Integer = {readings(n - 1).Systolic, readings(n - 1).Diastolic, readings(n - 1).Pulse}
                        Dim y0 As Single = r.Bottom - Math.Min(Math.Max(before(s), 0), maxvalue) / maxvalue * r.Height
                        Using p As New Pen(colours(s), 3)
                            g.DrawLine(p, x - stepX, y0, x, y)
                        End Using
                    End If
                    Using b As New SolidBrush(colours(s))
                        g.FillEllipse(b, x - 4, y - 4, 8, 8)
                    End Using
                Next
                ' A date is written under its reading unless it would overlap the one before it.
                Dim label As String = FormatDateTime(readings(n).CurrentDate, DateFormat.ShortDate)
                Dim labelSize As SizeF = g.MeasureString(label, font)
                Dim labelX As Single = Math.Max(Math.Min(x - labelSize.Width / 2, r.Right - labelSize.Width), 0)
                If labelX > lastLabelRight Then
                    g.DrawString(label, font, Brushes.Black, labelX, r.Bottom + 4)
                    lastLabelRight = labelX + labelSize.Width + 4
                End If
            Next
            font.Dispose()
        Catch ex As Exception
            Dim oForm As New ErrorForm(ex, "Draw Blood Pressure Chart")
            oForm.ShowDialog()
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        DrawGraph(e.Graphics, False)
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' The chart scales with the panel, so the whole panel is repainted.
        Panel1.Invalidate()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim footerfont As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim footertext As String = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by GalsaLia!™ Software (www.vendor-site.example)"
        Dim footersize As SizeF = e.Graphics.MeasureString(footertext, footerfont)
        ' The footer goes 10 units below the bottom margin and is centred on the full page width.
        e.Graphics.DrawString(footertext, footerfont, Brushes.Black, (e.PageBounds.Width - footersize.Width) / 2, e.MarginBounds.Bottom + 10)
        footerfont.Dispose()
        DrawGraph(e.Graphics, True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged, dtpEnd.ValueChanged
        If loading Then Exit Sub
        RefreshReadings()
    End Sub

End Class
