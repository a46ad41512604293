' Prints a calorie diary, an appointment list and a blank diet worksheet through one shared
' PrintDocument, and opens a scanning dialog tied to whatever record is picked in the form's
' lists. Each print button sets PrintTodayDoc.DocumentName and calls Print. BeginPrint resets the
' shared fields printpos, printlen and printapptsdirect and decides whether a cover page comes
' first. Each PrintPage maps the document name to printpos and calls PrintOtherForms, which draws
' a footer and dispatches to one report routine. Text reports rebuild rtfPrinter's whole text on
' every page and render from the shared offset printlen, returning where the next page should
' resume.
Imports System.Data.OleDb
Imports System.Globalization

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Builds the selected day's calorie diary into rtfPrinter and prints the part from character
    ''' start onward below the header. Returns the offset where the next page should resume, or the
    ''' end of the text after an error has been shown, so the job stops.
    ''' </summary>
    Private Function PrintDailyDiet(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        ' Stays 0 unless the render step or the error path assigns it, and is the function's
        ' result.
        Dim newstart As Integer
        Dim linedata As String
        Dim reader As OleDbDataReader
        Dim newpage, firstline As Boolean
        Dim boldtitle, boldfont As Font
        Dim imgLogo As Image
        Dim yPos As Integer
        Dim sizeText As SizeF
        Dim title As String
        Dim strSQL As String
        ' Running calorie sum for the current date heading, written out as the daily total.
        Dim daycals As Integer
        Dim cursize As Int32

        Try

            '	set up header

            yPos = e.MarginBounds.Top
            boldtitle = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            boldfont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            imgLogo = My.Resources.Herb_Mix
            title = ""

            sizeText = e.Graphics.MeasureString("Diet Diary", boldtitle)
            ' The logo is drawn 48 units high with its width scaled to keep the image's aspect
            ' ratio, so a 200x100 image becomes 96 wide; the title's x position reuses the same
            ' width plus a 10-unit gap.
            e.Graphics.DrawImage(imgLogo, e.MarginBounds.Left, yPos, CType(imgLogo.Width / imgLogo.Height * 48, Int32), 48)
            ' Centres the title vertically against the 48-unit logo: a title 26 units tall starts
            ' (48 - 26) / 2 = 11 units below yPos.
            e.Graphics.DrawString("Diet Diary", boldtitle, Brushes.Black, e.MarginBounds.Left + CType(imgLogo.Width / imgLogo.Height * 48, Int32) + 10, yPos + ((48 - sizeText.Height) / 2))

            ' Moves below the 48-unit logo plus a 20-unit gap, so the RTF body starts under the
            ' header on every page.
            yPos += 68

            ' The text is rebuilt from the database on every page, so it must be cleared first;
            ' the start offset, not the text itself, records how much has already printed.
            rtfPrinter.Clear()

            rtfPrinter.Font = boldfont

            cursize = 0

            '	skip the first entries if they have already been printed
            '		we skip the first entries - not skip over the first
            '		lines of the text in the line tracker is for the rich text box.  this way we can gather how many lines
            '		are originally in the record, and then skip lines within the record in subsequent attempts to get
            '		the lines and print the data.

            newpage = False

            firstline = True

            newstart = 0
            title = ""


            ' Selects the current user's entries from midnight of the picked day up to, but not
            ' including, midnight of the next day. Dates are written MM/dd/yyyy with the invariant
            ' culture inside # delimiters, the Access date-literal form, so the query does not
            ' depend on regional settings.
            strSQL = "select * from hdCalories where userid = " + CStr(UserID) + " and datestamp >= #" + dtDiet.Value.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) + "# and datestamp < #" + dtDiet.Value.AddDays(1).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) + "# order by datestamp"

            reader = db.GetReader(strSQL)

            '	loop through all entries
            While reader.Read()
                '	select records after specified time
                '		accomdate printing the current page of the current record (reader)
                '		if some already printed of the current record (reader)

                If firstline Then
                    ' Only the first row writes the report heading and the date subheading and
                    ' starts the sum. With no rows this never runs, so the text holds just a
                    ' "Daily Total: 0 calories" line.
                    rtfPrinter.Rtf = "{\rtf1\ansi\fs24\b Daily Calorie Details\par \par " + Convert.ToDateTime(reader("datestamp"), _ci).ToShortDateString() + "\b0 \par \par \par }"
                    title = Convert.ToDateTime(reader("datestamp"), _ci).ToShortDateString()
                    daycals = 0
                    firstline = False
                End If
                ' Puts the caret at the end so each SelectedRtf assignment appends instead of
                ' replacing text.
                rtfPrinter.Select(rtfPrinter.TextLength, 0)
                ' When a row's short date differs from the current heading, the previous day's
                ' total is written, the sum restarts and a new date heading follows.
                If title <> Convert.ToDateTime(reader("datestamp"), _ci).ToShortDateString Then
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi {\par \b Daily Total: \b0 " + CStr(daycals) + " calories \par \par \par }}"
                    daycals = 0
                    title = Convert.ToDateTime(reader("datestamp"), _ci).ToShortDateString()
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi\fs24\b " + title + "\b0 \par \par }"
                End If
                ' The food name passes through RtfText so its characters are not read as RTF
                ' control codes; the calories value is inserted as is.
                rtfPrinter.SelectedRtf = "{\rtf1\ansi {" & RtfText(reader("fooditem").ToString()) & " : " & reader("calories") & "}\par }"
                ' Convert.ToInt32 throws on a non-numeric or null calories value, which sends the
                ' whole page to the error handler.
                daycals += Convert.ToInt32(reader("calories"))
            End While

            rtfPrinter.Select(rtfPrinter.TextLength, 0)
            ' The last day's total is written after the loop because the in-loop total is only
            ' emitted when the date changes.
            rtfPrinter.SelectedRtf = "{\rtf1\ansi {\par \b Daily Total: \b0 " + CStr(daycals) + " calories \par\par }}"

            reader.Close()

            ' Renders the text from start to its end in the area below yPos and returns the offset
            ' of the first character that did not fit. PrintOtherForms compares it with TextLength
            ' to decide whether another page is needed.
            newstart = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, yPos)

        Catch excp As Exception
            Dim eform = New ErrorForm(excp, "Print Diet Diary (Daily)")
            eform.ShowDialog()
            ' Returning the full length makes the caller treat the job as finished, so a failing
            ' query does not loop over pages.
            newstart = rtfPrinter.TextLength
        End Try

        Return newstart

    End Function

    ''' <summary>
    ''' The report is chosen by DocumentName in the PrintPage handler, so the name string here must
    ''' match the one tested there.
    ''' </summary>
    Private Sub btnPrintToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintToday.Click

        ' Printer settings chosen in the dialog are copied onto the document; cancelling prints
        ' nothing.
        If dlgPrint.ShowDialog(Me) = DialogResult.OK Then
            PrintTodayDoc.PrinterSettings = dlgPrint.PrinterSettings
            PrintTodayDoc.DocumentName = "GalsaLia Daily Diet"
            PrintTodayDoc.Print()
        End If

    End Sub

    ''' <summary>
    ''' Same document as the diary, told apart only by its name. BeginPrint sets printapptsdirect
    ''' for the job, so the list uses the dtApptFrom/dtApptTo range.
    ''' </summary>
    Private Sub btnPrintAppts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAppts.Click

        If dlgPrint.ShowDialog(Me) = DialogResult.OK Then
            PrintTodayDoc.PrinterSettings = dlgPrint.PrinterSettings
            PrintTodayDoc.DocumentName = "GalsaLia Appointments"
            PrintTodayDoc.Print()
        End If

    End Sub

    ''' <summary>
    ''' Builds every appointment in the chosen range, with its doctor and discussion points, into
    ''' rtfPrinter and prints from start onward. It returns the resume offset, or the full length
    ''' after an error.
    ''' </summary>
    Private Function PrintAppointments(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Dim newstart As Integer
        Dim reader, readerpts As OleDbDataReader
        Dim boldtitle, boldfont As Font
        Dim imgLogo As Image
        Dim yPos As Integer
        Dim sizeText As SizeF
        Dim title As String
        Dim strSQL As String
        Dim dtAppt As Date
        Dim drDoc As DoctorInfo
        Dim prtpoints As String

        Try

            '	set up header

            yPos = e.MarginBounds.Top
            boldtitle = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            boldfont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            imgLogo = My.Resources.Calendar
            title = ""

            sizeText = e.Graphics.MeasureString("Appointments", boldtitle)
            e.Graphics.DrawImage(imgLogo, e.MarginBounds.Left, yPos, CType(imgLogo.Width / imgLogo.Height * 48, Int32), 48)
            e.Graphics.DrawString("Appointments", boldtitle, Brushes.Black, e.MarginBounds.Left + CType(imgLogo.Width / imgLogo.Height * 48, Int32) + 10, yPos + ((48 - sizeText.Height) / 2))

            yPos += 68

            rtfPrinter.Clear()

            rtfPrinter.Font = boldfont

            ' printapptsdirect is True from BeginPrint until EndPrint, so a PrintTodayDoc job
            ' always takes this branch. Its range is inclusive at both ends down to the second;
            ' the other branch takes whole days, with the end day included through AddDays(1) and
            ' <.
            If printapptsdirect Then
                '	selected just like the form - no date
                strSQL = "select a.id as apptid, a.datestamp, a.subject, d.* from hdAppointments a inner join hdDoctor d on d.id = a.doctorid where a.userid = " _
                + CStr(UserID) + " and a.datestamp >= #" + dtApptFrom.Value.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) + "# and a.datestamp <= #" + dtApptTo.Value.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) _
                    + "# order by a.datestamp"
            Else
                strSQL = "select a.id as apptid, a.datestamp, a.subject, d.* from hdAppointments a inner join hdDoctor d on d.id = a.doctorid where a.userid = " _
                + CStr(UserID) + " and a.datestamp >= #" + dtApptStart.Value.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) + "# and a.datestamp < #" + dtApptEnd.Value.AddDays(1).ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) _
                    + "# order by a.datestamp"
            End If

            reader = db.GetReader(strSQL)

            '	loop through all entries
            While reader.Read()
                ' The appointment id is aliased to apptid so that "id" here is the hdDoctor id
                ' from d.*; without the alias the two id columns would clash.
                drDoc = New DoctorInfo(Convert.ToInt32(reader("id")), reader("firstname").ToString(), reader("middle").ToString(), reader("lastname").ToString(), reader("title").ToString(), reader("creds").ToString(), reader("doctype").ToString(), reader("practice").ToString(), reader("phone").ToString(), reader("address").ToString(), reader("notes").ToString())
                dtAppt = Convert.ToDateTime(reader("datestamp"), _ci)
                rtfPrinter.Select(rtfPrinter.TextLength, 0)
                ' Each appointment begins with a bold line holding its date, its 12-hour time and
                ' its escaped subject.
                rtfPrinter.SelectedRtf = "{\rtf1\ansi\fs24\b " + dtAppt.ToShortDateString() + " at " + dtAppt.ToString("h:mm tt") + " - " + RtfText(reader("subject").ToString) + "\b0 \par }"
                rtfPrinter.Select(rtfPrinter.TextLength, 0)
                ' The font table makes f0 the printer font and f1 Wingdings for the bullet. \li720
                ' and \ri720 indent the doctor block by 720 twips (half an inch) on each side, and
                ' the topics get 1080 twips.
                prtpoints = "{\rtf1\ansi" & _
                    "{\fonttbl{\f0\fswiss\fcharset0 " + settings.PrinterFont + ";}{\f1\fnil\fprq2\fcharset2 Wingdings;}}" & _
                    "{\li720\ri720 " + RtfText(drDoc.ToString()) + "\par\par\i Discussion Topics:\i0\par {\li1080\ri1080 "
                '   and now add points discussed at this appointment
                strSQL = "select [pointid], [point], notes from hdDiscussion where apptid = " + reader("apptid").ToString + " and userid = " + CStr(UserID)
                ' A second reader is opened on the same SysDB while the outer reader is still
                ' open, and it is closed before the next appointment row is read.
                readerpts = db.GetReader(strSQL)
                While readerpts.Read()
                    ' Each point is the letter q in the Wingdings font f1 followed by the point
                    ' and its notes, both escaped. RTF \fs is in half-points, so a 10-point
                    ' printer font becomes \fs20.
                    prtpoints = prtpoints + "{\f1\fs24 q} {\f0\fs" + CStr(settings.PrinterFontSize * 2) + "\b0 " & RtfText(readerpts("point").ToString()) & "\b0 \par \par " & RtfText(readerpts("notes").ToString()) & "}\par "
                End While
                readerpts.Close()
                ' The trailing braces close the groups opened in prtpoints before the fragment is
                ' inserted at the end of the text.
                rtfPrinter.SelectedRtf = prtpoints + vbCrLf + "\par }\par\par }}"
            End While

            reader.Close()

            newstart = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, yPos)

        Catch excp As Exception
            Dim eform = New ErrorForm(excp, "Print Appointments")
            eform.ShowDialog()
            newstart = rtfPrinter.TextLength
        End Try

        Return newstart

    End Function

    ''' <summary>
    ''' Draws a one-page ruled form with Food Item, Date/Time and Calories columns and no database
    ''' content; the db argument is not read.
    ''' </summary>
    Private Sub PrintDietWorksheet(ByRef db As SysDB, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim title As String
        Dim boldfont, reportfont As Font
        Dim x As Integer
        Dim imgLogo As Image
        Dim yPos As Integer
        Dim sizeText As SizeF
        Dim stringFormat As StringFormat
        Dim rect As RectangleF
        Dim xstart As Integer
        Dim xend As Integer
        Dim xstart2 As Integer
        Dim xend2 As Integer
        Dim xstart3 As Integer
        Dim xend3 As Integer

        Try

            '	set up header

            yPos = e.MarginBounds.Top
            boldfont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            reportfont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            imgLogo = My.Resources.Herb_Mix
            title = ""

            stringFormat = New StringFormat()
            stringFormat.Alignment = StringAlignment.Center

            sizeText = e.Graphics.MeasureString("Diet Worksheet", boldfont)
            e.Graphics.DrawImage(imgLogo, e.MarginBounds.Left, yPos, CType(imgLogo.Width / imgLogo.Height * 48, Int32), 48)
            e.Graphics.DrawString("Diet Worksheet", boldfont, Brushes.Black, e.MarginBounds.Left + CType(imgLogo.Width / imgLogo.Height * 48, Int32) + 10, yPos + ((48 - sizeText.Height) / 2))

            yPos += 68

            sizeText = e.Graphics.MeasureString("Food Item", reportfont)
            ' The Food Item heading spans the left half of the margin area, shifted 30 units left,
            ' and each heading is centred in its rectangle by stringFormat.
            rect = New RectangleF(e.MarginBounds.Left - 30, yPos, e.MarginBounds.Width / 2, sizeText.Height)
            e.Graphics.DrawString("Food Item", reportfont, Brushes.Black, rect, stringFormat)
            sizeText = e.Graphics.MeasureString("Date/Time", reportfont)
            ' Date/Time takes the third quarter of the width, and Calories below takes the last
            ' quarter.
            rect = New RectangleF(e.MarginBounds.Left + (e.MarginBounds.Width / 2) - 30, yPos, e.MarginBounds.Width / 4, sizeText.Height)
            e.Graphics.DrawString("Date/Time", reportfont, Brushes.Black, rect, stringFormat)
            sizeText = e.Graphics.MeasureString("Calories", reportfont)
            rect = New RectangleF(e.MarginBounds.Left + ((e.MarginBounds.Width / 4) * 3), yPos, e.MarginBounds.Width / 4, sizeText.Height)
            e.Graphics.DrawString("Calories", reportfont, Brushes.Black, rect, stringFormat)

            ' Leaves one 33-unit row gap under the headings, matching the spacing of the ruled
            ' lines.
            yPos = CInt(yPos + (sizeText.Height + 33))

            '   we have header information above - set up lines to write information horizontally
            xstart = e.MarginBounds.Left + 5
            ' Segment ends come from MarginBounds.Width + 120 rather than from the left margin.
            ' With a width of 640 the total is 760, giving segments from Left+5 to 370, 385 to 560
            ' and 575 to 750, with 15-unit gaps between columns.
            xend = CInt(((e.MarginBounds.Width + 120) / 2) - 10)
            xstart2 = CInt(((e.MarginBounds.Width + 120) / 2) + 5)
            xend2 = CInt(((e.MarginBounds.Width + 120) / 4 * 3) - 10)
            xstart3 = CInt(((e.MarginBounds.Width + 120) / 4 * 3) + 5)
            xend3 = CInt(((e.MarginBounds.Width + 120) - 10))

            ' Draws 24 rows of three segments, each 33 units below the last, so the rules cover 24
            ' × 33 = 792 units below the headings.
            For x = 0 To 23
                e.Graphics.DrawLine(Pens.Black, xstart, yPos, xend, yPos)
                e.Graphics.DrawLine(Pens.Black, xstart2, yPos, xend2, yPos)
                e.Graphics.DrawLine(Pens.Black, xstart3, yPos, xend3, yPos)
                yPos += 33
            Next

        Catch excp As Exception
            Dim eform = New ErrorForm(excp, "Print Diet Worksheet")
            eform.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' The worksheet name makes BeginPrint skip the cover page, and the report always ends after
    ''' one page.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        If dlgPrint.ShowDialog(Me) = DialogResult.OK Then
            PrintTodayDoc.PrinterSettings = dlgPrint.PrinterSettings
            PrintTodayDoc.DocumentName = "GalsaLia Diet Worksheet"
            PrintTodayDoc.Print()
        End If

    End Sub

    '   the other print forms procedures are called to print the other documents
    '       the name of the document has been set

    Private Function PrintOtherForms(ByVal measure As Boolean, ByVal startpos As Integer, ByRef e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Dim title As String
        Dim dt As SysDB
        Dim graphcpy As Graphics
        Dim docfont As Font
        Dim lastsize As Int32 = 0
        Dim buffer As Int32
        Dim bottompos As Integer
        Dim sizeText As SizeF

        ' A new SysDB is made for each page and closed at the end of the method, so report readers
        ' do not outlive the page.
        dt = New SysDB

        '   font for galsalia footer
        docfont = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point)
        graphcpy = e.Graphics

        bottompos = e.MarginBounds.Bottom + 10
        ' Footer text built from the current date and time, so each page shows the moment it was
        ' rendered.
        title = "Printed on " & DateTime.Now.ToShortDateString() & " at " & DateTime.Now.ToShortTimeString() & " by GalsaLia!™ Software (www.software-vendor.example)"
        sizeText = e.Graphics.MeasureString(title, docfont)
        ' Centred on the full page width and placed 10 units below the bottom margin, outside the
        ' area the reports use.
        e.Graphics.DrawString(title, docfont, Brushes.Black, (e.PageBounds.Width - sizeText.Width) / 2, e.MarginBounds.Bottom + 10)
        docfont.Dispose()
        bottompos = CInt(bottompos + (sizeText.Height + 10))

        ' printlen is the shared resume offset. Each text report is called with it and returns the
        ' next offset; at or past TextLength, FormatRangeDone is called and printlen goes back to
        ' 0 for the next job. Otherwise another page event follows, which rebuilds the text and
        ' resumes there: for example, a 5000-character text whose first page returns 2300 prints
        ' from 2300 on page two.
        Select Case printpos
            Case 0
                '			print today document
                printlen = PrintDailyDiet(dt, printlen, e)

                '					detect if more text available
                If printlen >= rtfPrinter.TextLength Then
                    rtfPrinter.FormatRangeDone()
                    printlen = 0
                    e.HasMorePages = False
                Else
                    e.HasMorePages = True
                End If
            Case 1
                '			print appointments
                printlen = PrintAppointments(dt, printlen, e)

                '					detect if more text available
                If printlen >= rtfPrinter.TextLength Then
                    rtfPrinter.FormatRangeDone()
                    printlen = 0
                    e.HasMorePages = False
                Else
                    e.HasMorePages = True
                End If
            ' The worksheet is always a single page, so no offset is kept.
            Case 2
                '			print diet worksheet
                PrintDietWorksheet(dt, e)
                e.HasMorePages = False
            ' Uses the same resume-offset handshake as the diary and the appointments.
            Case 3
                '			print pain chart data
                printlen = PrintPainData(dt, printlen, e)

                '					detect if more text available
                If printlen >= rtfPrinter.TextLength Then
                    rtfPrinter.FormatRangeDone()
                    printlen = 0
                    e.HasMorePages = False
                Else
                    e.HasMorePages = True
                End If
            Case 4
                '			print bp data
                printlen = PrintBPData(dt, printlen, e)

                '					detect if more text available
                If printlen >= rtfPrinter.TextLength Then
                    rtfPrinter.FormatRangeDone()
                    printlen = 0
                    e.HasMorePages = False
                Else
                    e.HasMorePages = True
                End If
        End Select

        dt.CloseConnection()

        Return buffer

    End Function

    ''' <summary>
    ''' Runs once per job before the first page, so shared state from an earlier job cannot leak
    ''' into this one.
    ''' </summary>
    Private Sub PrintTodayDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintTodayDoc.BeginPrint

        '	we need to print the cover page of some sort for other forms
        '	the rest of the setup is for the document itself

        printpos = 0
        ' Every text report starts from the first character.
        printlen = 0
        ' Held True for the job's duration so the appointment report uses the dtApptFrom/dtApptTo
        ' range; EndPrint clears it.
        printapptsdirect = True

        ' Only the worksheet goes without a cover page; every other document name gets one.
        If PrintTodayDoc.DocumentName = "GalsaLia Diet Worksheet" Then
            printcover = False
        Else
            printcover = True
        End If

    End Sub

    ''' <summary>
    ''' Runs after the last page so code that calls PrintAppointments outside a print job gets the
    ''' whole-day range by default.
    ''' </summary>
    Private Sub PrintTodayDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintTodayDoc.EndPrint

        '	reset default printing method
        printapptsdirect = False

    End Sub

    '-- If the user is registered, don't print the watermark.

    Private Sub PrintTodayDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintTodayDoc.PrintPage

        ' The watermark is drawn on every page, the cover page included, whenever the user is not
        ' registered.
        If Not UserRegistered Then PrintWatermark(e)

        ' The cover takes the whole first page event; clearing printcover and setting HasMorePages
        ' forces a second event in which the report itself prints.
        If printcover Then
            PrintCoverPage(e)
            printcover = False
            e.HasMorePages = True
        Else
            ' The names must match those set by the buttons exactly. An unmatched name leaves
            ' printpos as it was, which is 0 (the diary) after BeginPrint.
            Select Case PrintTodayDoc.DocumentName
                Case "GalsaLia Daily Diet"
                    printpos = 0
                Case "GalsaLia Appointments"
                    printpos = 1
                Case "GalsaLia Diet Worksheet"
                    printpos = 2
                Case "GalsaLia Pain Chart Data"
                    printpos = 3
                Case "GalsaLia Blood Pressure Data"
                    printpos = 4
            End Select

            ' The return value is ignored; paging is controlled only through e.HasMorePages, which
            ' PrintOtherForms sets.
            PrintOtherForms(False, printpos, e)
        End If

    End Sub

    Private Sub LinkRegistration_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRegistration.LinkClicked

    End Sub

    ''' <summary>
    ''' This handler is bound to Button4. A ReferenceID of -1 ties the scan to no particular record,
    ''' only to the user and scan type.
    ''' </summary>
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmscan As ScanItem

        frmscan = New ScanItem
        With frmscan
            .UserID = UserID
            .ReferenceID = -1
            .WorkingFolder = WorkingFolder
            .ScanType = "insurance"
            .ShowDialog(Me)
        End With

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmscan As ScanItem

        frmscan = New ScanItem
        With frmscan
            .UserID = UserID
            .ReferenceID = -1
            .WorkingFolder = WorkingFolder
            .ScanType = "personal"
            .ShowDialog(Me)
        End With

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frmscan As ScanItem
        Dim doc As DoctorInfo

        ' The selected item is cast to DoctorInfo, so the list must hold DoctorInfo objects; with
        ' nothing selected only a prompt is shown.
        If lbDoctorList.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            doc = CType(lbDoctorList.SelectedItem, DoctorInfo)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "doctor"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select a doctor from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim frmscan As ScanItem

        frmscan = New ScanItem
        With frmscan
            .UserID = UserID
            .ReferenceID = -1
            .WorkingFolder = WorkingFolder
            .ScanType = "contacts"
            .ShowDialog(Me)
        End With

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim frmscan As ScanItem
        Dim doc As KnownCondition

        ' When both lists have a selection the conditions list wins, so an allergy scan needs no
        ' condition selected.
        If lbConditions.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            doc = CType(lbConditions.SelectedItem, KnownCondition)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "conditions"
                .ShowDialog(Me)
            End With
        ElseIf lbAllergies.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            doc = CType(lbAllergies.SelectedItem, KnownCondition)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "allergies"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select an item from one of the boxes below.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim frmscan As ScanItem

        frmscan = New ScanItem
        With frmscan
            .UserID = UserID
            .ReferenceID = -1
            .WorkingFolder = WorkingFolder
            .ScanType = "diet"
            .ShowDialog(Me)
        End With

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim frmscan As ScanItem
        Dim doc As Symptom

        ' Scans here carry the ID of the selected Symptom item.
        If cbSymptoms.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            doc = CType(cbSymptoms.SelectedItem, Symptom)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "galsalia"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select an entry from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim frmscan As ScanItem
        Dim doc As Recommendation

        ' The selected item is cast to Recommendation and its ID becomes the scan reference.
        If cbRecommendDate.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            doc = CType(cbRecommendDate.SelectedItem, Recommendation)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "recommend"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select an entry from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim frmscan As ScanItem
        Dim doc As Prescription

        ' The selected item is cast to Prescription and its ID becomes the scan reference.
        If lbPrescriptions.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            doc = CType(lbPrescriptions.SelectedItem, Prescription)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "prescriptions"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select a prescription from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Dim frmscan As ScanItem
        Dim doc As Supplement

        ' The selected item is cast to Supplement and its ID becomes the scan reference.
        If lbSupplements.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            doc = CType(lbSupplements.SelectedItem, Supplement)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "supplements"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select a supplement from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim frmscan As ScanItem
        Dim doc As Symptom

        If cbEyeExamDate.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            ' Items in the eye exam list are cast to Symptom, so the list must hold Symptom
            ' objects or the cast throws.
            doc = CType(cbEyeExamDate.SelectedItem, Symptom)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "eyeexam"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select an entry from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim frmscan As ScanItem
        Dim doc As ResearchItem

        If cbResearchTitle.SelectedIndex <> -1 Then
            frmscan = New ScanItem
            ' The selected item is cast to ResearchItem and its ID becomes the scan reference.
            doc = CType(cbResearchTitle.SelectedItem, ResearchItem)
            With frmscan
                .UserID = UserID
                .ReferenceID = doc.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "research"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select an entry from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        ' The help file name is relative, so it is resolved against the process's current
        ' directory.
        Help.ShowHelp(Me, "GalsaLia.chm")

    End Sub


    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim frmscan As ScanItem
        Dim appt As AppointmentData

        ' Only the first selected row is used, and its Tag must hold the AppointmentData placed
        ' there when the list was filled.
        If lvAppointments.SelectedIndices.Count > 0 Then
            frmscan = New ScanItem
            appt = CType(lvAppointments.Items(lvAppointments.SelectedIndices(0)).Tag, AppointmentData)
            With frmscan
                .UserID = UserID
                .ReferenceID = appt.ID
                .WorkingFolder = WorkingFolder
                .ScanType = "appointments"
                .ShowDialog(Me)
            End With
        Else
            MessageBox.Show("Please select an entry from the list", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Bound to both pickers, so changing either end of the range reloads the appointment list with
    ''' the current pair of values.
    ''' </summary>
    Private Sub dtApptFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtApptFrom.ValueChanged, dtApptTo.ValueChanged

        LoadAppts(dtApptFrom.Value, dtApptTo.Value)

    End Sub

End Class
