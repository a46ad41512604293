' A Windows Forms dialog that creates or edits one appointment for a user: it picks a doctor,
' subject and time, an optional reminder, and a list of discussion points, and can print those
' points. Load reads the doctor list and, when an appointment id is set, the stored appointment,
' its reminder and its points. SaveAppt writes the appointment and the reminder through SysDB.
' Points are written as soon as they change once the appointment has an id; for a new appointment
' they are held in the list box until SaveAppt inserts them. Printing rebuilds the points as rich
' text in rtfPrinter and spreads it over pages through printpos and printlen.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Public Class AddAppointment
    ''' <summary>
    ''' Current culture, used to turn date text into DateTime values when loading.
    ''' </summary>
    Dim _ci As CultureInfo
    ''' <summary>
    ''' Selects which section PrintForms prints; only section 0 exists, and PrintPage resets it to
    ''' 0.
    ''' </summary>
    Dim printpos As Integer = 0
    ''' <summary>
    ''' Character offset in rtfPrinter where the next page starts, carried from one PrintPage call
    ''' to the next and reset to 0 when the last page is done.
    ''' </summary>
    Dim printlen As Integer = 0

    ''' <summary>
    ''' UserID, AppointmentID and ForEdit must be set before the form loads, because Load reads them
    ''' to build the queries; -1 means not set.
    ''' </summary>
    Private m_UserID As Integer = -1
    ''' <summary>
    ''' Id of the appointment being edited; -1 marks a new appointment that has no row yet, and
    ''' SaveAppt replaces it with the new row's id.
    ''' </summary>
    Private m_ApptID As Integer = -1
    Private m_ForEdit As Boolean = False

    ''' <summary>
    ''' Index of a list item that SaveText must save instead of the selected one; -1 means use the
    ''' selection.
    ''' </summary>
    Private CurrentlbItem As Integer = -1
    ''' <summary>
    ''' List box that the tmpEditor handlers pass to SaveText; set by EditTextX and cleared by
    ''' SaveText.
    ''' </summary>
    Private CurrentChkCtrl As ListBox

    ''' <summary>
    ''' Per-user settings, built in Load, that give the font name and size used for printing.
    ''' </summary>
    Private settings As AppSettings


    Private Sub AddAppointment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbAppt As New SysDB()
        _ci = CultureInfo.CurrentCulture

        ' Built here rather than at field setup because m_UserID is only known once the caller has
        ' set UserID.
        settings = New AppSettings(m_UserID)

        Dim strSQL As String = "select * from hdDoctor where userid = " & m_UserID
        Dim reader As OleDbDataReader = dbAppt.GetReader(strSQL)
        While reader.Read()
            Me.ComboBox1.Items.Add(New DoctorInfo( _
                Convert.ToInt32(reader("id")), _
                reader("firstname").ToString(), _
                reader("middle").ToString(), _
                reader("lastname").ToString(), _
                reader("title").ToString(), _
                reader("creds").ToString(), _
                reader("doctype").ToString(), _
                reader("practice").ToString(), _
                reader("phone").ToString(), _
                reader("address").ToString(), _
                reader("notes").ToString() _
                ))
        End While
        reader.Close()
        dbAppt.CloseConnection()
        ' Every appointment needs a doctor, so with none on file the dialog warns, returns Cancel
        ' and closes before anything else is set up.
        If Me.ComboBox1.Items.Count = 0 Then
            MessageBox.Show( _
                "You have not entered any doctors into GalsaLia!. Please enter at least one doctor before creating an appointment.", _
                "GalsaLia!™", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation, _
                MessageBoxDefaultButton.Button1)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Else
            ' Selects the first doctor so SaveAppt always finds a selected item; LoadAppt may
            ' change this when editing.
            Me.ComboBox1.SelectedIndex = 0
            ' Defaults the time to 10:00 AM today by joining the short date with a fixed time and
            ' parsing the result in the current culture.
            Me.dtApptTime.Value = Convert.ToDateTime(DateTime.Now.ToShortDateString() & " " & "10:00 AM", _ci)
            If Me.chkReminder.Checked Then
                Me.udNumber.Enabled = True
                Me.cbUnit.Enabled = True
            Else
                Me.udNumber.Enabled = False
                Me.cbUnit.Enabled = False
            End If
            ' Setting the index raises cbUnit_SelectedIndexChanged, which sets the up-down range
            ' for the first unit.
            Me.cbUnit.SelectedIndex = 0
            LoadAppt(m_ApptID)
        End If


    End Sub

    ''' <summary>
    ''' Fills the form from the stored appointment when id is 0 or more; for -1 it leaves the
    ''' defaults from Load.
    ''' </summary>
    Private Sub LoadAppt(ByVal id As Integer)
        If id >= 0 Then
            Dim dbAppt As New SysDB()

            ' The left join returns the appointment even when it has no reminder row, with the
            ' reminder columns null.
            Dim strSQL As String = "select * from hdAppointments a left join hdReminders r on r.apptid = a.id where a.id = " & m_ApptID
            Dim reader As System.Data.OleDb.OleDbDataReader = dbAppt.GetReader(strSQL)
            If reader.Read() Then
                ' A null column gives an empty string from ToString, so an empty original means no
                ' reminder is stored.
                If Not reader("original").ToString() = "" Then
                    Me.chkReminder.Checked = True
                    ' The stored minutes are turned back into a count and a unit for the controls,
                    ' e.g. 120 minutes shows as 2 Hours.
                    Dim tt As New TimeType(Convert.ToInt32(reader("original")))
                    Me.udNumber.Value = tt.TimeNumber
                    Me.cbUnit.Text = tt.TimeUnit
                Else
                    Me.chkReminder.Checked = False
                End If
                Me.TextBox1.Text = reader("subject").ToString()
                ' Finds the list entry with the stored doctor id; if none matches, the first
                ' doctor chosen in Load stays selected.
                For i As Integer = 0 To ComboBox1.Items.Count - 1
                    Dim doc As DoctorInfo = CType(ComboBox1.Items.Item(i), DoctorInfo)
                    If doc.ID = Convert.ToInt32(reader("doctorid")) Then
                        ComboBox1.SelectedIndex = i
                        Exit For
                    End If
                Next
                Me.dtApptTime.Value = Convert.ToDateTime(reader("datestamp"), _ci)
            End If
            reader.Close()
            ' Loads the saved discussion points with their ids, so later edits update these rows
            ' instead of inserting new ones.
            strSQL = "select [pointid], [point], notes from hdDiscussion where apptid = " & m_ApptID & " and userid = " & Me.UserID
            reader = dbAppt.GetReader(strSQL)
            While reader.Read()
                Me.chkDiscussionPoints.Items.Add(New DiscussionPoint( _
                    Convert.ToInt32(reader("pointid")), _
                    reader("point").ToString(), _
                    reader("notes").ToString() _
                ))
            End While
            reader.Close()

            dbAppt.CloseConnection()

        End If
    End Sub

    Public Property UserID() As Integer
        Get
            Return m_UserID
        End Get
        Set(ByVal Value As Integer)
            m_UserID = Value
        End Set
    End Property

    Public Property AppointmentID() As Integer
        Get
            Return m_ApptID
        End Get
        Set(ByVal Value As Integer)
            m_ApptID = Value
        End Set
    End Property

    Public Property ForEdit() As Boolean
        Get
            Return m_ForEdit
        End Get
        Set(ByVal Value As Boolean)
            m_ForEdit = Value
        End Set
    End Property

    ''' <summary>
    ''' Converts a reminder interval between a total number of minutes and a count in one unit
    ''' (Minutes, Hours, Days or Weeks).
    ''' </summary>
    Private Class TimeType
        Private m_Number As Integer
        Private m_Unit As String
        Private m_minutes As Integer

        Sub New(ByVal minutes As Integer)
            m_minutes = minutes
            ConvertToUnits()
        End Sub

        Sub New(ByVal num As Integer, ByVal unit As String)
            m_Number = num
            m_Unit = unit
            ConvertToMinutes()
        End Sub

        ''' <summary>
        ''' Picks the largest unit whose count stays under the next unit's size: 45 gives 45
        ''' Minutes, 1440 gives 24 hours, which is not under 24, so 1 Days, and 10080 gives 168
        ''' hours, then 7 days, then 1 Weeks.
        ''' </summary>
        Private Sub ConvertToUnits()
            If m_minutes < 60 Then
                m_Number = m_minutes
                m_Unit = "Minutes"
            Else
                ' The division uses floating point and the result is rounded when stored in the
                ' Integer, so values that don't divide evenly end up on the nearest whole unit.
                Dim temp As Integer = m_minutes / 60  'get hours
                If temp < 24 Then
                    m_Number = temp
                    m_Unit = "Hours"
                Else
                    temp /= 24  'get days
                    If temp < 7 Then
                        m_Number = temp
                        m_Unit = "Days"
                    Else
                        temp /= 7   'get weeks
                        m_Number = temp
                        m_Unit = "Weeks"
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Unit names are compared in lower case; an unknown unit leaves temp at 0, so Minutes
        ''' becomes 0.
        ''' </summary>
        Private Sub ConvertToMinutes()
            Dim temp As Integer

            Select Case m_Unit.ToLower
                Case "minutes"
                    temp = m_Number
                Case "hours"
                    temp = m_Number * 60
                Case "days"
                    temp = m_Number * 60 * 24
                Case "weeks"
                    temp = m_Number * 60 * 24 * 7
            End Select
            m_minutes = temp
        End Sub

        Property TimeUnit() As String
            Get
                Return m_Unit
            End Get
            Set(ByVal Value As String)
                m_Unit = Value
            End Set
        End Property

        Property TimeNumber() As Integer
            Get
                Return m_Number
            End Get
            Set(ByVal Value As Integer)
                m_Number = Value
            End Set
        End Property

        Property Minutes() As Integer
            Get
                Return m_minutes
            End Get
            Set(ByVal Value As Integer)
                m_minutes = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Limits the count to the same range ConvertToUnits produces for each unit (1–59 minutes, 1–23
    ''' hours, 1–6 days), so a saved reminder loads back in the unit it was saved with; weeks allow
    ''' up to 52, and any other text allows 1–20.
    ''' </summary>
    Private Sub cbUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnit.SelectedIndexChanged
        Dim value As String = Me.cbUnit.Text.ToLower
        Select Case value
            Case "minutes"
                udNumber.Maximum = 59
                udNumber.Minimum = 1
            Case "hours"
                udNumber.Maximum = 23
                udNumber.Minimum = 1
            Case "days"
                udNumber.Maximum = 6
                udNumber.Minimum = 1
            Case "weeks"
                udNumber.Maximum = 52
                udNumber.Minimum = 1
            Case Else
                udNumber.Maximum = 20
                udNumber.Minimum = 1
        End Select
    End Sub

    ''' <summary>
    ''' The count and unit can only be changed while a reminder is wanted; Load applies the same
    ''' rule for the starting state.
    ''' </summary>
    Private Sub chkReminder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReminder.CheckedChanged
        If Me.chkReminder.Checked Then
            Me.udNumber.Enabled = True
            Me.cbUnit.Enabled = True
        Else
            Me.udNumber.Enabled = False
            Me.cbUnit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the form to the database: an update for an existing appointment or an insert for a
    ''' new one, then the reminder if it is checked.
    ''' </summary>
    Private Sub SaveAppt()
        Dim dbAppt As New SysDB()
        ' Load guarantees at least one doctor and a selection, so the cast here finds an item.
        Dim doc As DoctorInfo = CType(ComboBox1.Items(ComboBox1.SelectedIndex), DoctorInfo)
        ' Built from the controls even when no reminder is checked; it is only used below if
        ' chkReminder is checked.
        Dim tt As New TimeType(CInt(Me.udNumber.Value), Me.cbUnit.Text)

        If m_ForEdit Then
            ' In edit mode the date is written as a # delimited literal in month/day/year form
            ' with the invariant culture, so the text does not depend on the user's locale.
            Dim strSQL As String = "update hdAppointments set subject = '" & _
                Me.TextBox1.Text.Replace("'", "''") & _
                "', doctorid = " & doc.ID & _
                ", datestamp = " & _
                "#" & Me.dtApptTime.Value.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "# " & _
                "where userid = " & m_UserID & _
                " and id = " & m_ApptID
            dbAppt.Execute(strSQL)
            ' Old reminders for this appointment are removed; the block below adds a new one only
            ' if the box is still checked, so unchecking it clears the reminder.
            strSQL = "delete from hdReminders where apptid = " & m_ApptID
            dbAppt.Execute(strSQL)
        Else
            ' Discussion points for an edited appointment are already stored by SaveText, so only
            ' the appointment row is written here.
            Dim strSQL As String = "insert into hdAppointments(userid, subject, datestamp, doctorid) values(" & _
                m_UserID & ", '" & _
                Me.TextBox1.Text.Replace("'", "''") & "', '" & _
                Me.dtApptTime.Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "', " & _
                doc.ID & ")"
            dbAppt.Execute(strSQL)
            dbAppt.Reopen()
            ' Takes the largest id in the table as the new appointment's id, which the discussion
            ' points and the reminder need.
            strSQL = "select id from hdAppointments order by id desc"
            Dim reader As System.Data.OleDb.OleDbDataReader = dbAppt.GetReader(strSQL)
            reader.Read()
            Me.m_ApptID = Convert.ToInt32(reader("id"))
            reader.Close()
            ' Points added before the appointment existed were kept only in the list because
            ' SaveText had no appointment id; each is inserted now and given the newest point id
            ' for this appointment and user.
            For Each item As DiscussionPoint In Me.chkDiscussionPoints.Items
                strSQL = "insert into hdDiscussion(point, userid, apptid, notes) values('" & _
                    item.PointText.Replace("'", "''") & "', " & _
                    Me.UserID & ", " & _
                    Me.m_ApptID & ", '" & _
                    item.PointNotes.Replace("'", "''") & "')"
                dbAppt.Execute(strSQL)
                strSQL = "select [pointid] from hdDiscussion where apptid = " & m_ApptID & " and userid = " & Me.UserID & " order by [pointid] desc"
                reader = dbAppt.GetReader(strSQL)
                reader.Read()
                item.PointID = Convert.ToInt32(reader("pointid"))
                reader.Close()
            Next

        End If
        If Me.chkReminder.Checked Then
            ' The same minutes go into remindmins and original; LoadAppt rebuilds the form from
            ' original.
            Dim strSQL As String = "insert into hdReminders(apptid, remindmins, original) values (" & _
                   m_ApptID & ", " & _
                   tt.Minutes & ", " & _
                   tt.Minutes & ")"
            dbAppt.Execute(strSQL)
        End If

        dbAppt.CloseConnection()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveAppt()
        ' Setting DialogResult closes the modal form and reports OK to the caller.
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Adds a point through the AddPoint dialog; the new item starts with id 0, meaning not yet
    ''' stored.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim point As New AddPoint()
        Dim pos As Integer = Me.chkDiscussionPoints.SelectedIndex
        Dim discP As DiscussionPoint = New DiscussionPoint(0, "", "")
        point.txtPoint = ""
        point.txtNotes = ""
        If point.ShowDialog = Windows.Forms.DialogResult.OK Then
            discP.PointNotes = point.txtNotes
            discP.PointText = point.txtPoint
            ' Items.Add returns the new item's index; storing it in CurrentlbItem makes SaveText
            ' save this item and not whatever is selected.
            CurrentlbItem = Me.chkDiscussionPoints.Items.Add(discP)
            SaveText(chkDiscussionPoints)
        End If
    End Sub

    Private Sub tmpEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SaveText(Me.CurrentChkCtrl)
        End If
    End Sub

    Private Sub tmpEditor_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveText(Me.CurrentChkCtrl)
    End Sub

    ''' <summary>
    ''' Records the selected item and its list box so the tmpEditor handlers know what SaveText
    ''' should store; does nothing without a selection.
    ''' </summary>
    Private Sub EditTextX(ByVal ctrl As ListBox)
        If ctrl.SelectedIndex <> -1 Then
            Dim rct As Rectangle = ctrl.GetItemRectangle(ctrl.SelectedIndex)
            CurrentlbItem = ctrl.SelectedIndex
            Dim dp As DiscussionPoint = CType(ctrl.Items(Me.CurrentlbItem), DiscussionPoint)
            CurrentChkCtrl = ctrl
        End If
    End Sub

    ''' <summary>
    ''' Stores one discussion point: CurrentlbItem if it is set, otherwise the selected item, so
    ''' with CurrentlbItem at -1 a selection is required.
    ''' </summary>
    Private Sub SaveText(ByVal ctrl As ListBox)
        Dim dbAppt As New SysDB()
        Dim dp As DiscussionPoint
        Dim strSQL As String = ""
        If CurrentlbItem >= 0 Then
            dp = CType(ctrl.Items(CurrentlbItem), DiscussionPoint)
        Else
            dp = CType(ctrl.Items(ctrl.SelectedIndex), DiscussionPoint)
        End If

        ' A point id above 0 means the row exists and is updated in place.
        If dp.PointID > 0 Then
            strSQL = "update hdDiscussion set [point] = '" & dp.PointText.Replace("'", "''") & "'" & _
                ", notes = '" & dp.PointNotes.Replace("'", "''") & "' where [pointid] = " & dp.PointID
            dbAppt.Execute(strSQL)
        ElseIf m_ApptID > 0 Then
            strSQL = "insert into hdDiscussion(point, userid, apptid, notes) values('" & _
                dp.PointText.Replace("'", "''") & "', " & _
                Me.UserID & ", " & _
                Me.m_ApptID & ", '" & _
                dp.PointNotes.Replace("'", "''") & "')"
            dbAppt.Execute(strSQL)
            ' The newest point id for this appointment and user is taken as the row just inserted,
            ' so later edits of this item update it.
            strSQL = "select [pointid] from hdDiscussion where apptid = " & m_ApptID & " and userid = " & Me.UserID & " order by [pointid] desc"
            Dim reader As OleDbDataReader = dbAppt.GetReader(strSQL)
            reader.Read()
            dp.PointID = Convert.ToInt32(reader("pointid"))
            reader.Close()
        End If
        ' Assigning the item back to its slot makes the list box redraw its text.
        If CurrentlbItem >= 0 Then
            ctrl.Items(CurrentlbItem) = dp
        Else
            ctrl.Items(ctrl.SelectedIndex) = dp
        End If

        ' Cleared so the next SaveText call falls back to the selection unless a caller sets an
        ' index again.
        Me.CurrentlbItem = -1
        Me.CurrentChkCtrl = Nothing
        dbAppt.CloseConnection()
    End Sub

    ''' <summary>
    ''' Edits the selected point in the AddPoint dialog and saves it; CurrentlbItem is -1 after any
    ''' earlier SaveText, so SaveText saves the item at pos.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Me.chkDiscussionPoints.SelectedIndex <> -1 Then
            Dim point As New AddPoint
            Dim pos As Integer = Me.chkDiscussionPoints.SelectedIndex
            Dim discP As DiscussionPoint = CType(Me.chkDiscussionPoints.Items(pos), DiscussionPoint)
            point.txtPoint = discP.PointText
            point.txtNotes = discP.PointNotes
            If point.ShowDialog = Windows.Forms.DialogResult.OK Then
                discP.PointNotes = point.txtNotes
                discP.PointText = point.txtPoint
                Me.chkDiscussionPoints.Items(pos) = discP
                SaveText(chkDiscussionPoints)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected point after confirmation; an item that was never stored (id 0) is just
    ''' removed from the list.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Me.chkDiscussionPoints.SelectedIndex >= 0 Then
            If MessageBox.Show("Are you sure you want to delete this discussion point?", "Delete Point", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' The item is read before RemoveAt, because removing it changes SelectedIndex.
                Dim dp As DiscussionPoint = CType(Me.chkDiscussionPoints.Items(Me.chkDiscussionPoints.SelectedIndex), DiscussionPoint)
                Dim db As New SysDB()
                Me.chkDiscussionPoints.Items.RemoveAt(Me.chkDiscussionPoints.SelectedIndex)
                If dp.PointID > 0 Then
                    db.Execute("delete from hdDiscussion where [pointid] = " & dp.PointID)
                End If
                db.CloseConnection()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a point opens the same edit path as Button4_Click.
    ''' </summary>
    Private Sub chkDiscussionPoints_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDiscussionPoints.DoubleClick
        If Me.chkDiscussionPoints.SelectedIndex <> -1 Then
            Dim point As New AddPoint
            Dim pos As Integer = Me.chkDiscussionPoints.SelectedIndex
            Dim discP As DiscussionPoint = CType(Me.chkDiscussionPoints.Items(pos), DiscussionPoint)
            point.txtPoint = discP.PointText
            point.txtNotes = discP.PointNotes
            If point.ShowDialog = Windows.Forms.DialogResult.OK Then
                discP.PointNotes = point.txtNotes
                discP.PointText = point.txtPoint
                Me.chkDiscussionPoints.Items(pos) = discP
                SaveText(chkDiscussionPoints)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same edit path as Button4_Click for the selected point.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.chkDiscussionPoints.SelectedIndex <> -1 Then
            Dim point As New AddPoint
            Dim pos As Integer = Me.chkDiscussionPoints.SelectedIndex
            Dim discP As DiscussionPoint = CType(Me.chkDiscussionPoints.Items(pos), DiscussionPoint)
            point.txtPoint = discP.PointText
            point.txtNotes = discP.PointNotes
            If point.ShowDialog = Windows.Forms.DialogResult.OK Then
                discP.PointNotes = point.txtNotes
                discP.PointText = point.txtPoint
                Me.chkDiscussionPoints.Items(pos) = discP
                SaveText(chkDiscussionPoints)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The document name set here is what PrintPage matches to choose the section to print.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If dlgPrint.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PrintDoc.PrinterSettings = dlgPrint.PrinterSettings
            PrintDoc.DocumentName = "GalsaLia Appointment Discussions"
            PrintDoc.Print()
        End If
    End Sub

    ''' <summary>
    ''' Resets both counters so each print job starts at section 0 and character 0.
    ''' </summary>
    Private Sub PrintDoc_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.BeginPrint
        printpos = 0
        printlen = 0
    End Sub

    Private Sub PrintDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.EndPrint
    End Sub

    ''' <summary>
    ''' Runs once per page; the section is reset to 0 on each page, while printlen carries the text
    ''' position from the previous page.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        Select Case PrintDoc.DocumentName
            Case "GalsaLia Appointment Discussions"
                printpos = 0
        End Select
        PrintForms(False, printpos, e)
    End Sub

    ''' <summary>
    ''' Draws a cover page: the logo centred near the top half, the print date and the user's name
    ''' centred below it, and a line of company details just under the bottom margin.
    ''' </summary>
    Private Sub PrintCoverPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim fntBig As New Font("Tahoma", 20, FontStyle.Regular, GraphicsUnit.Point)
        Dim fntMedium As New Font("Tahoma", 16, FontStyle.Regular, GraphicsUnit.Point)
        Dim fntSmall As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Point)
        Dim imgLogo As Image = My.Resources.newlogo
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        Dim mainSize As SizeF
        ' Centres the 400-pixel-wide logo horizontally; the logo's top is (PageHeight − 250) / 2 −
        ' 250, e.g. 175 on a 1100-high page.
        Dim xLoc As Int32 = (e.PageBounds.Width - 400) / 2
        e.Graphics.DrawImage(imgLogo, xLoc - 13, Convert.ToInt32(((e.PageBounds.Height - 250) / 2)) - 250, 400, 225)
        ' mainSize is still empty here, so this is PageHeight / 2 − 150, e.g. 400 on a 1100-high
        ' page.
        Dim yLoc As Int32 = (e.PageBounds.Height - mainSize.Height) / 2 - 150
        Dim printDate As String = "Printed on " & DateTime.Now.ToShortDateString
        mainSize = e.Graphics.MeasureString(printDate, fntMedium)
        xLoc = (e.PageBounds.Width - mainSize.Width) / 2
        e.Graphics.DrawString(printDate, fntMedium, Brushes.Black, xLoc, yLoc)
        yLoc += (mainSize.Height + 30)
        Dim cmdSQL As String = "select firstname, middlename, lastname from hdPersonal where userid = " & Me.UserID
        Dim db As New SysDB
        Dim reader As System.Data.OleDb.OleDbDataReader = db.GetReader(cmdSQL)
        If reader.Read Then
            ' The name is shown as last name, then first and middle name; nothing is drawn if the
            ' user has no personal record.
            Dim strName As String = reader("lastname").ToString & ", " & _
                reader("firstname").ToString & " " & _
                reader("middlename").ToString
            mainSize = e.Graphics.MeasureString(strName, fntMedium)
            xLoc = (e.PageBounds.Width - mainSize.Width) / 2
            e.Graphics.DrawString(strName, fntMedium, Brushes.Black, xLoc, yLoc)
            yLoc += (mainSize.Height + 30)
        End If
        reader.Close()
        db.CloseConnection()
        Dim strPart As String = "GalsaLia!™ Software • PO Box 100 • Sample City, ST  00000 • www.software-maker.example"
        mainSize = e.Graphics.MeasureString(strPart, fntSmall)
        e.Graphics.DrawString(strPart, fntSmall, Brushes.Black, (e.PageBounds.Width - mainSize.Width) / 2, e.MarginBounds.Bottom + 10)
    End Sub

    ''' <summary>
    ''' Prints one page: a timestamp line just under the bottom margin, then the section chosen by
    ''' printpos; the function returns 0, and the page position is kept in printlen.
    ''' </summary>
    Private Function PrintForms(ByVal measure As Boolean, ByVal startpos As Integer, ByRef e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        PrintForms = 0
        Dim db As New SysDB()
        Dim fnt As New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point)
        Dim gr As Graphics = e.Graphics
        Dim yPos As Integer = e.MarginBounds.Bottom + 10
        Dim mainSize As SizeF = e.Graphics.MeasureString("Printed on " & DateTime.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by GalsaLia!™ Software (www.product-site.example)", fnt)
        e.Graphics.DrawString("Printed on " & DateTime.Now.ToShortDateString & " at " & DateTime.Now.ToShortTimeString & " by GalsaLia!™ Software (www.product-site.example)", fnt, Brushes.Black, (e.PageBounds.Width - mainSize.Width) / 2, e.MarginBounds.Bottom + 10)
        fnt.Dispose()
        yPos += (mainSize.Height + 10)
        Select Case printpos
            Case 0
                ' PrintApptData's result is the character offset where the next page must start.
                printlen = PrintApptData(db, printlen, e)
                ' When the offset reaches the end of the text, the job ends and rtfPrinter's
                ' formatting state is released; otherwise PrintPage is called again for one more
                ' page.
                If printlen >= rtfPrinter.TextLength Then
                    rtfPrinter.FormatRangeDone()
                    printlen = 0
                    e.HasMorePages = False
                Else
                    e.HasMorePages = True
                End If
        End Select

        db.CloseConnection()
    End Function

    ''' <summary>
    ''' Draws the page header, rebuilds the whole discussion text in rtfPrinter and lays out the
    ''' part starting at character start below the header, returning where the next page begins.
    ''' </summary>
    Private Function PrintApptData(ByRef db As SysDB, ByVal start As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            Dim yPos As Integer = e.MarginBounds.Top
            Dim printFont As New Font(settings.PrinterFont, 16, FontStyle.Bold, GraphicsUnit.Point)
            Dim textFont As New Font(settings.PrinterFont, settings.PrinterFontSize, FontStyle.Regular, GraphicsUnit.Point)
            Dim iResources As System.Drawing.Image = My.Resources.Calendar
            Dim strHed As String = ""

            Dim headerSize As SizeF = e.Graphics.MeasureString("GalsaLia Appointments", printFont)
            ' The calendar icon is scaled to 48 pixels high keeping its shape, e.g. a 64×32 image
            ' is drawn 96 wide, and the title is centred in that 48-pixel band.
            e.Graphics.DrawImage(iResources, e.MarginBounds.Left, yPos, CInt((iResources.Width / iResources.Height) * 48), 48)
            e.Graphics.DrawString("Appointment Discussion Topics", printFont, Brushes.Black, e.MarginBounds.Left + CInt((iResources.Width / iResources.Height) * 48) + 10, yPos + (48 - headerSize.Height) / 2)
            printFont.Dispose()
            iResources.Dispose()
            ' Body text starts 68 pixels below the top margin: the 48-pixel header plus 20 pixels
            ' of space.
            yPos += 68

            Me.rtfPrinter.Clear()
            ' If the control already has an equal font, the new one is disposed; otherwise the
            ' control takes it over.
            If Me.rtfPrinter.Font.Equals(textFont) Then
                textFont.Dispose()
            Else
                Me.rtfPrinter.Font = textFont
            End If
            Dim first As Boolean = True
            For Each item As DiscussionPoint In Me.chkDiscussionPoints.Items
                ' The heading with subject, doctor and time is written as the first content; it
                ' sits inside the loop, so with no points the text stays empty and nothing follows
                ' the header.
                If first Then
                    Me.rtfPrinter.Rtf = "{\rtf1\ansi\fs24\b " & RtfEscape(Me.TextBox1.Text) & "\par " & RtfEscape(Me.ComboBox1.Text) & " \par " & RtfEscape(Me.dtApptTime.Text) & " \par \par \par }"
                    first = False
                End If
                ' Moving the caret to the end makes the SelectedRtf assignment below append rather
                ' than replace.
                Me.rtfPrinter.Select(Me.rtfPrinter.TextLength, 0)
                ' Each point is appended at the end as its own RTF group. In RTF, \fs counts
                ' half-points, so \fs24 is 12 pt and PrinterFontSize is doubled to match the body font.
                Me.rtfPrinter.SelectedRtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fprq2\fcharset2 Wingdings;}" & _
                            "{\f1\fswiss\fcharset0 " & settings.PrinterFont & ";}}" & _
                            "{\f0\fs24 q} {\f1\fs" & _
                            settings.PrinterFontSize * 2 & "\b0 " & _
                            RtfEscape(item.PointText) & "\b0 \par \par " & _
                            RtfEscape(item.PointNotes) & "}\par }"
            Next
            Me.rtfPrinter.Select(Me.rtfPrinter.TextLength, 0)

            ' Lays out text from start to the end starting at yPos; the result is used as the next
            ' page's start.
            PrintApptData = rtfPrinter.FormatRange(False, e, start, rtfPrinter.TextLength, yPos)

        Catch x As Exception
            Dim e1 As ErrorForm = New ErrorForm(x, "Print Appointment Discussion Topics")
            e1.ShowDialog()
            ' After an error, returning the full text length makes PrintForms treat the job as
            ' finished, so no further pages are requested.
            PrintApptData = Me.rtfPrinter.TextLength
        End Try
    End Function

    ''' <summary>
    ''' Escapes the three characters that have meaning in RTF so user text can't break the markup;
    ''' backslashes go first so the ones added for braces aren't doubled, e.g. a{b}\c becomes
    ''' a\{b\}\\c.
    ''' </summary>
    Private Function RtfEscape(ByVal s As String) As String
        Return s.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function
End Class
