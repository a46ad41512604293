' Builds the printed pages for each of the current user's health-record sections: research notes,
' eye exams, supplements, prescriptions, doctor recommendations, symptoms and medical history.
' Each Print function is called with the page's PrintPageEventArgs and a character offset. When
' start is 0 it draws an icon-and-title header and adds a "Scans Available" line if hdScans has a
' matching row. It then rebuilds the shared rtfPrinter control as RTF from database rows. Every
' call ends by handing rtfPrinter.FormatRange the offset, so pages after the first reuse the text
' built by the start = 0 call. RtfText escapes plain column text before it is spliced into RTF,
' while notes columns are inserted as stored RTF.
Imports System.Data.OleDb
Imports System.IO.Path
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the research notes section. For any start other than 0 nothing is drawn or queried,
    ''' and rtfPrinter must still hold the text this method built on its start = 0 call, because a
    ''' build by another section would have replaced it.
    ''' </summary>
    Private Function PrintResearch(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            'Make the RichTextBox print area
            Dim x As Integer
            ' y is where the RTF body begins on this page; on later pages it stays at the top
            ' margin, so text fills the page from there.
            Dim y As Integer = e.MarginBounds.Top
            Dim currentHeader As String
            Dim rdr As OleDbDataReader
            Dim headerFont As Font
            Dim notesFont As Font
            Dim f As Image
            Dim sql As String

            ' Only the first page builds anything; skipping this for start > 0 keeps the header
            ' from repeating and leaves rtfPrinter's content, and therefore the character offsets,
            ' unchanged between pages.
            If start = 0 Then
                'Create the header string
                headerFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                ' notesFont takes the configured printer font and size but only draws the scans
                ' notice; the body text gets its font from the RTF font table instead.
                notesFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                f = My.Resources.Chemicals_Information

                currentHeader = ""
                'Draw the header
                Dim hSize As SizeF = e.Graphics.MeasureString("Medical Research", headerFont)
                ' The icon is drawn 48 units high with its width scaled to keep the aspect ratio:
                ' a 64 x 32 image becomes 96 wide, so the title starts at MarginBounds.Left + 96 +
                ' 10. The / operator yields a Double, so the ratio is not truncated before CSng.
                e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 48), 48)
                ' The title is centred vertically on the icon: with a measured height of 26, it is
                ' drawn (48 - 26) / 2 = 11 units below y.
                e.Graphics.DrawString("Medical Research", headerFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 48) + 10, y + (48.0F - hSize.Height) / 2)

                ' 68 covers the 48-high header plus a 20-unit gap; with a top margin of 100 the
                ' next item starts at 168.
                y += 68

                ' Only whether a row exists matters here; one Read decides if the scans notice is
                ' shown, and no column is read.
                sql = "select * from hdScans where userid = " & UserID & " and type = 'research'"
                rdr = db.GetReader(sql)

                If rdr.Read Then
                    f = My.Resources.picts
                    hSize = e.Graphics.MeasureString("Scans Available", notesFont)
                    e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", notesFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 32) + 10, y + (32.0F - hSize.Height) / 2)
                    ' The notice uses a 32-high icon but advances the same 68, so with a top
                    ' margin of 100 the body starts at 236 when scans exist and at 168 when they
                    ' do not.
                    y += 68
                End If

                ' The reader is closed before rdr is reused for the next query; both fonts were
                ' only needed for the header and notice text just drawn.
                rdr.Close()
                headerFont.Dispose()
                notesFont.Dispose()

                'Now load the research notes into the richTextBox
                rtfPrinter.Clear()

                sql = "select id, title, notes from hdResearch where userid = " & UserID
                rdr = db.GetReader(sql)

                ' With no rows the body stays empty, and the page shows only the header and any
                ' scans notice.
                Do While rdr.Read
                    ' Collapsing the selection to the end before setting SelectedRtf appends each
                    ' record, so entries print in the order the reader returns them.
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' The title is plain text and goes through RtfText; \fs24 is measured in
                    ' half-points, so titles print at 12-point bold.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par {\fs24\b " & RtfText(rdr("title").ToString) & "\par}}"
                    ' The notes column is inserted as stored RTF without escaping, inside a group
                    ' indented 720 twips (half an inch) on both sides; the trailing \page makes
                    ' each following record start on a new page.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\li720\ri720{" & rdr("notes").ToString & "}\par}\page}"
                Loop

                rdr.Close()

                ' Selecting all the text before setting SelectionBackColor replaces any background
                ' highlight carried in by the stored notes, and the control's own BackColor is set
                ' white as well.
                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength

                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            ' FormatRange lays out characters from start to the end of the text on this page, with
            ' the first line placed at y; its result is returned unchanged to the print handler.
            x = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return x
        Catch ex As Exception
            ' The error dialog is modal, so printing waits until the user closes it.
            Dim message As New ErrorForm(ex, "Print Research")
            message.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Prints eye examination records from hdOptometry, using PrintResearch's header layout, scans
    ''' check and paging rules. Each title carries the record's time and date, and a record whose
    ''' notes hold no visible text gets only its title line.
    ''' </summary>
    Private Function PrintEyeExams(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            'Make the RichTextBox print area
            Dim x As Integer
            Dim y As Integer = e.MarginBounds.Top
            Dim currentHeader As String
            Dim rdr As OleDbDataReader
            Dim headerFont As Font
            Dim notesFont As Font
            Dim f As Image
            Dim sql As String

            If start = 0 Then
                'Create the header string
                headerFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                notesFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                f = My.Resources.Eye_Chart

                currentHeader = ""
                'Draw the header
                Dim hSize As SizeF = e.Graphics.MeasureString("Eye Examinations", headerFont)
                e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 48), 48)
                e.Graphics.DrawString("Eye Examinations", headerFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 48) + 10, y + (48.0F - hSize.Height) / 2)

                y += 68

                sql = "select * from hdScans where userid = " & UserID & " and type = 'eyeexam'"
                rdr = db.GetReader(sql)

                If rdr.Read Then
                    f = My.Resources.picts
                    hSize = e.Graphics.MeasureString("Scans Available", notesFont)
                    e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 32), 32)
                    ' The centring here uses the Integer 32 rather than 32.0F; subtracting a
                    ' Single height still produces a Single, so the placement matches
                    ' PrintResearch.
                    e.Graphics.DrawString("Scans Available", notesFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 32) + 10, y + (32 - hSize.Height) / 2)
                    y += 68
                End If

                rdr.Close()
                headerFont.Dispose()
                notesFont.Dispose()

                'Now load the eye exams into the richTextBox
                Dim temp As New RichTextBoxEx
                ' Clear drops any previous section's text; the scratch control created just above
                ' turns each notes value into plain text for the emptiness test below.
                rtfPrinter.Clear()

                sql = "select id, title, datestamp, notes from hdOptometry where userid = " & UserID
                rdr = db.GetReader(sql)

                Do While rdr.Read
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' datestamp is converted with the _ci provider and then formatted twice: a
                    ' stamp at 14:05 on day 7 of month 3 prints as "2:05 PM on 3/7/" followed by
                    ' the four-digit year. ToString gets no provider, so the AM/PM marker and the
                    ' date separator follow the current culture.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par {\fs24\b " & RtfText(rdr("title").ToString) & " (" & Convert.ToDateTime(rdr("datestamp"), _ci).ToString("h:mm tt") & " on " & Convert.ToDateTime(rdr("datestamp"), _ci).ToString("M/d/yyyy") & ")\par } }"

                    'Store the current value in a temp richtextbox so that we can strip it's text and then check
                    'it's length
                    temp.Rtf = rdr("notes").ToString

                    ' Loading the notes into temp.Rtf exposes their plain text; when it is empty
                    ' the indented notes group is skipped, so a blank note adds no empty
                    ' paragraph. The raw RTF, not temp.Text, is what gets appended.
                    If temp.Text <> "" Then
                        ' Unlike PrintResearch there is no \page, so consecutive eye exams share a
                        ' page.
                        rtfPrinter.SelectedRtf = "{\rtf1\ansi{\li720\ri720 " & rdr("notes").ToString & " \par}}"
                    End If
                Loop

                rdr.Close()
                temp.Dispose()

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength

                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            x = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return x
        Catch ex As Exception
            Dim message As New ErrorForm(ex, "Print Eye Exams")
            message.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Prints supplement records from hdSupplements. No stored RTF is used here: each entry's body
    ''' is built from plain columns, each escaped with RtfText, under a bold heading taken from the
    ''' vitamin column.
    ''' </summary>
    Private Function PrintSupplements(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            'Make the RichTextBox print area
            Dim x As Integer
            Dim y As Integer = e.MarginBounds.Top
            Dim currentHeader As String
            Dim rdr As OleDbDataReader
            Dim headerFont As Font
            Dim notesFont As Font
            Dim f As Image
            Dim sql As String

            If start = 0 Then
                'Create the header string
                headerFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                notesFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                f = My.Resources.Pill_Green

                currentHeader = ""
                'Draw the header
                Dim hSize As SizeF = e.Graphics.MeasureString("Supplements", headerFont)
                e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 48), 48)
                e.Graphics.DrawString("Supplements", headerFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 48) + 10, y + (48.0F - hSize.Height) / 2)

                y += 68

                sql = "select * from hdScans where userid = " & UserID & " and type = 'supplements'"
                rdr = db.GetReader(sql)

                If rdr.Read Then
                    f = My.Resources.picts
                    hSize = e.Graphics.MeasureString("Scans Available", notesFont)
                    e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", notesFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 32) + 10, y + (32 - hSize.Height) / 2)
                    y += 68
                End If

                rdr.Close()
                headerFont.Dispose()
                notesFont.Dispose()

                'Now load the supplements into the richTextBox
                rtfPrinter.Clear()

                ' All columns are selected because current, vitamin, dosage, frequency and
                ' directions are all read below.
                sql = "select * from hdSupplements where userid = " & UserID
                rdr = db.GetReader(sql)

                Do While rdr.Read
                    ' current and notes are declared inside the loop, so every record starts from
                    ' "No".
                    Dim current As String = "No"
                    Dim notes As String

                    ' Convert.ToBoolean accepts a Boolean or any value convertible to one; a
                    ' DBNull here throws, which lands in the Catch and its error dialog.
                    If Convert.ToBoolean(rdr("current")) Then
                        current = "Yes"
                    End If
                    ' Each field becomes its own paragraph inside one group indented 720 twips on
                    ' both sides, and the closing \par\par leaves a blank line before the next
                    ' record. For example, dosage "500 mg" and frequency "daily" print as the
                    ' lines "Dosage: 500 mg" and "Frequency: daily".
                    notes = "{\li720\ri720 Currently Using: " & current & "\par Dosage: " & RtfText(rdr("dosage").ToString) & "\par Frequency: " & _
                     RtfText(rdr("frequency").ToString) & "\par Directions: " & RtfText(rdr("directions").ToString) & "\par\par}"
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' The heading and the notes group are wrapped in one RTF document per record,
                    ' so a single SelectedRtf assignment appends the whole entry.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}}\par {\fs24\b " & RtfText(rdr("vitamin").ToString) & " \par }" & notes & "}"
                Loop

                rdr.Close()

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength

                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            x = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return x
        Catch ex As Exception
            Dim message As New ErrorForm(ex, "Print Supplements")
            message.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Prints prescription records from hdPrescriptions in the same shape as PrintSupplements, with
    ''' more fields and a multi-line pharmacy block. current and notes are declared once outside the
    ''' loop, so each pass must overwrite both before they are used.
    ''' </summary>
    Private Function PrintPrescriptions(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            'Make the RichTextBox print area
            Dim x As Integer
            Dim y As Integer = e.MarginBounds.Top
            Dim currentHeader As String
            Dim rdr As OleDbDataReader
            Dim headerFont As Font
            Dim notesFont As Font
            Dim f As Image
            Dim sql As String
            Dim current As String
            Dim notes As String

            If start = 0 Then
                'Create the header string
                headerFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                notesFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                f = My.Resources.Medicine_Pills

                currentHeader = ""
                'Draw the header
                Dim hSize As SizeF = e.Graphics.MeasureString("Prescriptions", headerFont)
                e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 48), 48)
                e.Graphics.DrawString("Prescriptions", headerFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 48) + 10, y + (48.0F - hSize.Height) / 2)

                y += 68

                sql = "select * from hdScans where userid = " & UserID & " and type = 'prescriptions'"
                rdr = db.GetReader(sql)

                If rdr.Read Then
                    f = My.Resources.picts
                    hSize = e.Graphics.MeasureString("Scans Available", notesFont)
                    e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", notesFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 32) + 10, y + (32 - hSize.Height) / 2)
                    y += 68
                End If

                rdr.Close()
                headerFont.Dispose()
                notesFont.Dispose()

                'Now load the prescriptions into the richTextBox
                rtfPrinter.Clear()

                sql = "select * from hdPrescriptions where userid = " & UserID
                rdr = db.GetReader(sql)

                Do While rdr.Read
                    ' This reset is required because current lives outside the loop; without it, a
                    ' "Yes" from one record would carry over to the next record whose flag is
                    ' false.
                    current = "No"

                    If Convert.ToBoolean(rdr("current")) Then
                        current = "Yes"
                    End If
                    ' The drugstore text is escaped first, and each CR LF pair is then turned into
                    ' \par, so a two-line value such as "Line A" CR LF "Line B" prints as two
                    ' paragraphs indented 1440 twips (one inch) inside the outer half-inch group.
                    ' RTF readers ignore raw CR LF in the source, so the surrounding vbCrLf only
                    ' ends the \ri1440 control word and adds no line.
                    notes = "{\li720\ri720 Currently Using: " & current & "\par Doctor's Name: " & RtfText(rdr("drname").ToString) & "\par Prescription filled at: \par {\li1440\ri1440" & vbCrLf & RtfText(rdr("drugstore").ToString).Replace(vbCrLf, "\par ") & vbCrLf & "\par }Prescription No.: " & RtfText(rdr("prescno").ToString) & "\par Dosage: " & RtfText(rdr("amount").ToString) & "\par Frequency: " & RtfText(rdr("unit").ToString) & "\par Directions: " & RtfText(rdr("directions").ToString) & "\par Side Effects: " & RtfText(rdr("sideeffects").ToString) & "\par\par}"
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' drugname becomes the entry's 12-point bold heading, followed by the notes
                    ' group built above.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}}\par {\fs24\b " & RtfText(rdr("drugname").ToString) & " \par }" & notes & "}"
                Loop

                rdr.Close()

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength

                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            ' On later pages y is back at the top margin because the header branch is skipped, so
            ' continued text starts higher than on the first page.
            x = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return x
        Catch ex As Exception
            Dim message As New ErrorForm(ex, "Print Prescriptions")
            message.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Prints doctor recommendations from hdRecommendations. The body is built the same way as in
    ''' PrintEyeExams: a title with time and date, followed by the stored notes RTF only when it
    ''' contains visible text.
    ''' </summary>
    Private Function PrintRecommend(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            'Make the RichTextBox print area
            Dim x As Integer
            Dim y As Integer = e.MarginBounds.Top
            Dim currentHeader As String
            Dim rdr As OleDbDataReader
            Dim headerFont As Font
            Dim notesFont As Font
            Dim f As Image
            Dim sql As String

            If start = 0 Then
                'Create the header string
                headerFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                notesFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                f = My.Resources.Stethoscope_Green

                currentHeader = ""
                'Draw the header
                Dim hSize As SizeF = e.Graphics.MeasureString("Doctor Recommendations", headerFont)
                e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 48), 48)
                e.Graphics.DrawString("Doctor Recommendations", headerFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 48) + 10, y + (48.0F - hSize.Height) / 2)

                y += 68

                sql = "select * from hdScans where userid = " & UserID & " and type = 'recommend'"
                rdr = db.GetReader(sql)

                If rdr.Read Then
                    f = My.Resources.picts
                    hSize = e.Graphics.MeasureString("Scans Available", notesFont)
                    e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", notesFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 32) + 10, y + (32 - hSize.Height) / 2)
                    y += 68
                End If

                rdr.Close()
                headerFont.Dispose()
                notesFont.Dispose()

                'Now load the recommendations into the richTextBox
                Dim temp As New RichTextBoxEx
                rtfPrinter.Clear()

                sql = "select id, title, datestamp, notes from hdRecommendations where userid = " & UserID
                rdr = db.GetReader(sql)

                Do While rdr.Read
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par {\fs24\b " & RtfText(rdr("title").ToString) & " (" & Convert.ToDateTime(rdr("datestamp"), _ci).ToString("h:mm tt") & " on " & Convert.ToDateTime(rdr("datestamp"), _ci).ToString("M/d/yyyy") & ")\par } }"

                    'Store the current value in a temp richtextbox so that we can strip it's text and then check
                    'it's length
                    temp.Rtf = rdr("notes").ToString

                    ' Notes that are empty or only formatting are left out; rows with text are
                    ' appended as indented raw RTF with no page break between them.
                    If temp.Text <> "" Then
                        rtfPrinter.SelectedRtf = "{\rtf1\ansi{\li720\ri720 " & rdr("notes").ToString & " \par}}"
                    End If
                Loop

                rdr.Close()
                temp.Dispose()

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength

                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            x = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return x
        Catch ex As Exception
            Dim message As New ErrorForm(ex, "Print Recommendations")
            message.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Prints symptom records from hdSymptoms under its own heading and icon, and uses hdScans rows
    ''' of type 'galsalia' to decide on the scans notice. The body is built as in PrintEyeExams.
    ''' </summary>
    Private Function PrintGalsaLia(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            'Make the RichTextBox print area
            Dim x As Integer
            Dim y As Integer = e.MarginBounds.Top
            Dim currentHeader As String
            Dim rdr As OleDbDataReader
            Dim headerFont As Font
            Dim notesFont As Font
            Dim f As Image
            Dim sql As String

            If start = 0 Then
                'Create the header string
                headerFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                notesFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
                f = My.Resources.Medical_Bag_3

                currentHeader = ""
                'Draw the header
                Dim hSize As SizeF = e.Graphics.MeasureString("GalsaLia!™", headerFont)
                e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 48), 48)
                e.Graphics.DrawString("GalsaLia!™", headerFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 48) + 10, y + (48.0F - hSize.Height) / 2)

                y += 68

                sql = "select * from hdScans where userid = " & UserID & " and type = 'galsalia'"
                rdr = db.GetReader(sql)

                If rdr.Read Then
                    f = My.Resources.picts
                    hSize = e.Graphics.MeasureString("Scans Available", notesFont)
                    e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", notesFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 32) + 10, y + (32 - hSize.Height) / 2)
                    y += 68
                End If

                rdr.Close()
                headerFont.Dispose()
                notesFont.Dispose()

                'Now load the symptoms into the richTextBox
                Dim temp As New RichTextBoxEx
                rtfPrinter.Clear()

                sql = "select id, title, datestamp, notes from hdSymptoms where userid = " & UserID
                rdr = db.GetReader(sql)

                Do While rdr.Read
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par {\fs24\b " & RtfText(rdr("title").ToString) & " (" & Convert.ToDateTime(rdr("datestamp"), _ci).ToString("h:mm tt") & " on " & Convert.ToDateTime(rdr("datestamp"), _ci).ToString("M/d/yyyy") & ")\par } }"

                    'Store the current value in a temp richtextbox so that we can strip it's text and then check
                    'it's length
                    temp.Rtf = rdr("notes").ToString

                    ' As in the other dated sections, only notes whose plain text is non-empty add
                    ' the indented block under the title.
                    If temp.Text <> "" Then
                        rtfPrinter.SelectedRtf = "{\rtf1\ansi{\li720\ri720 " & rdr("notes").ToString & " \par}}"
                    End If
                Loop

                rdr.Close()
                temp.Dispose()

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength

                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            x = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return x
        Catch ex As Exception
            Dim message As New ErrorForm(ex, "Print GalsaLia!")
            message.ShowDialog()
            Return rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Prints the medical history as two headed lists from hdConditions: rows with type 'V' under
    ''' Known Medical Conditions and rows with type 'A' under Known Allergies. The scans notice
    ''' appears when hdScans holds a row of type conditions or allergies.
    ''' </summary>
    Private Function PrintHistory(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            'Make the RichTextBox print area
            Dim x As Integer
            Dim y As Integer = e.MarginBounds.Top
            Dim rdr As OleDbDataReader
            Dim headerFont As Font, notesFont As Font
            Dim f As Image
            Dim sql As String

            If start = 0 Then
                'Create the header string
                headerFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                notesFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)

                f = My.Resources.Medical_Invoice_Flat_Inform
                'Draw the header
                Dim hSize As SizeF = e.Graphics.MeasureString("Medical History", headerFont)

                e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 48), 48)
                e.Graphics.DrawString("Medical History", headerFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 48) + 10, y + (48.0F - hSize.Height) / 2)

                y += 68

                ' The IN list lets one notice cover both lists printed below.
                sql = "select * from hdScans where userid = " & UserID & " and type in('conditions','allergies')"
                rdr = db.GetReader(sql)

                If rdr.Read Then
                    f = My.Resources.picts
                    hSize = e.Graphics.MeasureString("Scans Available", notesFont)
                    e.Graphics.DrawImage(f, e.MarginBounds.Left, y, CSng(f.Width / f.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", notesFont, System.Drawing.Brushes.Black, e.MarginBounds.Left + CSng(f.Width / f.Height * 32) + 10, y + (32 - hSize.Height) / 2)
                    y += 68
                End If

                rdr.Close()
                headerFont.Dispose()
                notesFont.Dispose()

                ' One scratch control serves both loops for the notes emptiness test and is
                ' reloaded for every row.
                Dim rtfConditions As New RichTextBoxEx
                'Now load the medical history into the richTextBox
                rtfPrinter.Clear()
                ' Setting Rtf, not SelectedRtf, starts the document with the first heading; \fs32
                ' is 16 points, bold and underlined.
                rtfPrinter.Rtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}}{\fs32\b\ul Known Medical Conditions\par } }"
                sql = "select condition, notes from hdConditions where type = 'V' and userid = " & UserID
                rdr = db.GetReader(sql)
                Do While rdr.Read
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' Each condition name is escaped and printed as a 12-point bold line preceded
                    ' by an empty paragraph.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par {\fs24\b " & RtfText(rdr("condition").ToString) & "\par } }"

                    'Store the current value in a temp richtextbox so that we can strip it's text and then check
                    'it's length
                    rtfConditions.Rtf = rdr("notes").ToString

                    If rtfConditions.Text <> "" Then
                        ' Notes here are introduced by an italic "Notes:" label and, unlike the
                        ' other sections, are not indented.
                        rtfPrinter.SelectedRtf = "{\rtf1\ansi{\i Notes:\i0\par " & rdr("notes").ToString & " \par}}"
                    End If
                Loop
                rdr.Close()

                ' The selection must be collapsed to the end here, because when there are no
                ' condition rows nothing since the Rtf assignment has moved it there. The
                ' heading's two leading \par separate it from the conditions list.
                rtfPrinter.Select(rtfPrinter.TextLength, 0)
                rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par \par {\fs32\b\ul Known Allergies\par } }"
                ' Same query shape as the conditions list, filtered on type 'A' instead.
                sql = "select condition, notes from hdConditions where type = 'A' and userid = " & UserID
                rdr = db.GetReader(sql)
                Do While rdr.Read
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}} \par {\fs24\b " & RtfText(rdr("condition").ToString) & "\par } }"

                    'Store the current value in a temp richtextbox so that we can strip it's text and then check
                    'it's length
                    rtfConditions.Rtf = rdr("notes").ToString

                    If rtfConditions.Text <> "" Then
                        rtfPrinter.SelectedRtf = "{\rtf1\ansi{\i Notes:\i0\par " & rdr("notes").ToString & " \par}}"
                    End If
                Loop
                rdr.Close()
                ' Disposed once, after both loops, since both reused it.
                rtfConditions.Dispose()

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength

                rtfPrinter.SelectionBackColor = Color.White
                rtfPrinter.BackColor = Color.White
            End If

            ' start indexes the combined conditions and allergies text, so a page break can fall
            ' inside either list.
            x = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, y)
            Return x
        Catch ex As Exception
            Dim message As New ErrorForm(ex, "Print History")
            message.ShowDialog()
            ' After the error dialog, the end of the text is returned, so the job stops.
            Return rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Returns plain text with the RTF special characters (backslash and braces) escaped.
    ''' </summary>
    Private Function RtfText(ByVal value As String) As String
        ' The backslash must be escaped first. If braces were escaped first, the backslashes they
        ' add would then be doubled, turning "a{b" into "a\\{b", which RTF reads as a literal
        ' backslash followed by a real group opener instead of the intended "a\{b". Callers pass
        ' ToString results, and DBNull's ToString is an empty string, so value is never Nothing
        ' here.
        Return value.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function

End Class
