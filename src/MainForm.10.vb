' Renders report pages for print jobs. Each function draws a heading on the page and fills the
' shared rtfPrinter control with text built from database queries for the current UserID. It then
' passes that text to FormatRange and returns the character offset where the next page should
' resume. PrintImmunization, PrintPeriod and PrintPermission build their content only when start
' is 0, so later pages reuse that content and begin at the top margin. PrintDiet draws its heading
' and rebuilds its content on every call. If an exception occurs, each function shows an ErrorForm
' and returns the full text length as the resume offset.
Imports System.Data.OleDb

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Printing Methods"
    ''' <summary>
    ''' Prints a title with the syringe icon. If the user has any scan of type 'immune', it adds a
    ''' "Scans Available" line. It then lists each vaccination in date order, followed by its notes
    ''' when they contain visible text. The return value is FormatRange's result and is used as
    ''' start for the next page.
    ''' </summary>
    Private Function PrintImmunization(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            Dim y As Integer = e.MarginBounds.Top

            ' Only the first page builds content. A later call with start > 0 skips the heading
            ' and the queries and continues the text already held in rtfPrinter.
            If start = 0 Then
                Dim titlef As New System.Drawing.Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                Dim regf As New System.Drawing.Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                Dim img As Image = My.Resources.Syringe_and_Vial
                Dim strDiaryType As String = ""
                Dim size As SizeF = e.Graphics.MeasureString("Immunization Records", titlef)
                ' The width keeps the image's aspect ratio at a fixed height of 48, so a 64x32
                ' image draws 96 wide. The title sits 10 past the image and is centred vertically
                ' by (48 - text height) / 2.
                e.Graphics.DrawImage(img, e.MarginBounds.Left, y, CSng((img.Width / img.Height) * 48), 48)
                e.Graphics.DrawString("Immunization Records", titlef, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng((img.Width / img.Height) * 48) + 10, y + ((48 - size.Height) / 2))
                ' 68 is the 48-unit image plus a 20-unit gap before the next block.
                y += 68
                Dim sql As String = "select * from hdScans where userid = " & UserID & " and type = 'immune'"
                Dim rd As OleDbDataReader = db.GetReader(sql)
                ' Only the existence of at least one matching row matters. No column of the scan
                ' row is read.
                If rd.Read Then
                    Dim icon As Image = My.Resources.picts
                    Dim sz As SizeF = e.Graphics.MeasureString("Scans Available", regf)
                    e.Graphics.DrawImage(icon, e.MarginBounds.Left, y, CSng((icon.Width / icon.Height) * 32), 32)
                    e.Graphics.DrawString("Scans Available", regf, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng((icon.Width / icon.Height) * 32) + 10, y + ((32 - sz.Height) / 2))
                    y += 68
                End If
                rd.Close()
                titlef.Dispose()
                regf.Dispose()


                rtfPrinter.Clear()
                ' tmprtf is a scratch control that turns each stored notes RTF into plain text. A
                ' note made only of formatting, with no visible characters, is then skipped.
                Dim tmprtf As New RichTextBoxEx
                sql = "select id, vaccination, datestamp, notes from hdImmunizations where userid = " & UserID & " order by datestamp"
                rd = db.GetReader(sql)
                Do While rd.Read

                    ' A zero-length selection at the end makes the SelectedRtf assignment append
                    ' instead of replacing existing text.
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' Each entry is its own small RTF document. The date is parsed with _ci and
                    ' printed as M/d/yyyy. A tab follows, then the vaccination name, which is
                    ' passed through RtfText before being embedded.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par {\fs20\b " & Convert.ToDateTime(rd("datestamp"), _ci).ToString("M/d/yyyy") & "" & vbTab & RtfText(rd("vaccination").ToString()) & "\par } }"
                    tmprtf.Rtf = rd("notes").ToString()
                    ' Notes are stored as RTF, so they are inserted as-is inside a group after an
                    ' italic "Notes:" label, not escaped like the vaccination name.
                    If tmprtf.Text <> "" Then rtfPrinter.SelectedRtf = "{\rtf1\ansi{\i Notes:\i0\par " & rd("notes").ToString() & " \par}}"


                Loop
                rd.Close()
                tmprtf.Dispose()
                ' Selecting all text and setting a white selection background overrides any
                ' background colour carried in by the embedded notes, so each run prints on white.
                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength
                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            ' Passes the current start, the end of the text and y as this page's top edge. On the
            ' first page y sits below the heading; on later pages it is the top margin.
            start = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return start
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Print Recommendations")
            ef.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function
    ''' <summary>
    ''' Prints a box with the average number of days between consecutive cycle start dates. Below it
    ''' comes a log of daily entries grouped by cycle, with the newest cycle first.
    ''' </summary>
    Private Function PrintPeriod(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            Dim y As Integer = e.MarginBounds.Top
            If start = 0 Then
                Dim titlef As New System.Drawing.Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                Dim regf As New System.Drawing.Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                Dim img As Image = My.Resources.Patient_Woman_1_Blue
                Dim first As Boolean = True
                Dim dates As New ArrayList
                Dim dt As DateTime
                Dim pdt As DateTime
                Dim rd As OleDbDataReader
                Dim days As Integer
                Dim total As Integer
                Dim str As String
                Dim st As String
                Dim average As Integer
                Dim st1 As String
                Dim size As SizeF
                Dim digit As Integer


                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

                size = e.Graphics.MeasureString("Menstrual Cycle", titlef)

                e.Graphics.DrawImage(img, e.MarginBounds.Left, y, CSng((img.Width / img.Height) * 48), 48)
                e.Graphics.DrawString("Menstrual Cycle", titlef, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng((img.Width / img.Height) * 48) + 10, y + ((48 - size.Height) / 2))
                y += 68


                st = "select * from hdMenstrual where userid = " & UserID & " order by startdate"
                rd = db.GetReader(st)
                ' Each record after the first adds the day gap from the previous start date. N
                ' records yield N-1 gaps; starts on days 1, 29 and 59 give gaps of 28 and 30.
                Do While rd.Read
                    dt = Convert.ToDateTime(rd("startdate"), _ci)

                    If Not first Then
                        days = DateDiff(DateInterval.Day, pdt, dt)
                        dates.Add(days)
                    End If
                    pdt = dt
                    first = False
                Loop
                rd.Close()
                total = 0
                ' Continuing that example, total is 58 and the average is 29. Assigning the Double
                ' quotient to an Integer rounds to nearest with ties to even, so 57 / 2 becomes
                ' 28.
                For Each digit In dates
                    total += digit
                Next
                ' With zero or one record dates.Count is 0, and 0 / 0 yields NaN. Converting NaN
                ' to Integer throws an overflow exception, which is caught here so the average
                ' prints as 0.
                Try
                    average = total / dates.Count
                Catch ex As Exception
                    average = 0
                End Try
                st1 = "Average Cycle: " & average & " days"
                size = e.Graphics.MeasureString(st1, regf)
                ' The grey box pads the text by 20 on each side. y then moves down by the box
                ' height plus a 20 gap, which is text height + 60.
                e.Graphics.FillRectangle(System.Drawing.Brushes.LightGray, New RectangleF(e.MarginBounds.X, y, size.Width + 40, size.Height + 40))
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, New Rectangle(e.MarginBounds.X, y, size.Width + 40, size.Height + 40))
                e.Graphics.DrawString(st1, regf, System.Drawing.Brushes.Black, e.MarginBounds.X + 20, y + 20)
                y += (size.Height + 60)
                titlef.Dispose()
                regf.Dispose()


                rtfPrinter.Clear()
                first = True
                ' The join repeats each cycle's start and last day on every daily row. Sorting
                ' newest cycle first, and days oldest first within a cycle, keeps each cycle's
                ' rows together for the header check below.
                st = "select c.cycleid, m.startdate, m.lastday, c.datestamp, c.flow, c.changes, c.notes from hdMenstrual m inner join hdMenstrualCycle c on c.cycleid = m.id where m.userid = " & UserID & " order by m.startdate desc, c.datestamp"
                rd = db.GetReader(st)
                Dim cycleid As String = ""
                Dim lastday As String = ""
                Dim tday As DateTime
                Dim tmprtf As New RichTextBoxEx
                Do While rd.Read
                    ' A header is written whenever cycleid changes, which is once per cycle group.
                    ' Duration counts both end days: a start on day 1 and a last day on day 5
                    ' measure to day 6, giving 5.
                    If cycleid <> rd("cycleid").ToString Then
                        str = vbCrLf & "Duration: " & DateDiff(DateInterval.Day, Convert.ToDateTime(rd("startdate"), _ci), Convert.ToDateTime(rd("lastday"), _ci).AddDays(1))
                        cycleid = rd("cycleid").ToString
                        ' lastday holds the last day of the previously printed, newer cycle. Cycle
                        ' is the day count from this cycle's last day to that one plus one; last
                        ' days on day 5 and day 33 give 29. The newest cycle has no Cycle value.
                        If lastday <> "" Then str = str & ", Cycle: " & DateDiff(DateInterval.Day, Convert.ToDateTime(rd("lastday"), _ci), Convert.ToDateTime(lastday, _ci).AddDays(1))
                        tday = Convert.ToDateTime(rd("lastday"), _ci)
                        lastday = tday.ToShortDateString
                        str = str & vbCr & vbLf & vbCr & vbLf
                        rtfPrinter.Select(rtfPrinter.TextLength, 0)
                        ' The header goes in as plain text. Its leading line break separates it
                        ' from the previous cycle's entries.
                        rtfPrinter.SelectedText = str
                    End If

                    tday = Convert.ToDateTime(rd("datestamp"), _ci)
                    ' One plain-text line per day shows the date, the flow value and the number of
                    ' pad changes.
                    str = tday.ToShortDateString & ": " & rd("flow").ToString & " (" & rd("changes").ToString & " pad changes)" & vbCr & vbLf
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    rtfPrinter.SelectedText = str
                    ' The same plain-text test as for immunizations: notes print only when they
                    ' contain visible text, followed by a line break.
                    tmprtf.Rtf = rd("notes").ToString
                    If tmprtf.Text <> "" Then
                        rtfPrinter.SelectedRtf = rd("notes").ToString
                        rtfPrinter.SelectedText = vbCr & vbLf
                    End If
                Loop
                rd.Close()
                tmprtf.Dispose()
                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength
                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            start = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return start
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Print Menstrual Cycle")
            ef.ShowDialog()
            ' On failure the end of the text is returned, so the job stops.
            Return rtfPrinter.TextLength
        End Try
    End Function
    ''' <summary>
    ''' Draws a header with the user's photo or, if there is none, an icon. The personal details are
    ''' drawn as one block of text directly on the page. The release wording is then placed in
    ''' rtfPrinter and laid out below the details by FormatRange.
    ''' </summary>
    Private Function PrintPermission(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            Dim y As Integer = e.MarginBounds.Top
            If start = 0 Then
                Dim titlef As New System.Drawing.Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                Dim regf As New System.Drawing.Font(settings.PrinterFont, 11, FontStyle.Regular, GraphicsUnit.Point)
                Dim img As Image = My.Resources.Medical_Symbol_2
                Dim rect As Rectangle = e.MarginBounds
                Dim age As Integer
                Dim temp1 As String = ""
                Dim temp As String = ""
                Dim rd As OleDbDataReader
                Dim st As String
                Dim headerString As String = "Permission/Personal ID Form"
                st = "select photo from hdPersonal where userid = " & UserID
                rd = db.GetReader(st)
                ' Only the first row's photo file name is used. temp stays empty when the user has
                ' no row.
                If rd.Read Then
                    temp = rd("photo").ToString
                End If
                rd.Close()
                Dim size As SizeF
                size = e.Graphics.MeasureString(headerString, titlef)
                ' The photo prints only when a file name exists and the file is found in
                ' WorkingFolder. printPicture is used only for its size: 150 high with the photo's
                ' aspect ratio, so a 300x400 photo gives 112 wide.
                If temp <> "" And IO.File.Exists(WorkingFolder & "\" & temp) Then
                    Dim origPicture As New Bitmap(WorkingFolder & "/" & temp)
                    Dim printPicture As New Bitmap(CInt(150 * (origPicture.Width / origPicture.Height)), 150)
                    e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    ' The photo fills the top-right corner. The title is bottom-aligned with it at
                    ' the left, and the rule under the title stops 20 short of the photo.
                    e.Graphics.DrawImage(origPicture, rect.Right - printPicture.Width, rect.Top, printPicture.Width, printPicture.Height)
                    e.Graphics.DrawString(headerString, titlef, System.Drawing.Brushes.Black, rect.Left, (rect.Top + printPicture.Height) - size.Height)
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, rect.Left, rect.Top + printPicture.Height, rect.Right - printPicture.Width - 20, rect.Top + printPicture.Height)
                    origPicture.Dispose()
                    y = rect.Top + printPicture.Height + 10
                    printPicture.Dispose()
                Else

                    e.Graphics.DrawImage(img, e.MarginBounds.Left, y, CSng((img.Width / img.Height) * 48), 48)
                    e.Graphics.DrawString(headerString, titlef, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng((img.Width / img.Height) * 48) + 10, y + ((48 - size.Height) / 2))
                    y += 68
                End If
                rtfPrinter.Clear()

                st = "select firstname, middlename, lastname, gender, weight, height, birthdate, address, haircolor, race, phone1, phone2, enotes from hdPersonal where userid = " & UserID
                rd = db.GetReader(st)
                ' The Finally closes the reader whether the block finishes or throws. An exception
                ' still reaches the outer Catch and the error form.
                Try
                rd.Read()
                ' DateDiff by year counts calendar-year boundaries, and 1 is subtracted when this
                ' year's birthday is still ahead.
                age = DateDiff(DateInterval.Year, Convert.ToDateTime(rd("birthdate"), _ci), Date.Now)
                If Convert.ToDateTime(rd("birthdate"), _ci).AddYears(age) > Date.Now Then age -= 1
                ' A birthdate later than now would give a negative age, so it is clamped to 0. A
                ' birthday on day 200 of the year, printed on day 60, has the year-boundary count
                ' reduced by 1.
                If age < 0 Then age = 0
                ' rtfPrinter briefly converts the enotes RTF to plain text for the Personal
                ' Characteristics line. It is cleared again before the release text is loaded.
                rtfPrinter.Rtf = rd("enotes").ToString
                ' The name prints as "Last, First Middle". Each phone line is added only when that
                ' field is non-empty.
                temp = rd("lastname").ToString & ", " & rd("firstname").ToString & " " & rd("middlename").ToString & vbNewLine
                temp = temp & rd("address").ToString.Trim & vbNewLine & vbNewLine
                If rd("phone1").ToString <> "" Then temp = temp & rd("phone1").ToString & " (Home)" & vbNewLine
                If rd("phone2").ToString <> "" Then temp = temp & rd("phone2").ToString & " (Alternate)" & vbNewLine
                temp = temp & vbNewLine
                temp = temp & "Birth date: " & FormatDateTime(Convert.ToDateTime(rd("birthdate"), _ci), DateFormat.ShortDate) & vbNewLine
                temp = temp & "Age: " & age & vbNewLine
                temp = temp & "Gender: " & rd("gender").ToString & vbNewLine
                temp = temp & "Race: " & rd("race").ToString & vbNewLine
                temp = temp & "Weight: " & rd("weight").ToString & vbNewLine
                temp = temp & "Height: " & rd("height").ToString & vbNewLine
                temp = temp & "Hair Color: " & rd("haircolor").ToString & vbNewLine
                temp = temp & "Personal Characteristics: " & rtfPrinter.Text & vbNewLine
                rtfPrinter.Clear()
                ' The details block uses a fixed 11-point font, not the configured size. It is
                ' drawn in one DrawString call, and y advances by its measured height plus 50 to
                ' leave room before the release text.
                size = e.Graphics.MeasureString(temp, regf)
                e.Graphics.DrawString(temp, regf, System.Drawing.Brushes.Black, rect.Left, y)
                y += (size.Height + 50)
                titlef.Dispose()
                regf.Dispose()

                ' The reader is still open here because it closes only in the Finally. The child's
                ' first and last names are escaped with RtfText, and the release period comes from
                ' the two date pickers as short dates.
                rtfPrinter.Rtf = "{\rtf1\ansi " & _
                    "\fs20\b0 I hereby give permission for any and all " & _
                    "medical attention necessary to be administered to my child {\b " & _
                    RtfText(rd("firstname").ToString) & " " & RtfText(rd("lastname").ToString) & "} in the event of accident, " & _
                    "injury, sickness, etc. until such " & _
                    "time as I may be contacted. \par\par " & _
                    "I give permission for treatment of my child as may be required " & _
                    "and determined by the " & _
                    "appropriate health care professional who is present. \par\par " & _
                    "This release is effective from \b " & dtReleaseStart.Value.ToShortDateString & _
                    "\b0  to \b " & dtReleaseEnd.Value.ToShortDateString & "\b0. " & _
                    "I hereby assume responsibility for payment of such treatment. " & _
                    "\par\par\par " & _
                    "__________________________________________________\par " & _
                    "Parent/Guardian (Signature)" & _
                    "\par\par\par " & _
                    "__________________________________________________\par " & _
                    "Printed Name\par\par\par _____________________\par " & _
                    "Date" & _
                    "\par\par" & _
                    "}"

                Finally
                rd.Close()
                End Try
                ' Sets the whole release text to a white background before layout, as the other
                ' reports do.
                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength
                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            start = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return start
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Print Release Form")
            ef.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function
    ''' <summary>
    ''' Prints either per-day calorie totals or itemised foods with a total for each day, depending
    ''' on rbTotals. There is no start = 0 check, so every call redraws the heading and rebuilds the
    ''' full text before FormatRange continues from start.
    ''' </summary>
    Private Function PrintDiet(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            Dim rect As Rectangle = e.MarginBounds
            Dim y As Integer = rect.Top
            Dim titlef As New System.Drawing.Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            Dim regf As New System.Drawing.Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            Dim img As Image = My.Resources.Herb_Mix
            Dim strDiaryType As String = ""
            Dim size As SizeF
            size = e.Graphics.MeasureString("Diet Diary", titlef)
            e.Graphics.DrawImage(img, e.MarginBounds.Left, y, CSng((img.Width / img.Height) * 48), 48)
            e.Graphics.DrawString("Diet Diary", titlef, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng((img.Width / img.Height) * 48) + 10, y + ((48 - size.Height) / 2))
            titlef.Dispose()
            y += 68
            rtfPrinter.Clear()
            rtfPrinter.Font = regf
            Dim sql As String
            Dim rd As OleDbDataReader
            If rbTotals.Checked Then
                rtfPrinter.Rtf = "{\rtf1\ansi {\fs24\b Daily Calorie Totals\b0} \par \par \par }"
                ' The end date is included by comparing with less than the day after it. The start
                ' and end dates are written as MM/dd/yyyy in the invariant culture inside #
                ' delimiters. Rebuilding a date from its month, day and year drops the time, so
                ' grouping and ordering work per calendar day.
                sql = "select sum(calories) as tcalories, cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) as datestamp from hdCalories where userid = " & UserID & " and datestamp >= #" & dtpCalPrintStart.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & dtpCalPrintEnd.Value.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# group by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp))) order by cvdate(cstr(month(datestamp)) + '/' + cstr(day(datestamp)) + '/' + cstr(year(datestamp)))"
                rd = db.GetReader(sql)
                Do While rd.Read
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi " & _
                        "\b " & Convert.ToDateTime(rd("datestamp"), _ci).ToString("MM/dd/yyyy") & "\b0 : " & _
                        " " & rd("tcalories") & " calories\par " & _
                    "}"
                Loop
                rd.Close()
            Else
                ' rcalories is the running total for the day in dt. isday stays True until the
                ' first row is read.
                Dim rcalories As Integer = 0
                Dim isfirst As Boolean = False
                Dim isday As Boolean = True
                Dim dt As String = ""
                sql = "select * from hdCalories where userid = " & UserID & " and datestamp >= #" & dtpCalPrintStart.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and datestamp < #" & dtpCalPrintEnd.Value.AddDays(1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# order by datestamp"
                rd = db.GetReader(sql)
                Do While rd.Read
                    ' The first row sets Rtf, replacing the whole content with the title and the
                    ' first day's heading. When the range has no rows, only the final "Daily
                    ' Total: 0" line below is added.
                    If isday Then
                        rtfPrinter.Rtf = "{\rtf1\ansi\fs24\b Daily Calorie Details\par \par " & Convert.ToDateTime(rd("datestamp"), _ci).ToShortDateString & "\b0 \par \par \par }"
                        dt = Convert.ToDateTime(rd("datestamp"), _ci).ToShortDateString
                        rcalories = 0
                        isday = False
                    End If
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' When the date changes, the previous day's total is written and reset, and
                    ' the new day's heading follows before the current item. This depends on the
                    ' query's ordering by datestamp.
                    If dt <> Convert.ToDateTime(rd("datestamp"), _ci).ToShortDateString Then
                        rtfPrinter.SelectedRtf = "{\rtf1\ansi " & _
                            "{\par \b Daily Total: \b0 " & rcalories & " calories \par \par \par }" & _
                        "}"
                        rcalories = 0

                        dt = Convert.ToDateTime(rd("datestamp"), _ci).ToShortDateString
                        rtfPrinter.SelectedRtf = "{\rtf1\ansi" & _
                            "\fs24\b " & dt & "\b0 \par \par }"
                    End If
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi " & _
                        "{" & RtfText(rd("fooditem").ToString) & " : " & _
                        rd("calories") & "}\par " & _
                    "}"
                    ' Convert.ToInt32 throws on a null calories value. That exception ends this
                    ' page in the outer Catch.
                    rcalories += Convert.ToInt32(rd("calories"))
                Loop
                ' The last day has no following date change, so its total is written after the
                ' loop ends.
                rtfPrinter.Select(rtfPrinter.TextLength, 0)
                rtfPrinter.SelectedRtf = "{\rtf1\ansi " & _
                    "{\par \b Daily Total: \b0 " & rcalories & " calories \par\par }" & _
                "}"
                rd.Close()
                rtfPrinter.BackColor = Color.White

            End If

            rtfPrinter.SelectionStart = 0
            rtfPrinter.SelectionLength = rtfPrinter.TextLength
            rtfPrinter.SelectionBackColor = Color.White
            rtfPrinter.BackColor = Color.White
            ' Rebuilding the same text on every call keeps start pointing at the same position on
            ' each page, as long as the data has not changed between pages.
            start = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return start
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Print Diet Diary")
            ' After the error form closes, the end of the text is returned, so the job stops.
            ef.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function

#End Region
End Class
