' Drives the main window: its startup, its shutdown, the navigation bar drawn on PictureBox1,
' colour themes, and switching between full-size section panels. Load docks every panel to fill
' the form, signs in through LoadUser and may open a start panel. ShowPanel saves the section that
' is open, hides every panel and loads the section asked for. OpenPanel holds which section is
' open, and UserID decides whether sections can be reached at all. ChangeColorScheme sets the
' titlebarimage and containercolor fields, which the Paint handler reads, and then forces a
' repaint. On closing, all sections are saved, the last user is recorded and an optional backup
' runs.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup for the form. Any exception is shown in an ErrorForm labelled "Loading" instead of
    ''' being thrown, so the form still opens after a failure.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim db As New SysDB
            db.CloseConnection()
            Dim any As Boolean = True
            ' Registration state is set directly here: a new RegInfo with Users set to 0, and
            ' UserRegistered set to True, so the order group stays hidden and disabled.
            regme = New RegInfo
            regme.Users = 0
            UserRegistered = True
            grpOrder.Visible = False
            grpOrder.Enabled = False
            ' ChrW(8482) is the trademark sign; the same title string is used as the caption of
            ' every message box in this file.
            Me.Text = "GalsaLia!" & ChrW(8482)
            _ci = System.Globalization.CultureInfo.CurrentCulture()
            ' Every section panel is docked to Fill, so they all sit on top of each other in the
            ' same area. Only Visible and Enabled decide which one the user sees, and that is why
            ' HideAllPanels must reset both properties on every panel.
            pnlSignin.Dock = DockStyle.Fill
            pnlName.Dock = DockStyle.Fill
            pnlInsurance.Dock = DockStyle.Fill
            pnlDoctor.Dock = DockStyle.Fill
            pnlContacts.Dock = DockStyle.Fill
            pnlHistory.Dock = DockStyle.Fill
            pnlGalsaLia.Dock = DockStyle.Fill
            pnlRecommend.Dock = DockStyle.Fill
            pnlPrescriptions.Dock = DockStyle.Fill
            pnlSupplements.Dock = DockStyle.Fill
            pnlEye.Dock = DockStyle.Fill
            pnlChart.Dock = DockStyle.Fill
            pnlResearch.Dock = DockStyle.Fill
            pnlAppointments.Dock = DockStyle.Fill
            pnlOptions.Dock = DockStyle.Fill
            pnlHelp.Dock = DockStyle.Fill
            pnlPrint.Dock = DockStyle.Fill
            pnlWelcome.Dock = DockStyle.Fill
            pnlDiet.Dock = DockStyle.Fill
            pnlSpecial.Dock = DockStyle.Fill
            pnlImmune.Dock = DockStyle.Fill
            ' loading is set to False only after LoadUser returns, so any code that checks that
            ' flag during LoadUser still sees the startup state.
            LoadUser()
            loading = False
            ' The start panel opens only when LoadUser has left UserID at something other than -1
            ' and a startuppanel is set; otherwise the sign-in state chosen by LoadUser stays on
            ' screen.
            If UserID <> -1 And Not startuppanel Is Nothing Then
                ShowPanel(startuppanel)
            End If
            ' Kills only the first process named HDLaunch, if one is running. The same check is
            ' repeated in the Catch block, so that process ends whether startup succeeds or fails.
            If Diagnostics.Process.GetProcessesByName("HDLaunch").Length > 0 Then
                Dim hdl As Diagnostics.Process = Diagnostics.Process.GetProcessesByName("HDLaunch")(0)
                hdl.Kill()
            End If
        Catch ex As Exception
            ' Same termination as in the success path, done before the error dialog so the dialog
            ' is not left behind that process.
            If Diagnostics.Process.GetProcessesByName("HDLaunch").Length > 0 Then
                Dim hdl As Diagnostics.Process = Diagnostics.Process.GetProcessesByName("HDLaunch")(0)
                hdl.Kill()
            End If
            ' The dialog is modal, so startup blocks here until the user closes it.
            Dim frmError As New ErrorForm(ex, "Loading")
            frmError.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Shutdown order matters: sections are saved first, then the last user is written, then any
    ''' backup runs, so the backup copies data that already holds the final edits.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' SaveAll catches its own exceptions, so a save failure shows its dialog and shutdown
            ' still goes on to record the last user.
            SaveAll()

            Dim mydb As New SysDB
            ' hdConfig keeps one row per option name. If a 'lastuser' row is found it is updated
            ' by its id; if not, a new row is inserted, which keeps a single row across runs.
            Dim mysql As String = "select id from hdConfig where option = 'lastuser'"
            Dim myread As OleDbDataReader = mydb.GetReader(mysql)
            If myread.Read Then
                mysql = "update hdConfig set val_int = " & UserID & " where id = " & myread("id").ToString
            Else
                mysql = "insert into hdConfig([option], [val_int]) values('lastuser', " & UserID & ")"
            End If
            ' The reader is closed before Execute runs its update or insert on the same SysDB
            ' instance.
            myread.Close()
            mydb.Execute(mysql)
            mydb.CloseConnection()

            ' No backup happens when settings was never created (for example, no profile was
            ' loaded) or when BackupOnExit is off.
            If Not settings Is Nothing AndAlso settings.BackupOnExit Then
                If Directory.Exists(settings.BackupDirectory) Then
                    Dim frmProgress As New BRProgress
                    ' Settings are saved before the copy starts, so the backup includes the
                    ' current options.
                    settings.SaveSettings()
                    ' Tells OLE DB to release its pooled connections, so connections pooled from
                    ' earlier SysDB use are not kept open on the database while the backup runs.
                    OleDbConnection.ReleaseObjectPool()
                    frmProgress.BRType = "backup"
                    frmProgress.BRFolder = settings.BackupDirectory
                    frmProgress.WorkingFolder = WorkingFolder
                    frmProgress.Text = "Backing up . . ."
                    ' Success is reported only when the progress dialog returns OK; any other
                    ' result closes the form without a message.
                    If frmProgress.ShowDialog(Me) = DialogResult.OK Then _
                    MessageBox.Show("Backup is complete!", "GalsaLia!" & ChrW(8482), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Else
                    'directory doesn't exist? ask where
                    MessageBox.Show("Could not find the backup directory!", "GalsaLia!" & ChrW(8482), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    ' Cancelling the close keeps the app running and takes the user to the Options
                    ' panel with the backup path box focused. The saves and the lastuser write
                    ' above have already run, so they run again on the next close attempt.
                    e.Cancel = True
                    ShowPanel(pnlOptions)
                    txtBackup.Focus()

                End If
            End If
        Catch ex As Exception
            Dim frmError As New ErrorForm(ex, "Closing")
            frmError.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Draws four framed groups (personal, medical, other, help) down the left navigation strip.
    ''' Each group is a title-bar image, a caption and a filled box with a frame, with one 24-pixel
    ''' row per item.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim perinfo As Integer
        Dim medinfo As Integer
        Dim otherinfo As Integer
        Dim helpinfo As Integer
        Dim perinfotab As Integer
        Dim medinfotab As Integer
        Dim otherinfotab As Integer
        Dim helpinfotab As Integer
        ' Item counts per group. They set only the box heights and group positions; the icon y
        ' positions below are fixed numbers, so changing a count also means moving those icons by
        ' hand.
        Dim pinfos As Integer = 7
        Dim minfos As Integer = 7
        Dim oinfos As Integer = 4
        Dim hinfos As Integer = 2
        Dim framePen As New Pen(System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte)))
        Dim fillBrush As New SolidBrush(containercolor)
        Dim titleFont As New System.Drawing.Font("Tahoma", 11, FontStyle.Bold, GraphicsUnit.Pixel)

        'height of each type = 24 * (info items) + 16
        perinfo = 24 * pinfos + 16
        ' Box heights work out as personal 24*7+16=184, medical 184, other 24*4+16=112 and help
        ' 24*2+20=68; the help box gets 4 extra pixels.
        medinfo = 24 * minfos + 16
        otherinfo = 24 * oinfos + 16
        helpinfo = 24 * hinfos + 20
        perinfotab = 16

        'height + padding
        medinfotab = perinfo + 48
        otherinfotab = perinfo + medinfo + 80
        helpinfotab = perinfo + medinfo + otherinfo + 112

        ' The frame covers x 11 to 195. The fill starts at x 12 and is one pixel narrower, so it
        ' paints inside the frame and leaves its left and right edges visible.
        e.Graphics.DrawRectangle(framePen, New System.Drawing.Rectangle(11, perinfotab + 23, 184, perinfo))
        e.Graphics.FillRectangle(fillBrush, New RectangleF(12, perinfotab + 23, 183, perinfo))
        e.Graphics.DrawImage(titlebarimage, 11, perinfotab)


        e.Graphics.DrawString("Personal Information", titleFont, Brushes.Black, 16, perinfotab + 5)
        ' Personal icons run every 24 pixels from y 44 to 188, starting 5 pixels below the box top
        ' at 39. The other groups follow the same pattern: medical rows 260 to 404 in a box at
        ' 255, other rows 476 to 548 at 471, help rows 624 and 648 at 615.
        e.Graphics.DrawImage(ImageList1.Images(0), 20, 44)
        e.Graphics.DrawImage(ImageList1.Images(1), 20, 68)
        e.Graphics.DrawImage(ImageList1.Images(2), 20, 92)
        e.Graphics.DrawImage(ImageList1.Images(20), 20, 116)
        e.Graphics.DrawImage(ImageList1.Images(3), 20, 140)
        e.Graphics.DrawImage(ImageList1.Images(4), 20, 164)
        e.Graphics.DrawImage(ImageList1.Images(7), 20, 188)

        e.Graphics.DrawRectangle(framePen, New System.Drawing.Rectangle(11, medinfotab + 23, 184, medinfo))
        e.Graphics.FillRectangle(fillBrush, New RectangleF(12, medinfotab + 23, 183, medinfo))
        e.Graphics.DrawImage(titlebarimage, 11, medinfotab)

        e.Graphics.DrawString("Medical Information", titleFont, Brushes.Black, 16, medinfotab + 5)
        e.Graphics.DrawImage(ImageList1.Images(5), 20, 260)
        e.Graphics.DrawImage(ImageList1.Images(13), 20, 284)
        e.Graphics.DrawImage(ImageList1.Images(6), 20, 308)
        e.Graphics.DrawImage(ImageList1.Images(18), 20, 332)

        e.Graphics.DrawImage(ImageList1.Images(8), 20, 356)
        e.Graphics.DrawImage(ImageList1.Images(9), 20, 380)
        e.Graphics.DrawImage(ImageList1.Images(21), 20, 404)

        e.Graphics.DrawRectangle(framePen, New System.Drawing.Rectangle(11, otherinfotab + 23, 184, otherinfo))
        e.Graphics.FillRectangle(fillBrush, New RectangleF(12, otherinfotab + 23, 183, otherinfo))
        e.Graphics.DrawImage(titlebarimage, 11, otherinfotab)

        e.Graphics.DrawString("Other", titleFont, Brushes.Black, 16, otherinfotab + 5)
        e.Graphics.DrawImage(ImageList1.Images(10), 20, 476)
        e.Graphics.DrawImage(ImageList1.Images(14), 20, 500)

        e.Graphics.DrawImage(ImageList1.Images(11), 20, 524)
        e.Graphics.DrawImage(ImageList1.Images(15), 20, 548)

        e.Graphics.DrawRectangle(framePen, New System.Drawing.Rectangle(11, helpinfotab + 23, 184, helpinfo))
        e.Graphics.FillRectangle(fillBrush, New RectangleF(12, helpinfotab + 23, 183, helpinfo))
        e.Graphics.DrawImage(titlebarimage, 11, helpinfotab)

        e.Graphics.DrawString("Help Information", titleFont, Brushes.Black, 16, helpinfotab + 5)
        e.Graphics.DrawImage(ImageList1.Images(12), 20, 624)
        e.Graphics.DrawImage(ImageList1.Images(22), 20, 648)
        ' The pen, brush and font are created on every paint and disposed here; Brushes.Black is a
        ' shared system brush and is not disposed.
        framePen.Dispose()
        fillBrush.Dispose()
        titleFont.Dispose()


    End Sub
    ''' <summary>
    ''' Returns Nothing when the executing assembly has no resource with exactly this name.
    ''' </summary>
    Private Function GetEmbeddedResourceStream(ByVal ResourceName As String) As Stream
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Return asm.GetManifestResourceStream(ResourceName)
    End Function

    ''' <summary>
    ''' Resource names carry the GalsaLia. prefix. GetManifestResourceStream returns Nothing when no
    ''' resource matches, so a wrong file name fails here when the image is built.
    ''' </summary>
    Private Function GetEmbImage(ByVal filename As String) As Drawing.Image
        ' GDI+ needs the source stream to stay open for as long as the image lives, so the stream
        ' is passed on without being closed here.
        Return Image.FromStream(GetEmbeddedResourceStream("GalsaLia." & filename))
    End Function

    ''' <summary>
    ''' Chooses a colour set and images for a theme name and applies them to every link label and
    ''' section panel.
    ''' </summary>
    Private Sub ChangeColorScheme(ByVal scheme As String)
        Dim submenubgcolor As System.Drawing.Color = System.Drawing.Color.Beige
        Dim panelbgcolor As System.Drawing.Color = System.Drawing.Color.Beige
        Dim fontcolor As System.Drawing.Color = System.Drawing.Color.Navy
        Dim headimage As Drawing.Image = My.Resources.PIHeader
        Dim panelbgimage As Drawing.Image = My.Resources.PanelBG
        Dim containcolor As System.Drawing.Color = System.Drawing.Color.Beige
        ' The comparison ignores case because of ToLower. A name that matches no case keeps the
        ' Beige and Navy defaults with the first header and background images, which differs from
        ' "light" only in the link colour.
        Select Case scheme.ToLower
            Case "light"
                submenubgcolor = System.Drawing.Color.Beige
                panelbgcolor = System.Drawing.Color.Beige
                fontcolor = System.Drawing.Color.FromArgb(36, 98, 200)
                headimage = My.Resources.PIHeader
                panelbgimage = My.Resources.PanelBG
                containcolor = System.Drawing.Color.Beige
            Case "medium"
                submenubgcolor = System.Drawing.Color.FromArgb(235, 235, 215)
                panelbgcolor = System.Drawing.Color.FromArgb(235, 235, 215)
                fontcolor = System.Drawing.Color.Navy
                headimage = My.Resources.PIHeader1
                panelbgimage = My.Resources.PanelBG1
                containcolor = System.Drawing.Color.FromArgb(235, 235, 215)
            Case "dark"
                submenubgcolor = System.Drawing.Color.FromArgb(220, 220, 200)
                panelbgcolor = System.Drawing.Color.FromArgb(220, 220, 200)
                fontcolor = System.Drawing.Color.Black
                headimage = My.Resources.PIHeader2
                panelbgimage = My.Resources.PanelBG2
                containcolor = System.Drawing.Color.FromArgb(220, 220, 200)
        End Select
        ' Each link gets the same colour for LinkColor and VisitedLinkColor, so links look the
        ' same after they have been clicked.
        LinkName.BackColor = submenubgcolor
        LinkInsurance.BackColor = submenubgcolor
        LinkDoctor.BackColor = submenubgcolor
        LinkNotes.BackColor = submenubgcolor
        LinkHistory.BackColor = submenubgcolor
        LinkDiet.BackColor = submenubgcolor
        LinkGalsaLia.BackColor = submenubgcolor
        LinkRecommend.BackColor = submenubgcolor
        LinkPrescriptions.BackColor = submenubgcolor
        LinkSupp.BackColor = submenubgcolor
        LinkEye.BackColor = submenubgcolor
        LinkResearch.BackColor = submenubgcolor
        LinkAppt.BackColor = submenubgcolor
        LinkChart.BackColor = submenubgcolor
        LinkPrint.BackColor = submenubgcolor
        LinkOptions.BackColor = submenubgcolor
        LinkUser.BackColor = submenubgcolor
        LinkHelp.BackColor = submenubgcolor
        LinkWelcome.BackColor = submenubgcolor
        LinkSpecial.BackColor = submenubgcolor
        LinkImmune.BackColor = submenubgcolor

        LinkName.LinkColor = fontcolor
        LinkName.VisitedLinkColor = fontcolor

        LinkInsurance.LinkColor = fontcolor
        LinkInsurance.VisitedLinkColor = fontcolor
        LinkDoctor.LinkColor = fontcolor
        LinkDoctor.VisitedLinkColor = fontcolor
        LinkNotes.LinkColor = fontcolor
        LinkNotes.VisitedLinkColor = fontcolor

        LinkHistory.LinkColor = fontcolor
        LinkHistory.VisitedLinkColor = fontcolor
        LinkDiet.LinkColor = fontcolor
        LinkDiet.VisitedLinkColor = fontcolor
        LinkGalsaLia.LinkColor = fontcolor
        LinkGalsaLia.VisitedLinkColor = fontcolor

        LinkRecommend.LinkColor = fontcolor
        LinkRecommend.VisitedLinkColor = fontcolor
        LinkPrescriptions.LinkColor = fontcolor
        LinkPrescriptions.VisitedLinkColor = fontcolor
        LinkSupp.LinkColor = fontcolor
        LinkSupp.VisitedLinkColor = fontcolor

        LinkEye.LinkColor = fontcolor
        LinkEye.VisitedLinkColor = fontcolor
        LinkResearch.LinkColor = fontcolor
        LinkResearch.VisitedLinkColor = fontcolor
        LinkAppt.LinkColor = fontcolor
        LinkAppt.VisitedLinkColor = fontcolor

        LinkChart.LinkColor = fontcolor
        LinkChart.VisitedLinkColor = fontcolor
        LinkPrint.LinkColor = fontcolor
        LinkPrint.VisitedLinkColor = fontcolor
        LinkOptions.LinkColor = fontcolor
        LinkOptions.VisitedLinkColor = fontcolor

        LinkUser.LinkColor = fontcolor
        LinkUser.VisitedLinkColor = fontcolor
        LinkHelp.LinkColor = fontcolor
        LinkHelp.VisitedLinkColor = fontcolor
        LinkWelcome.LinkColor = fontcolor
        LinkWelcome.VisitedLinkColor = fontcolor

        LinkSpecial.LinkColor = fontcolor
        LinkSpecial.VisitedLinkColor = fontcolor
        LinkImmune.LinkColor = fontcolor
        LinkImmune.VisitedLinkColor = fontcolor
        pnlSignin.BackColor = panelbgcolor
        pnlName.BackColor = panelbgcolor
        pnlInsurance.BackColor = panelbgcolor
        pnlDoctor.BackColor = panelbgcolor
        pnlContacts.BackColor = panelbgcolor
        pnlHistory.BackColor = panelbgcolor
        pnlGalsaLia.BackColor = panelbgcolor
        pnlRecommend.BackColor = panelbgcolor
        pnlPrescriptions.BackColor = panelbgcolor
        pnlSupplements.BackColor = panelbgcolor

        pnlEye.BackColor = panelbgcolor
        pnlChart.BackColor = panelbgcolor
        pnlResearch.BackColor = panelbgcolor
        pnlAppointments.BackColor = panelbgcolor
        pnlOptions.BackColor = panelbgcolor
        pnlHelp.BackColor = panelbgcolor
        pnlPrint.BackColor = panelbgcolor
        pnlWelcome.BackColor = panelbgcolor
        pnlDiet.BackColor = panelbgcolor
        pnlSpecial.BackColor = panelbgcolor
        pnlImmune.BackColor = panelbgcolor

        ' titlebarimage and containercolor are the fields PictureBox1_Paint reads. Invalidate
        ' queues a repaint, so the navigation strip redraws with the new theme.
        PictureBox1.Image = panelbgimage
        titlebarimage = headimage
        containercolor = containcolor
        PictureBox1.Invalidate()
    End Sub
    ''' <summary>
    ''' Set while ShowPanel is working. HideAllPanels calls Application.DoEvents, which can process
    ''' another link click in the middle of a switch, and this flag makes that nested call return at
    ''' once.
    ''' </summary>
    Private panelSwitching As Boolean

    ''' <summary>
    ''' Switches the visible section. Saving the outgoing panel and loading the incoming one are
    ''' both chosen by the panel's Tag string, so a new panel needs matching Tag text in both Select
    ''' blocks.
    ''' </summary>
    Private Sub ShowPanel(ByVal currpanel As Panel)
        If panelSwitching Then Return
        panelSwitching = True

        Try

            Me.Cursor = Cursors.WaitCursor
            ' With no profile selected (UserID = -1), only the sign-in panel may open. It calls
            ' LoadUser again and skips saving, because no user's data is loaded.
            If UserID = -1 And currpanel Is pnlSignin Then
                HideAllPanels()
                LoadUser()
                OpenPanel = currpanel
                currpanel.Enabled = True
                currpanel.Visible = True
            ElseIf UserID > -1 Then
                If Not OpenPanel Is Nothing Then
                    ' The chart, signin, help, welcome and special tags have no save routine and
                    ' fall through with nothing to do. A panel whose Tag is Nothing makes ToString
                    ' throw, and the Catch below handles it.
                    Select Case OpenPanel.Tag.ToString
                        Case "name"
                            SaveNameInfo()
                        Case "insurance"
                            SaveInsurance()
                        Case "doctor"
                            SaveDoctor()
                        Case "pnotes"
                            SaveContacts()
                        Case "history"
                            SaveHistory()
                        Case "galsalia"
                            SaveGalsaLia()
                        Case "recommend"
                            SaveRecommend()
                        Case "prescriptions"
                            SavePrescription()
                        Case "supplement"
                            SaveSupplement()
                        Case "eye"
                            SaveEyeExam()
                        Case "diet"
                            SaveDiet()
                        Case "research"
                            SaveResearch()
                        Case "appt"
                            SaveAppts()
                        Case "chart"
                        Case "print"
                            SavePrint()
                        Case "options"
                            SaveOptions()
                        Case "signin"
                        Case "help"
                        Case "welcome"
                        Case "special"
                        Case "immune"
                            SaveImmunizations()

                    End Select
                End If
                HideAllPanels()

                ' The help, welcome and special tags have no loader and show whatever their panel
                ' already contains. Going to signin while signed in calls LoadUser after the
                ' current section has been saved.
                Select Case currpanel.Tag.ToString
                    Case "name"
                        LoadNameInfo()
                    Case "insurance"
                        LoadInsurance()
                    Case "doctor"
                        LoadDoctor()
                    Case "pnotes"
                        LoadContacts()
                    Case "history"
                        LoadHistory()
                    Case "galsalia"
                        LoadGalsaLia()
                    Case "recommend"
                        LoadRecommend()
                    Case "prescriptions"
                        LoadPrescriptions()
                    Case "supplement"
                        LoadSupplements()
                    Case "eye"
                        LoadEyeExam()
                    Case "diet"
                        LoadDiet()
                    Case "research"
                        LoadResearch()
                    Case "appt"
                        LoadAppts()
                    Case "chart"
                        LoadChart()
                    Case "print"
                        LoadPrint()
                    Case "options"
                        LoadOptions()
                    Case "signin"
                        LoadUser()
                    Case "help"
                    Case "welcome"
                    Case "special"
                    Case "immune"
                        LoadImmunizations()

                End Select

                ' OpenPanel is updated only after a successful load, so after an exception it
                ' still points at the previous panel, which the next switch will save.
                OpenPanel = currpanel
                currpanel.Enabled = True
                currpanel.Visible = True
            Else
                ' Reached when UserID is -1 and a panel other than sign-in was asked for, or when
                ' UserID is below -1; the sign-in panel is made visible instead.
                MessageBox.Show("Please select a profile, or select <New Profile> to create a new profile.", "GalsaLia!" & ChrW(8482), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                pnlSignin.Enabled = True
                pnlSignin.Visible = True
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Dim frmError As New ErrorForm(ex, "Change Panel")
            frmError.ShowDialog()

        Finally
            ' Cleared in Finally so that an exception during a save or load does not leave panel
            ' switching blocked for good.
            panelSwitching = False
        End Try

    End Sub
    ''' <summary>
    ''' Disables and hides every section panel. Because they are all docked to Fill and overlap,
    ''' this leaves the area empty until the caller shows a single panel.
    ''' </summary>
    Private Sub HideAllPanels()

        pnlSignin.Enabled = False
        pnlName.Enabled = False
        pnlInsurance.Enabled = False
        pnlDoctor.Enabled = False
        pnlContacts.Enabled = False
        pnlHistory.Enabled = False
        pnlGalsaLia.Enabled = False
        pnlRecommend.Enabled = False
        pnlPrescriptions.Enabled = False
        pnlSupplements.Enabled = False
        pnlEye.Enabled = False
        pnlChart.Enabled = False
        pnlResearch.Enabled = False
        pnlAppointments.Enabled = False
        pnlPrint.Enabled = False
        pnlOptions.Enabled = False
        pnlHelp.Enabled = False
        pnlWelcome.Enabled = False
        pnlDiet.Enabled = False
        pnlSpecial.Enabled = False
        pnlImmune.Enabled = False

        pnlSignin.Visible = False
        pnlName.Visible = False
        pnlInsurance.Visible = False
        pnlDoctor.Visible = False
        pnlContacts.Visible = False
        pnlHistory.Visible = False
        pnlGalsaLia.Visible = False
        pnlRecommend.Visible = False
        pnlPrescriptions.Visible = False
        pnlSupplements.Visible = False
        pnlEye.Visible = False
        pnlChart.Visible = False
        pnlResearch.Visible = False
        pnlAppointments.Visible = False
        pnlPrint.Visible = False
        pnlOptions.Visible = False
        pnlHelp.Visible = False
        pnlWelcome.Visible = False
        pnlDiet.Visible = False
        pnlSpecial.Visible = False
        pnlImmune.Visible = False
        ' Pumps pending window messages so the hide shows on screen before the caller's load work.
        ' This can also run queued clicks, which is why ShowPanel guards itself against re-entry.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reloads everything for the current UserID. It builds that user's AppSettings, applies the
    ''' font and colour theme, and then runs every section loader. The first exception stops the
    ''' remaining loads and shows an error labelled "LoadAll".
    ''' </summary>
    Private Sub LoadAll()
        Try
            settings = New AppSettings(UserID)
            settings.LoadSettings()
            ' The user's default font name and point size become one Font object, which every rich
            ' text box shares.
            Dim newfont As New System.Drawing.Font(settings.DefaultFont, settings.DefaultFontSize, FontStyle.Regular, GraphicsUnit.Point)
            rtfDocNotes.Font = newfont
            rtfContacts.Font = newfont
            rtfInsurance.Font = newfont
            rtfHistory.Font = newfont
            rtfGalsaLia.Font = newfont
            rtfRecommend.Font = newfont
            rtfEye.Font = newfont
            rtfResearch.Font = newfont
            rtfImmune.Font = newfont
            ' The theme is applied before the section loaders run, so the panels already have
            ' their colours when they are filled.
            ChangeColorScheme(settings.ColorScheme)
            LoadOptions()
            LoadNameInfo()
            LoadInsurance()
            LoadDoctor()
            LoadContacts()
            LoadHistory()
            LoadDiet()
            LoadGalsaLia()
            LoadRecommend()
            LoadPrescriptions()
            LoadSupplements()
            LoadEyeExam()
            LoadAppts()
            LoadChart()
            LoadResearch()
            LoadPrint()
            LoadImmunizations()
        Catch ex As Exception
            Dim frmError As New ErrorForm(ex, "LoadAll")
            frmError.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Runs every section's save in a fixed order. The chart section has no save in this list. An
    ''' exception stops the remaining saves, shows an error labelled "SaveAll", and is not passed to
    ''' the caller.
    ''' </summary>
    Private Sub SaveAll()
        Try
            SaveNameInfo()
            SaveInsurance()
            SaveDoctor()
            SaveContacts()
            SaveHistory()
            SaveDiet()
            SaveGalsaLia()
            SaveRecommend()
            SavePrescription()
            SaveSupplement()
            SaveEyeExam()
            SaveAppts()
            SaveResearch()
            SavePrint()
            SaveOptions()
            SaveImmunizations()
        Catch ex As Exception
            Dim frmError As New ErrorForm(ex, "SaveAll")
            frmError.ShowDialog()
        End Try

    End Sub

    Private Sub LinkName_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkName.LinkClicked
        ShowPanel(pnlName)
    End Sub

    ''' <summary>
    ''' HighlightContext.Tag is set after ShowPanel returns, so it changes even when ShowPanel
    ''' refused the switch. Its values do not always match the panel Tag values: "contacts" against
    ''' "pnotes", "eyeexam" against "eye".
    ''' </summary>
    Private Sub LinkInsurance_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkInsurance.LinkClicked
        ShowPanel(pnlInsurance)
        HighlightContext.Tag = "insurance"
    End Sub

    Private Sub LinkDoctor_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDoctor.LinkClicked
        ShowPanel(pnlDoctor)
        HighlightContext.Tag = "doctor"
    End Sub

    ''' <summary>
    ''' Wired to LinkNotes, and it opens pnlContacts, whose panel Tag is "pnotes".
    ''' </summary>
    Private Sub LinkContacts_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNotes.LinkClicked
        ShowPanel(pnlContacts)
        HighlightContext.Tag = "contacts"
    End Sub

    Private Sub LinkHistory_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkHistory.LinkClicked
        ShowPanel(pnlHistory)
        HighlightContext.Tag = "history"
    End Sub

    Private Sub LinkGalsaLia_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkGalsaLia.LinkClicked
        ShowPanel(pnlGalsaLia)
        HighlightContext.Tag = "galsalia"
    End Sub

    Private Sub LinkRecommend_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRecommend.LinkClicked
        ShowPanel(pnlRecommend)
        HighlightContext.Tag = "recommend"
    End Sub

    Private Sub LinkPrescriptions_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPrescriptions.LinkClicked
        ' Prescriptions, supplements and chart links leave HighlightContext.Tag as it was, so it
        ' keeps the last value set by another link.
        ShowPanel(pnlPrescriptions)
    End Sub

    Private Sub LinkSupp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSupp.LinkClicked
        ShowPanel(pnlSupplements)
    End Sub

    Private Sub LinkEye_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkEye.LinkClicked
        ShowPanel(pnlEye)
        HighlightContext.Tag = "eyeexam"
    End Sub


    Private Sub LinkChart_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkChart.LinkClicked
        ShowPanel(pnlChart)
    End Sub

    Private Sub LinkResearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkResearch.LinkClicked
        ShowPanel(pnlResearch)
        HighlightContext.Tag = "research"
    End Sub

End Class
