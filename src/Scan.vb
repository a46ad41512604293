''' <summary>
''' A dialog that attaches a picture, a scanned page or another file to a record, or edits the
''' description of an existing attachment. The caption of Button1 acts as the mode: Scan_Load sets
''' it to "OK" or "Browse...", and browsing or scanning show the result through SizeBox and switch
''' it to "Done". "Done" stores the file under WorkingFolder, writes the database row and fills si,
''' then closes with DialogResult.OK. Callers set the public fields (and si when Editing) before
''' showing the form, and read si afterwards.
''' </summary>
Public Class Scan
    ''' <summary>
    ''' Culture captured in Scan_Load and used to parse the datestamp read back from the database.
    ''' </summary>
    Dim _ci As Globalization.CultureInfo
    ''' <summary>
    ''' Must be set by the caller before the form loads when Editing is True, because Scan_Load and
    ''' the "OK" branch read it; for new attachments it is filled by "Done".
    ''' </summary>
    Public si As ScannedImage
    Public WorkingFolder As String
    Public UserID As Integer
    Public Type As String
    ''' <summary>
    ''' Written into the row as given, so -1 is stored when the caller sets no reference.
    ''' </summary>
    Public RefID As Integer = -1
    ''' <summary>
    ''' Decides whether "Done" saves the PictureBox image as a .png file or copies the file in
    ''' cfile.
    ''' </summary>
    Private IsImage As Boolean = True
    ''' <summary>
    ''' Path of the non-image file picked in Browse; only read when IsImage is False.
    ''' </summary>
    Private cfile As String = ""
    Public ForBrowse As Boolean = False
    Public UserImage As Boolean = False
    Public Editing As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Each click runs the branch for the current caption, so changing the caption moves
            ' the form to its next step.
            Select Case Button1.Text
                Case "Browse..."
                    Dim ofn As New OpenFileDialog
                    ofn.Filter = "Images (*.jpg,*.gif,*.png,*.bmp)|*.jpg;*.gif;*.png;*.bmp|" + _
                        "Documents (*.doc,*.rtf,*.pdf)|*.doc;*.rtf;*.pdf|" + _
                        "All Files (*.*)|*.*"
                    ' The dialog's filter indices are one-based, so the images filter is index 1,
                    ' as tested below.
                    ofn.FilterIndex = 0
                    ofn.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                    ofn.Multiselect = False
                    ofn.Title = "Attach Image"
                    If ofn.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        ' The choice follows the filter the user had selected, not the file's
                        ' extension: a .jpg picked under "All Files" is copied as an attachment.
                        Select Case ofn.FilterIndex
                            Case 1
                                IsImage = True
                                SizeBox(Image.FromFile(ofn.FileName))
                            Case Else
                                IsImage = False
                                SizeBox(My.Resources.attach)
                                cfile = ofn.FileName
                        End Select
                        Button1.Text = "Done"
                    End If
                    ' Resets the process's current directory to WorkingFolder after the file
                    ' dialog.
                    Environment.CurrentDirectory = WorkingFolder
                Case "Acquire"
                    Dim dev As Atalasoft.Twain.Device
                    dev = aqScan.ShowSelectSource()
                    If dev IsNot Nothing Then
                        ' With modal acquisition, the ImageAcquired handler runs SizeBox before
                        ' Acquire returns, so the check below sees the scanned image; if nothing
                        ' was scanned the caption stays "Acquire".
                        dev.ModalAcquire = True
                        dev.Acquire()
                        If PictureBox1.Image IsNot Nothing Then
                            Button1.Text = "Done"
                        End If
                    End If
                Case "Done"
                    ' A blank description blocks saving in this mode and in "OK".
                    If TextBox1.Text.Trim <> "" Then
                        Dim db As New SysDB
                        Dim sql, photo, pname As String
                        If UserImage Then
                            ' The name depends only on the user id, so a new photo for the same
                            ' user replaces the old file, which sits in WorkingFolder itself
                            ' rather than in images.
                            photo = "UID" & UserID & ".png"
                            PictureBox1.Image.Save(WorkingFolder & "/" & photo)
                            sql = "update hdPersonal set photo = '" & photo & "' where userid = " & UserID
                            db.Execute(sql)
                        Else
                            If IsImage Then
                                ' The name is month, day, year, hours, minutes and seconds (14
                                ' digits), then a GUID, plus ".png". The row is read back by this
                                ' name, so it must be unique among rows.
                                pname = DateTime.Now.ToString("MMddyyyyHHmmss") & Guid.NewGuid().ToString("N") & ".png"
                                ' The images subfolder is created on first use.
                                If Not IO.Directory.Exists(WorkingFolder & "\images") Then
                                    IO.Directory.CreateDirectory(WorkingFolder & "\images")
                                End If
                                PictureBox1.Image.Save(WorkingFolder & "/images/" & pname)
                                ' Single quotes in text values are doubled so they stay inside the
                                ' SQL string literal. Dates are delimited with # in month/day/year form.
                                sql = "insert into hdScans(userid, refid, descr, filename, datestamp, type) values(" & UserID & ", " & RefID & ", '" & TextBox1.Text.Replace("'", "''") & "', '" & pname & "', #" & DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#, '" & Type.Replace("'", "''") & "')"
                                db.Execute(sql)
                                db.Reopen()
                                ' The row is read back by its unique file name to get the id the
                                ' database assigned and build si from the stored values.
                                sql = "select * from hdScans where filename = '" & pname & "'"
                                Dim r As OleDb.OleDbDataReader = db.GetReader(sql)
                                r.Read()
                                si = New ScannedImage(Convert.ToInt32(r("id")), Convert.ToInt32(r("refid")), r("descr").ToString(), r("filename").ToString(), Convert.ToDateTime(r("datestamp"), _ci), r("type").ToString())
                                r.Close()
                            Else
                                Dim fi As New IO.FileInfo(Me.cfile)
                                ' The original extension is kept. For example, "report.pdf" is
                                ' stored as the 14-digit stamp and a GUID plus ".pdf".
                                pname = DateTime.Now.ToString("MMddyyyyHHmmss") & Guid.NewGuid().ToString("N") & fi.Extension
                                If Not IO.Directory.Exists(WorkingFolder & "\images") Then
                                    IO.Directory.CreateDirectory(WorkingFolder & "\images")
                                End If
                                ' File.Copy fails if the target exists; the stamped, GUID-based
                                ' name keeps targets distinct.
                                System.IO.File.Copy(Me.cfile, WorkingFolder & "\images\" & pname)
                                sql = "insert into hdScans(userid, refid, descr, filename, datestamp, type) values(" & UserID & ", " & RefID & ", '" & TextBox1.Text.Replace("'", "''") & "', '" & pname & "', #" & DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#, '" & Type.Replace("'", "''") & "')"
                                db.Execute(sql)
                                db.Reopen()
                                sql = "select * from hdScans where filename = '" & pname & "'"
                                Dim r As OleDb.OleDbDataReader = db.GetReader(sql)
                                r.Read()
                                si = New ScannedImage(Convert.ToInt32(r("id")), Convert.ToInt32(r("refid")), r("descr").ToString(), r("filename").ToString(), Convert.ToDateTime(r("datestamp"), _ci), r("type").ToString())
                                r.Close()
                            End If
                        End If
                        ' One connection is closed for all three save paths.
                        db.CloseConnection()
                        ' Setting DialogResult closes the modal form, and the caller can then read
                        ' si.
                        Me.DialogResult = DialogResult.OK
                    Else
                        MessageBox.Show("Please provide a description for this image.", "GalsaLia!™", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    End If
                Case "OK"
                    If TextBox1.Text.Trim <> "" Then
                        Dim db As New SysDB
                        ' The update matches both the record id and UserID, so a row owned by
                        ' another user is left unchanged.
                        Dim sql As String = "update hdScans set descr = '" & TextBox1.Text.Replace("'", "''") & "' where id = " & si.ID & " and userid = " & UserID
                        db.Execute(sql)
                        db.CloseConnection()
                        Me.DialogResult = DialogResult.OK
                    Else
                        MessageBox.Show("Please provide a description for this image.", "GalsaLia!™", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    End If
            End Select
        Catch ex As Exception
            ' Any failure in any mode is shown in ErrorForm; DialogResult stays unset, so the form
            ' remains open for another try.
            Dim ef As New ErrorForm(ex, "Acquiring Image")
            ef.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Raised by the TWAIN source during Acquire; it resizes the form around the scanned image.
    ''' </summary>
    Private Sub aqScan_ImageAcquired(ByVal sender As Object, ByVal e As Atalasoft.Twain.AcquireEventArgs) Handles aqScan.ImageAcquired
        If e.Image IsNot Nothing Then
            SizeBox(e.Image)
        End If
    End Sub

    Private Sub Scan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the buttons, label and text box at fixed distances from the bottom and right edges
        ' as the form is resized, including by SizeBox.
        Button1.Top = Me.Height - 63
        Button1.Left = Me.Width - 169
        Button2.Top = Me.Height - 63
        Button2.Left = Me.Width - 89
        Label1.Top = Me.Height - 111
        TextBox1.Top = Me.Height - 95
    End Sub

    Private Sub Scan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _ci = Globalization.CultureInfo.CurrentCulture
        ' The description is fixed and the box disabled, so the "Done" check for a description
        ' always passes.
        If UserImage Then
            TextBox1.Text = "User Image"
            TextBox1.Enabled = False
        ElseIf Editing Then
            Button1.Text = "OK"
            TextBox1.Text = si.Description
            ' Only .png names are shown as pictures because "Done" saves every image as .png;
            ' other attachments get the generic icon.
            If si.FileName.EndsWith(".png") Then
                SizeBox(Image.FromFile(Me.WorkingFolder & "/images/" & si.FileName))
            Else
                SizeBox(My.Resources.attach)
            End If
        End If
        ' Checked after Editing, so ForBrowse overrides the "OK" caption.
        If Me.ForBrowse Then
            Button1.Text = "Browse..."
        End If
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub SizeBox(ByVal i As Image)
        ' The height is fixed and the width keeps the image's aspect ratio: an 800 x 600 image
        ' gives W = CInt(400 * 1.333) = 533, so the form becomes 557 x 578.
        Dim H As Integer = 400
        Dim W As Integer = CInt(H * (i.Width / i.Height))
        PictureBox1.Width = W
        PictureBox1.Height = H
        TextBox1.Width = W
        Me.Width = W + 24
        Me.Height = H + 178
        ' Stretching does not distort the image because the box already has the image's
        ' proportions.
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.Image = i
    End Sub

    ''' <summary>
    ''' Enter selects all text and marks Tag; a mouse click that follows would place the caret and
    ''' lose that selection, so this reselects once and clears the mark, and later clicks act
    ''' normally.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.Click
        If sender IsNot Nothing Then
            Dim textBox As TextBox = DirectCast(sender, TextBox)
            If textBox.Tag.ToString() = "enter" Then
                textBox.SelectAll()
                textBox.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.Enter
        If sender IsNot Nothing Then
            Dim textBox As TextBox = DirectCast(sender, TextBox)
            textBox.SelectAll()
            textBox.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.GotFocus
        If sender IsNot Nothing Then
            Dim textBox As TextBox = DirectCast(sender, TextBox)
            textBox.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears the mark so a later click without a new Enter does not select all.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.Leave
        If sender IsNot Nothing Then
            Dim textBox As TextBox = DirectCast(sender, TextBox)
            textBox.Tag = ""
        End If
    End Sub

    ''' <summary>
    ''' Enables each item for the text box the menu opened on: undo only if it can undo, paste only
    ''' if the clipboard holds text, and cut, copy and delete only with a selection.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim edit As ContextMenu = DirectCast(sender, ContextMenu)
        Dim target As TextBox = DirectCast(edit.SourceControl, TextBox)

        miUndo.Enabled = target.CanUndo

        miPaste.Enabled = Clipboard.ContainsText

        miCut.Enabled = target.SelectionLength > 0
        miCopy.Enabled = target.SelectionLength > 0
        miDelete.Enabled = target.SelectionLength > 0

        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mnuitem As MenuItem = DirectCast(sender, MenuItem)
        Dim edit As ContextMenu = DirectCast(mnuitem.Parent, ContextMenu)

        Dim target As TextBox = DirectCast(edit.SourceControl, TextBox)
        target.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mnuitem As MenuItem = DirectCast(sender, MenuItem)
        Dim edit As ContextMenu = DirectCast(mnuitem.Parent, ContextMenu)

        Dim target As TextBox = DirectCast(edit.SourceControl, TextBox)
        target.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mnuitem As MenuItem = DirectCast(sender, MenuItem)
        Dim edit As ContextMenu = DirectCast(mnuitem.Parent, ContextMenu)

        Dim target As TextBox = DirectCast(edit.SourceControl, TextBox)
        target.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mnuitem As MenuItem = DirectCast(sender, MenuItem)
        Dim edit As ContextMenu = DirectCast(mnuitem.Parent, ContextMenu)

        Dim target As TextBox = DirectCast(edit.SourceControl, TextBox)
        target.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mnuitem As MenuItem = DirectCast(sender, MenuItem)
        Dim edit As ContextMenu = DirectCast(mnuitem.Parent, ContextMenu)

        Dim target As TextBox = DirectCast(edit.SourceControl, TextBox)
        target.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mnuitem As MenuItem = DirectCast(sender, MenuItem)
        Dim edit As ContextMenu = DirectCast(mnuitem.Parent, ContextMenu)

        Dim target As TextBox = DirectCast(edit.SourceControl, TextBox)
        ' Replacing the selection with an empty string deletes it without touching the clipboard.
        target.SelectedText = ""
    End Sub

    ''' <summary>
    ''' The context menu is attached after InitializeComponent, which creates TextBox1 and
    ''' EditContext.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'set tb context menu
        TextBox1.ContextMenu = EditContext
    End Sub
End Class
