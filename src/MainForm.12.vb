' Prints a health record: first a cover page with a logo, the print date and the member's name,
' then one group of pages per selected section. Each section has an icon header and a "Scans
' Available" notice when a matching hdScans row exists. Its body text is either drawn straight
' onto the page or loaded into the rtfPrinter rich-text control and paged out through its
' FormatRange call. BeginPrint resets the shared paging fields and queues one code per ticked
' print checkbox, and PrintPage numbers every page, prints the cover first and passes later pages
' to PrintForms. The known-condition handlers save the previously selected condition or allergy
' before loading the next one's notes into rtfHistory.
#Region "Imports"
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Web.HttpUtility
Imports Atalasoft.DotTwain
Imports System.Threading.Thread
#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Printing"
#Region "Routines"
    ''' <summary>
    ''' Prints the emergency contacts section and returns FormatRange's result, or start if anything
    ''' throws. The header, scan notice and contact list are built only when start is 0. For any
    ''' other start, only FormatRange runs, from the top margin, over whatever rtfPrinter already
    ''' holds.
    ''' </summary>
    Private Function PrintContacts(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Dim chars As Integer

        Try

            Dim yPos As Integer = e.MarginBounds.Top
            ' yPos moves down the page as each block is drawn. A header row advances it by 68,
            ' which is the 48-unit icon plus a 20-unit gap.
            If start = 0 Then

                Dim titleFont As New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                Dim textFont As New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)

                Dim pic As Image = My.Resources.Health_Meter
                Dim pics As String = ""
                Dim nameSize As SizeF

                Dim text As String

                nameSize = e.Graphics.MeasureString("Emergency Contacts", titleFont)
                ' The icon keeps its aspect ratio at a height of 48. For example, a 96×64 resource
                ' is drawn 72 wide.
                e.Graphics.DrawImage(pic, e.MarginBounds.Left, yPos, CInt(pic.Width / pic.Height * 48), 48)
                ' The title starts 10 units right of the icon and is centred vertically on it. A
                ' title 28 units tall sits (48 - 28) / 2 = 10 units below yPos.
                e.Graphics.DrawString("Emergency Contacts", titleFont, Brushes.Black, e.MarginBounds.Left + pic.Width / pic.Height * 48 + 10, yPos + (48 - nameSize.Height) / 2)
                yPos = yPos + 68

                ' Only the existence of a matching scan row matters. A single Read decides whether
                ' the notice is drawn, and the row's columns are never read.
                text = "select * from hdScans where userid = " & UserID & " and type = 'contacts'"
                Dim dr As OleDbDataReader = db.GetReader(text)
                If dr.Read Then
                    Dim pic1 As Image = My.Resources.picts
                    Dim pic1Size As SizeF = e.Graphics.MeasureString("Scans Available", textFont)

                    e.Graphics.DrawImage(pic1, e.MarginBounds.Left, yPos, CInt(pic1.Width / pic1.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", textFont, Brushes.Black, e.MarginBounds.Left + CInt(pic1.Width / pic1.Height * 32) + 10, yPos + (32 - pic1Size.Height) / 2)
                    yPos = yPos + 68
                End If
                dr.Close()

                ' rtfPrinter is cleared and nothing is put into it in this routine. The contact
                ' block therefore reaches the page only through the DrawString below.
                rtfPrinter.Clear()
                text = "select * from hdPersonal where userid = " & UserID
                dr = db.GetReader(text)
                If dr.Read Then
                    ' Each of the four contact slots appears only when its name column is
                    ' non-empty. Phone and relation are printed as stored, even if blank, and each
                    ' entry ends with a blank line.
                    If dr("econtact1").ToString <> "" Then
                        pics = pics & "Name:  " & dr("econtact1").ToString & vbCrLf
                        pics = pics & "Phone:  " & dr("ephone1").ToString & vbCrLf
                        pics = pics & "Relation:  " & dr("erelation1").ToString & vbCrLf & vbCrLf
                    End If

                    If dr("econtact2").ToString <> "" Then
                        pics = pics & "Name:  " & dr("econtact2").ToString & vbCrLf
                        pics = pics & "Phone:  " & dr("ephone2").ToString & vbCrLf
                        pics = pics & "Relation:  " & dr("erelation2").ToString & vbCrLf & vbCrLf
                    End If

                    If dr("econtact3").ToString <> "" Then
                        pics = pics & "Name:  " & dr("econtact3").ToString & vbCrLf
                        pics = pics & "Phone:  " & dr("ephone3").ToString & vbCrLf
                        pics = pics & "Relation:  " & dr("erelation3").ToString & vbCrLf & vbCrLf
                    End If

                    If dr("econtact4").ToString <> "" Then
                        pics = pics & "Name:  " & dr("econtact4").ToString & vbCrLf
                        pics = pics & "Phone:  " & dr("ephone4").ToString & vbCrLf
                        pics = pics & "Relation:  " & dr("erelation4").ToString & vbCrLf & vbCrLf
                    End If

                    ' The measured height of the whole block is used to move yPos past it, plus
                    ' 10, before FormatRange is called.
                    nameSize = e.Graphics.MeasureString(pics, textFont)

                    e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
                    e.Graphics.DrawString(pics, textFont, Brushes.Black, e.MarginBounds.Left, yPos)
                    yPos = yPos + (nameSize.Height + 10)
                End If
                dr.Close()
                titleFont.Dispose()
                textFont.Dispose()

                ' Selecting all text and setting its background to white removes any highlight
                ' colour from the whole text before it is rendered.
                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength
                rtfPrinter.SelectionBackColor = System.Drawing.Color.White
                rtfPrinter.BackColor = System.Drawing.Color.White

            End If

            ' yPos is passed so the rich text starts below whatever was drawn on this page. On a
            ' start other than 0 that is the top margin.
            chars = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, yPos)

        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Print Contacts")
            err.ShowDialog()

            ' On failure this routine returns the start it was given. The doctor and insurance
            ' routines return the full text length instead.
            chars = start
        End Try

        Return chars
    End Function

    ''' <summary>
    ''' Prints the physicians section in the same header-then-FormatRange pattern as PrintContacts.
    ''' Here, though, every hdDoctor row for the user is appended to rtfPrinter as formatted text,
    ''' so long lists flow across pages through FormatRange.
    ''' </summary>
    Private Function PrintDoctor(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Dim chars As Integer

        Try

            Dim yPos As Integer = e.MarginBounds.Top
            If start = 0 Then

                Dim titleFont As New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                Dim textFont As New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)

                Dim pic As Image = My.Resources.Chief_of_Staff
                Dim nameSize As SizeF

                Dim text As String

                ' Print May Providers Header...
                nameSize = e.Graphics.MeasureString("Physicians", titleFont)
                e.Graphics.DrawImage(pic, e.MarginBounds.Left, yPos, CInt(pic.Width / pic.Height * 48), 48)
                e.Graphics.DrawString("Physicians", titleFont, Brushes.Black, e.MarginBounds.Left + pic.Width / pic.Height * 48 + 10, yPos + (48 - nameSize.Height) / 2)
                yPos = yPos + 68

                text = "select * from hdScans where userid = " & UserID & " and type = 'doctor'"
                Dim dr As OleDbDataReader = db.GetReader(text)
                If dr.Read Then
                    Dim pic1 As Image = My.Resources.picts
                    Dim pic1Size As SizeF = e.Graphics.MeasureString("Scans Available", textFont)

                    e.Graphics.DrawImage(pic1, e.MarginBounds.Left, yPos, CInt(pic1.Width / pic1.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", textFont, Brushes.Black, e.MarginBounds.Left + CInt(pic1.Width / pic1.Height * 32) + 10, yPos + (32 - pic1Size.Height) / 2)
                    yPos = yPos + 68
                End If
                dr.Close()
                titleFont.Dispose()

                rtfPrinter.Clear()
                text = "select * from hdDoctor where userid = " & UserID
                dr = db.GetReader(text)

                ' Setting the control font before the loop makes the plain text inserted through
                ' SelectedText use the printer font and size from settings.
                rtfPrinter.Font = textFont

                ' Builds the display name from title, first, last, middle and credentials,
                ' skipping empty parts; Trim drops the leading space when earlier parts are
                ' missing. Title "Dr", first "Ann", last "Lee" and creds "MD" give "Dr Ann Lee,
                ' MD", while an empty title with first "Ann" gives "Ann".
                Do While dr.Read
                    Dim doctor As String = ""
                    If dr("title").ToString <> "" Then doctor = dr("title").ToString
                    If dr("firstname").ToString <> "" Then doctor = (doctor & " " & dr("firstname").ToString).Trim
                    If dr("lastname").ToString <> "" Then doctor = (doctor & " " & dr("lastname").ToString).Trim
                    If dr("middle").ToString <> "" Then doctor = (doctor & " " & dr("middle").ToString).Trim
                    If dr("creds").ToString <> "" Then doctor = (doctor & ", " & dr("creds").ToString).Trim
                    ' Moving the caret to the end before each insertion makes every SelectedText
                    ' and SelectedRtf call append rather than overwrite. Practice, address and
                    ' phone follow the name and type only when non-empty.
                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    rtfPrinter.SelectedText = doctor & vbCrLf & dr("doctype").ToString & vbCrLf & vbCrLf
                    If dr("practice").ToString <> "" Then rtfPrinter.SelectedText = dr("practice").ToString & vbCrLf
                    If dr("address").ToString <> "" Then rtfPrinter.SelectedText = dr("address").ToString & vbCrLf
                    If dr("phone").ToString <> "" Then rtfPrinter.SelectedText = dr("phone").ToString & vbCrLf
                    rtfPrinter.SelectedText = vbCrLf

                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' A small RTF fragment writes an italic "Notes:" label followed by two
                    ' paragraph breaks.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi \i Notes:\i0\par\par}"

                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' The notes column is inserted as RTF, so it must hold RTF markup for the
                    ' doctor's formatting to carry over.
                    rtfPrinter.SelectedRtf = dr("notes").ToString

                    rtfPrinter.Select(rtfPrinter.TextLength, 0)
                    ' Three paragraph breaks separate one doctor's entry from the next.
                    rtfPrinter.SelectedRtf = "{\rtf1\ansi\par\par\par}"
                Loop
                dr.Close()


                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength
                rtfPrinter.SelectionBackColor = System.Drawing.Color.White
                rtfPrinter.BackColor = System.Drawing.Color.White

            End If

            ' On pages after the first, start is non-zero, so only this call runs and it continues
            ' from start at the top margin.
            chars = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, yPos)
        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Print Doctor")
            err.ShowDialog()

            ' On error the full text length is returned, in contrast to PrintContacts, which
            ' returns start.
            chars = rtfPrinter.TextLength
        End Try

        Return chars
    End Function

    ''' <summary>
    ''' Prints the insurance section. The body is the first matching hdInsurance row's notes, loaded
    ''' whole as RTF and then paged through FormatRange.
    ''' </summary>
    Private Function PrintInsurance(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Dim chars As Integer

        Try

            Dim yPos As Integer = e.MarginBounds.Top
            If start = 0 Then

                Dim titleFont As New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
                ' This routine's text font is a fixed 14 points rather than the size from settings
                ' that the other sections use.
                Dim textFont As New Font(settings.PrinterFont, 14, FontStyle.Regular, GraphicsUnit.Point)

                Dim pic As Image = My.Resources.insurance
                Dim nameSize As SizeF

                Dim text As String

                ' Print May Providers Header...
                nameSize = e.Graphics.MeasureString("Insurance", titleFont)
                e.Graphics.DrawImage(pic, e.MarginBounds.Left, yPos, CInt(pic.Width / pic.Height * 48), 48)
                e.Graphics.DrawString("Insurance", titleFont, Brushes.Black, e.MarginBounds.Left + pic.Width / pic.Height * 48 + 10, yPos + (48 - nameSize.Height) / 2)
                yPos = yPos + 68

                text = "select * from hdScans where userid = " & UserID & " and type = 'insurance'"
                Dim dr As OleDbDataReader = db.GetReader(text)
                If dr.Read Then
                    ' pic and nameSize are reused for the smaller 32-unit scan icon once the
                    ' header has been drawn.
                    pic = My.Resources.picts
                    nameSize = e.Graphics.MeasureString("Scans Available", textFont)

                    e.Graphics.DrawImage(pic, e.MarginBounds.Left, yPos, CInt(pic.Width / pic.Height * 32), 32)
                    e.Graphics.DrawString("Scans Available", textFont, Brushes.Black, e.MarginBounds.Left + CInt(pic.Width / pic.Height * 32) + 10, yPos + (32 - nameSize.Height) / 2)
                    yPos = yPos + 68
                End If
                dr.Close()
                titleFont.Dispose()
                textFont.Dispose()

                rtfPrinter.Clear()
                text = "select notes from hdInsurance where userid = " & UserID
                dr = db.GetReader(text)
                If dr.Read Then
                    ' If the user has no insurance row, rtfPrinter stays empty after Clear and
                    ' FormatRange has no text to lay out.
                    rtfPrinter.Rtf = dr("notes").ToString
                End If
                dr.Close()

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength
                rtfPrinter.SelectionBackColor = System.Drawing.Color.White
                rtfPrinter.BackColor = System.Drawing.Color.White

            End If

            chars = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, yPos)

        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Print Insurance")
            err.ShowDialog()

            chars = rtfPrinter.TextLength
        End Try
        Return chars
    End Function

    ''' <summary>
    ''' Prints the personal section onto a single page using DrawString only. It draws the name
    ''' banner with an optional photo, the scan notice, and a block of personal details. It returns
    ''' nothing, and any failure closes the open reader before the error form is shown.
    ''' </summary>
    Private Sub PrintPersonal(ByRef db As SysDB, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim dr As OleDbDataReader
        Dim titleFont As Font
        Dim nameFont As Font
        Dim textFont As Font
        Dim name As String
        Dim photo As String
        Dim yPos As Integer

        Try

            titleFont = New Font(settings.PrinterFont, 20, FontStyle.Bold, GraphicsUnit.Point)
            nameFont = New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            textFont = New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            Dim rect As Rectangle = e.MarginBounds

            ' The banner name comes from the form's text boxes, while the details block further
            ' down reads the name from the database.
            name = txtLastName.Text & ", " & txtFirstName.Text & " " & txtMiddleName.Text
            photo = ""
            Dim nameSize As SizeF = e.Graphics.MeasureString(name, titleFont)
            Dim sql As String = "select photo from hdPersonal where userid = " & UserID
            dr = db.GetReader(sql)
            If dr.Read Then photo = dr("photo").ToString
            dr.Close()
            ' The photo is printed only when hdPersonal names a file that exists in WorkingFolder;
            ' otherwise the name is drawn alone with a full-width rule under it.
            If photo <> "" And File.Exists(WorkingFolder & "\" & photo) = True Then
                Dim pic As New System.Drawing.Bitmap(WorkingFolder & "/" & photo)
                ' newpic is used only for its dimensions: the photo scaled to 150 high with its
                ' aspect ratio kept. A 300×200 photo gives 225×150.
                Dim newpic As New Bitmap(CInt(pic.Width / pic.Height * 150), 150)

                e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic

                ' The photo sits against the right margin and the name is aligned to its bottom
                ' edge. The rule under the name stops 20 units before the photo.
                e.Graphics.DrawImage(pic, rect.Right - newpic.Width, rect.Top, newpic.Width, newpic.Height)
                e.Graphics.DrawString(name, titleFont, Brushes.Black, rect.Left, rect.Top + newpic.Height - nameSize.Height)
                e.Graphics.DrawLine(Pens.Black, rect.Left, rect.Top + newpic.Height, rect.Right - newpic.Width - 20, rect.Top + newpic.Height)

                pic.Dispose()

                yPos = rect.Top + newpic.Height + 10
                newpic.Dispose()
            Else
                e.Graphics.DrawString(name, titleFont, Brushes.Black, rect.Left, rect.Top)
                e.Graphics.DrawLine(Pens.Black, rect.Left, rect.Top + nameSize.Height, rect.Right, rect.Top + nameSize.Height)
                yPos = rect.Top + nameSize.Height + 20
            End If

            sql = "select * from hdScans where userid = " & UserID & " and type = 'personal'"
            dr = db.GetReader(sql)
            If dr.Read Then
                Dim pic1 As Image = My.Resources.picts
                Dim pic1Size As SizeF = e.Graphics.MeasureString("Scans Available", textFont)

                e.Graphics.DrawImage(pic1, e.MarginBounds.Left, yPos, CInt(pic1.Width / pic1.Height * 32), 32)
                e.Graphics.DrawString("Scans Available", textFont, Brushes.Black, e.MarginBounds.Left + CInt(pic1.Width / pic1.Height * 32) + 10, yPos + (32 - pic1Size.Height) / 2)
                yPos = yPos + 68
            End If
            dr.Close()

            rtfPrinter.Clear()
            ' The flags and birthdate are converted directly, so this query must return non-null
            ' values for organdonor, smoker, drinker and birthdate. A failed conversion goes to
            ' the Catch.
            sql = "select firstname, middlename, lastname, address, phone1, phone2, fax, email, birthdate, gender, bloodtype, organdonor, smoker, drinker, race, height, weight, haircolor from hdPersonal where userid = " & UserID
            dr = db.GetReader(sql)
            If dr.Read Then
                Dim info As String
                Dim age As Integer

                Dim organdonor As String = "No"
                Dim smoker As String = "No"
                Dim drinker As String = "No"
                Dim acti As Image = My.Resources.Hygienist_1_Blue

                If Convert.ToBoolean(dr("organdonor")) Then organdonor = "Yes"
                If Convert.ToBoolean(dr("smoker")) Then smoker = "Yes"
                If Convert.ToBoolean(dr("drinker")) Then drinker = "Yes"

                'Figure the age in years.
                age = DateDiff(DateInterval.Year, Convert.ToDateTime(dr("birthdate"), _ci), DateTime.Now)
                ' DateDiff counts calendar-year boundaries, so the count is reduced by one when
                ' this year's birthday is still ahead. Someone born in December gets 24 from
                ' DateDiff in June of a year 24 calendar years later, then 23 after this check.
                ' Future birthdates are clamped to 0.
                If DateTime.Now < Convert.ToDateTime(dr("birthdate"), _ci).AddYears(age) Then age = age - 1
                If age < 0 Then age = 0

                ' Phone numbers, fax and email are each added only when non-empty. The remaining
                ' fields always print with their labels, even if blank.
                info = dr("lastname").ToString & ", " & dr("firstname").ToString & " " & dr("middlename").ToString & vbCrLf & dr("address").ToString.Trim & vbCrLf & vbCrLf
                If dr("phone1").ToString <> "" Then info = info & dr("phone1").ToString & " (Home)" & vbCrLf
                If dr("phone2").ToString <> "" Then info = info & dr("phone2").ToString & " (Other)" & vbCrLf
                If dr("fax").ToString <> "" Then info = info & dr("fax").ToString & " (Fax)" & vbCrLf
                If dr("email").ToString <> "" Then info = info & dr("email").ToString & vbCrLf
                info = info & vbCrLf
                info = info & "Birth date: " & FormatDateTime(Convert.ToDateTime(dr("birthdate"), _ci), DateFormat.ShortDate) & vbCrLf
                info = info & "Age: " & age & vbCrLf
                info = info & "Gender: " & dr("gender").ToString & vbCrLf
                info = info & "Race: " & dr("race").ToString & vbCrLf
                info = info & "Weight: " & dr("weight").ToString & vbCrLf
                info = info & "Height: " & dr("height").ToString & vbCrLf
                info = info & "Hair Color: " & dr("haircolor").ToString & vbCrLf
                info = info & "Blood Type: " & dr("bloodtype").ToString & vbCrLf
                info = info & "Organ Donor: " & organdonor & vbCrLf
                info = info & "Smoker: " & smoker & vbCrLf
                info = info & "Drink: " & drinker & vbCrLf

                Dim nameSize1 As SizeF = e.Graphics.MeasureString("Name & Personal Information", nameFont)
                e.Graphics.DrawImage(acti, rect.Left, yPos, CInt(acti.Width / acti.Height * 48), 48)
                ' The heading is centred against acti.Height, the resource's own pixel height,
                ' while the icon is drawn at a height of 48.
                e.Graphics.DrawString("Name & Personal Information", nameFont, Brushes.Black, rect.Left + acti.Width / acti.Height * 48 + 10, yPos + (acti.Height - nameSize1.Height) / 2)
                yPos = yPos + acti.Height + 10

                nameSize1 = e.Graphics.MeasureString(info, textFont)
                e.Graphics.DrawString(info, textFont, Brushes.Black, rect.Left, yPos)
                yPos = yPos + nameSize1.Height + 10

                rtfPrinter.SelectionStart = 0
                rtfPrinter.SelectionLength = rtfPrinter.TextLength
                rtfPrinter.SelectionBackColor = System.Drawing.Color.White
                rtfPrinter.BackColor = System.Drawing.Color.White
            End If
            dr.Close()
            titleFont.Dispose()
            nameFont.Dispose()
            textFont.Dispose()

        Catch ex As Exception
            ' The reader may already be closed when the failure happens, so it is closed here only
            ' if still open.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            Dim err As New ErrorForm(ex, "Print Personal")
            err.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Draws the cover page from PageBounds, which covers the whole sheet, so it is centred on the
    ''' paper rather than within the margins. It opens and closes its own SysDB connection instead
    ''' of taking one from the caller.
    ''' </summary>
    Private Sub PrintCoverPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim newFont As New Font("Tahoma", 20, FontStyle.Regular, GraphicsUnit.Point)
        Dim oldFont As New Font("Tahoma", 16, FontStyle.Regular, GraphicsUnit.Point)
        Dim smallFont As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Point)
        Dim pic As Image = My.Resources.newlogo
        Dim yPos As Integer
        Dim imgLeft As Integer

        e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic

        ' The logo is drawn at a fixed 400×225. On an 850-wide page imgLeft is 225 and the image
        ' starts at 212, and on an 1100-high page its top is (1100 - 250) / 2 - 250 = 175.
        imgLeft = (e.PageBounds.Width - 400) / 2
        e.Graphics.DrawImage(pic, imgLeft - 13, Convert.ToInt32((e.PageBounds.Height - 250) / 2) - 250, 400, 225)

        Dim sql, date1, name As String
        Dim db As SysDB
        Dim dr As OleDbDataReader

        Dim size As SizeF

        ' size has not been measured yet at this point, so its Height is 0 and yPos is half the
        ' page height minus 150.
        yPos = (e.PageBounds.Height - size.Height) / 2 - 150
        date1 = "Printed on " & DateTime.Now.ToShortDateString()

        size = e.Graphics.MeasureString(date1, oldFont)
        ' Each centred line is placed at (page width - measured width) / 2, and yPos advances by
        ' the line height plus 30.
        imgLeft = (e.PageBounds.Width - size.Width) / 2
        e.Graphics.DrawString(date1, oldFont, Brushes.Black, imgLeft, yPos)

        yPos = yPos + size.Height + 30

        db = New SysDB
        sql = "select firstname, middlename, lastname from hdPersonal where userid = " & UserID
        dr = db.GetReader(sql)
        ' The name line is printed only when a personal row exists; otherwise the footer follows
        ' the date directly.
        If dr.Read Then
            name = dr("lastname").ToString & ", " & dr("firstname").ToString & " " & dr("middlename").ToString
            size = e.Graphics.MeasureString(name, oldFont)

            imgLeft = (e.PageBounds.Width - size.Width) / 2
            e.Graphics.DrawString(name, oldFont, Brushes.Black, imgLeft, yPos)

            yPos = yPos + size.Height + 30
        End If
        dr.Close()
        db.CloseConnection()

        name = "GalsaLia!™ • PO Box 100 • Springfield, ST  00000 • www.vendor.example"
        size = e.Graphics.MeasureString(name, smallFont)

        ' The footer line is centred horizontally and sits 10 units below the bottom margin.
        e.Graphics.DrawString(name, smallFont, Brushes.Black, (e.PageBounds.Width - size.Width) / 2, e.MarginBounds.Bottom + 10)
        newFont.Dispose()
        oldFont.Dispose()
        smallFont.Dispose()
    End Sub

    ''' <summary>
    ''' Runs once before the first page and resets all the shared paging state that PrintPage and
    ''' PrintForms read.
    ''' </summary>
    Private Sub PrintDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.BeginPrint
        ' Clears any highlight in rtfPrinter before printing starts, the same way each section
        ' routine does after loading its text.
        rtfPrinter.SelectionStart = 0
        rtfPrinter.SelectionLength = rtfPrinter.TextLength
        rtfPrinter.SelectionBackColor = System.Drawing.Color.White
        rtfPrinter.BackColor = System.Drawing.Color.White

        printpos = 0
        printlen = 0
        prnarraylist = New ArrayList
        ' printcover makes the next PrintPage print the cover page before any section.
        printcover = True

        pagenumber = 0

        ' The codes 0 to 14 are queued in this fixed order, so the sections print in this order
        ' whatever order the boxes were ticked in. An empty list means nothing is queued after the
        ' cover.
        If chkPrnPersonal.Checked Then prnarraylist.Add(0) 'Range1 0
        If chkPrnInsurance.Checked = True Then prnarraylist.Add(1) 'Range2 1
        If chkPrnDoctor.Checked = True Then prnarraylist.Add(2) 'Range3 2
        If chkPrnContacts.Checked = True Then prnarraylist.Add(3) 'Range4 3
        If chkPrnHistory.Checked = True Then prnarraylist.Add(4) 'Range5 4
        If chkPrnGalsaLia.Checked = True Then prnarraylist.Add(5) 'Range6 5
        If chkPrnAppointments.Checked Then prnarraylist.Add(6) 'Range7 6
        If chkPrnRecommend.Checked Then prnarraylist.Add(7) 'Range8 7
        If chkPrnPrescriptions.Checked Then prnarraylist.Add(8) 'Range9 8
        If chkPrnSupplements.Checked Then prnarraylist.Add(9) 'Range10 9
        If chkPrnEyeExam.Checked Then prnarraylist.Add(10) 'Range11 10
        If chkPrnResearch.Checked Then prnarraylist.Add(11) 'Range12 11
        If chkPrnCalories.Checked Then prnarraylist.Add(12) 'Range13 12
        If chkPrnRelease.Checked Then prnarraylist.Add(13) 'Range14 13
        If chkPrnImmune.Checked Then prnarraylist.Add(14) 'Range15 14
    End Sub

    Private Sub PrintWatermark(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
    End Sub

    ''' <summary>
    ''' Draws "Page n" right-aligned to the right margin.
    ''' </summary>
    Private Sub PrintPageNumber(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim font As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
        Dim text As String = "Page " & pagenumber

        Dim size As SizeF = e.Graphics.MeasureString(text, font)
        Dim imgLeft As Integer = e.MarginBounds.Right - size.Width
        ' The label is centred vertically in the top margin. A top margin of 100 and a label 16
        ' high put it at 42.
        Dim yPos As Integer = (e.MarginBounds.Top - size.Height) / 2

        e.Graphics.DrawString(text, font, Brushes.Black, imgLeft, yPos)
        font.Dispose()
    End Sub

    Private Sub PrintDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.EndPrint
    End Sub

    ''' <summary>
    ''' Every page, including the cover, increments pagenumber and gets a page label.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage

        ' Increase Page Number...
        pagenumber = pagenumber + 1

        ' Print the Page Numbers...
        PrintPageNumber(e)

        ' Check to make sure that we havent activated the program yet...
        If UserRegistered = False Then PrintWatermark(e)

        ' Check to see if we are to print the Cover Page or not...
        If printcover = True Then
            ' The cover is printed once; clearing printcover sends the next PrintPage call to
            ' PrintForms with printpos.
            PrintCoverPage(e)
            printcover = False
            ' HasMorePages is set so the print job always asks for at least one page after the
            ' cover.
            e.HasMorePages = True
        Else
            ' Print the specific forms that are selected...
            PrintForms(False, printpos, e)
        End If
    End Sub
#End Region

#End Region

#Region "Control Handlers"
    ''' <summary>
    ''' When the conditions list gets focus while an allergy is selected and LastAllergyIndex is
    ''' set, that allergy is saved first. The allergy selection is then cleared, so only one of the
    ''' two lists holds a selection.
    ''' </summary>
    Private Sub lbConditions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbConditions.GotFocus

        ' Save the Condition...
        If lbAllergies.SelectedIndex <> -1 And LastAllergyIndex <> -1 Then
            Dim value As KnownCondition = lbAllergies.SelectedItem
            SaveCondition(value)
        End If

        ' Clear the Listbox Selections...
        lbAllergies.SelectedIndices.Clear()
    End Sub

    Private Sub lbConditions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbConditions.SelectedIndexChanged
        ChangeCondition()
    End Sub
#End Region

#Region "Known Conditions"
    ''' <summary>
    ''' Runs on every change of the conditions selection. It saves the entry at LastConditionIndex
    ''' unless a delete is in progress, then loads the new selection's notes into rtfHistory.
    ''' Finally it records the new index and clears ConditionDeleting.
    ''' </summary>
    Private Sub ChangeCondition()
        Try
            Dim notes, sql As String

            Dim db As SysDB
            Dim dr As OleDbDataReader
            Dim value As KnownCondition

            notes = ""

            ' Get Connection for Medical Condition Information...
            db = New SysDB
            ' value is read before the SelectedIndex check and is used only inside that check, so
            ' an empty selection never reaches value.ID.
            value = lbConditions.SelectedItem

            ' Save the Condition...
            If LastConditionIndex >= 0 And ConditionDeleting = False Then
                ' The previous entry is saved before rtfHistory is overwritten with the new
                ' selection's notes. ConditionDeleting skips this save for one change.
                SaveCondition(lbConditions.Items(LastConditionIndex))
            End If

            ' Get the Condition when selected...
            If lbConditions.SelectedIndex <> -1 Then
                ' If no row matches, rtfHistory keeps the text it already had.
                sql = "select notes from hdConditions where id = " & value.ID & " and userid = " & UserID
                dr = db.GetReader(sql)
                If dr.Read Then
                    rtfHistory.Rtf = dr("notes").ToString
                End If
                dr.Close()
            End If

            db.CloseConnection()

            ' Recording -1 when nothing is selected makes the next change skip the save step.
            LastConditionIndex = lbConditions.SelectedIndex
            ConditionDeleting = False
        Catch ex As Exception
            Dim err As New ErrorForm(ex, "Change Known Condition")
            err.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the currently selected condition through the SaveCondition overload that takes a
    ''' KnownCondition.
    ''' </summary>
    Private Sub SaveCondition()
        Dim value As KnownCondition = lbConditions.SelectedItem
        SaveCondition(value)
    End Sub

    ''' <summary>
    ''' Allergies are KnownCondition items too, so the selected allergy is passed to the same
    ''' SaveCondition overload used for conditions.
    ''' </summary>
    Private Sub SaveAllergy()
        Dim value As KnownCondition = lbAllergies.SelectedItem
        SaveCondition(value)
    End Sub
#End Region

End Class
