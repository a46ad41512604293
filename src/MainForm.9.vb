' Handles several parts of the main form: a shared edit context menu that acts on whichever text
' control opened it, select-all-on-entry behaviour and write-back for a large set of text boxes,
' backup and restore through a progress dialog, clearing every field when a profile is unloaded,
' and page-by-page printing of the selected forms. UnloadAll sets UserID to -1, so the restore
' handler saves the old id first and afterwards checks it against the restored hdUsers table.
' Printing keeps its place between pages in the fields printpos and printlen, so PrintForms
' advances through prnarraylist one page at a time within a single print job.
Imports System.IO
Imports System.Data.OleDb

''' -----------------------------------------------------------------------------
''' <summary>
''' This class defines the user interface and functionality for the main form
''' of the application.
''' </summary>
''' -----------------------------------------------------------------------------
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Edit Popup Menu Events "
    ''' <summary>
    ''' Cuts the selection from the control that opened the edit menu. The menu item's Parent is the
    ''' ContextMenu, and its SourceControl is the control that was right-clicked. That control is
    ''' held in an Object, so Cut is resolved at run time by late binding and works for both the
    ''' rich text box type and a plain TextBox. With Option Strict off, any source control that is
    ''' neither makes the TextBox assignment throw InvalidCastException.
    ''' </summary>
    Private Sub miCut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miCut.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim txt As Object
        Dim box As KeyotiRichTextBoxEx
        Dim boxx As System.Windows.Forms.TextBox
        If TypeOf cm.SourceControl Is KeyotiRichTextBoxEx Then
            box = cm.SourceControl
            txt = box
        Else
            boxx = cm.SourceControl
            txt = boxx
        End If
        txt.Cut()
    End Sub

    ''' <summary>
    ''' Copies the source control's selection to the clipboard, finding the control the same way as
    ''' miCut_Click.
    ''' </summary>
    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim txt As Object
        Dim box As KeyotiRichTextBoxEx
        Dim boxx As System.Windows.Forms.TextBox
        If TypeOf cm.SourceControl Is KeyotiRichTextBoxEx Then
            box = cm.SourceControl
            txt = box
        Else
            boxx = cm.SourceControl
            txt = boxx
        End If
        txt.Copy()
    End Sub

    ''' <summary>
    ''' Pastes into the source control at the caret, replacing any selection, using the same control
    ''' lookup and late-bound call as miCut_Click.
    ''' </summary>
    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim txt As Object
        Dim box As KeyotiRichTextBoxEx
        Dim boxx As System.Windows.Forms.TextBox
        If TypeOf cm.SourceControl Is KeyotiRichTextBoxEx Then
            box = cm.SourceControl
            txt = box
        Else
            boxx = cm.SourceControl
            txt = boxx
        End If
        txt.Paste()
    End Sub

    ''' <summary>
    ''' Deletes the selection without touching the clipboard. Setting SelectedText to an empty
    ''' string removes the selected characters, and it changes nothing when there is no selection.
    ''' </summary>
    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim txt As Object
        Dim box As KeyotiRichTextBoxEx
        Dim boxx As System.Windows.Forms.TextBox
        If TypeOf cm.SourceControl Is KeyotiRichTextBoxEx Then
            box = cm.SourceControl
            txt = box
        Else
            boxx = cm.SourceControl
            txt = boxx
        End If
        txt.SelectedText = ""
    End Sub

    ''' <summary>
    ''' Selects all text in the menu's source control, which is found as in miCut_Click.
    ''' </summary>
    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim txt As Object
        Dim box As KeyotiRichTextBoxEx
        Dim boxx As System.Windows.Forms.TextBox
        If TypeOf cm.SourceControl Is KeyotiRichTextBoxEx Then
            box = cm.SourceControl
            txt = box
        Else
            boxx = cm.SourceControl
            txt = boxx
        End If
        txt.SelectAll()
    End Sub

    ''' <summary>
    ''' Runs just before the edit menu opens and decides which items are enabled for the control
    ''' that opened it. Here sender is the ContextMenu itself rather than a MenuItem, so no Parent
    ''' step is needed.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles EditContext.Popup
        Dim cm As ContextMenu = sender
        Dim txt As Object
        Dim box As KeyotiRichTextBoxEx
        Dim boxx As System.Windows.Forms.TextBox
        If TypeOf cm.SourceControl Is KeyotiRichTextBoxEx Then
            box = cm.SourceControl
            txt = box
        Else
            boxx = cm.SourceControl
            txt = boxx
        End If
        ' Undo is enabled only while the control reports something it can undo.
        If txt.CanUndo Then
            miUndo.Enabled = True
        Else
            miUndo.Enabled = False
        End If
        ' Cut, Copy and Delete all need a selection, so an empty SelectedText disables all three.
        ' Paste and Select All stay enabled whatever the clipboard or the text holds.
        If txt.SelectedText <> "" Then
            miCut.Enabled = True
            miCopy.Enabled = True
            miDelete.Enabled = True
        Else
            miCut.Enabled = False
            miCopy.Enabled = False
            miDelete.Enabled = False
        End If
        miPaste.Enabled = True
        miSelectAll.Enabled = True
    End Sub
#End Region

#Region "Text Box Tab Control Code"

    ''' <summary>
    ''' Works with txtFirstName_Enter so that clicking into a box selects its whole text. Enter
    ''' selects all and tags the box "enter", but the mouse click that moved the focus then places
    ''' the caret and drops that selection. This handler sees the tag, selects all again and clears
    ''' the tag, so later clicks inside the box place the caret normally.
    ''' </summary>
    Private Sub txtFirstName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtDocMName.Click, txtCredentials.Click, txtRace.Click, txtWeight.Click, txtHeight.Click, txtHairColor.Click, txtRestore.Click, txtBackup.Click, txtFirstName.Click, txtAddress.Click, txtMiddleName.Click, txtLastName.Click, txtPhone1.Click, txtPhone2.Click, txtFax.Click, txtEmail.Click, txtPrescName.Click, txtDirections.Click, txtDocPhone.Click, txtPrescNo.Click, txtDocName.Click, txtBloodType.Click, txtDocWorkPhone.Click, txtDocLName.Click, txtDocFName.Click, txtDocPractice.Click, txtDocAddress.Click, txtPrescAmount.Click, txtSuppDosage.Click, txtSuppDir.Click, txtSuppName.Click, txtEPhone2.Click, txtEContact2.Click, txtERel1.Click, txtEPhone1.Click, txtEContact1.Click
        If sender Is Nothing Then Exit Sub
        Dim box As TextBox = sender
        ' Tag has to hold a value here, because ToString is called on it. Enter and Leave both set
        ' it to a string.
        If box.Tag.ToString = "enter" Then
            box.SelectAll()
            box.Tag = ""
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole text whenever the box is entered, by keyboard or by mouse, and marks it
    ''' with the "enter" tag that the next Click consumes.
    ''' </summary>
    Private Sub txtFirstName_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtDocMName.Enter, txtCredentials.Enter, txtRace.Enter, txtWeight.Enter, txtHeight.Enter, txtHairColor.Enter, txtRestore.Enter, txtBackup.Enter, txtFirstName.Enter, txtAddress.Enter, txtMiddleName.Enter, txtLastName.Enter, txtPhone1.Enter, txtPhone2.Enter, txtFax.Enter, txtEmail.Enter, txtPrescName.Enter, txtDirections.Enter, txtDocPhone.Enter, txtPrescNo.Enter, txtDocName.Enter, txtBloodType.Enter, txtDocWorkPhone.Enter, txtDocLName.Enter, txtDocFName.Enter, txtDocPractice.Enter, txtDocAddress.Enter, txtPrescAmount.Enter, txtSuppDosage.Enter, txtSuppDir.Enter, txtSuppName.Enter, txtEPhone2.Enter, txtEContact2.Enter, txtERel1.Enter, txtEPhone1.Enter, txtEContact1.Enter
        If sender Is Nothing Then Exit Sub
        Dim box As TextBox = sender
        box.SelectAll()
        box.Tag = "enter"
    End Sub

    ''' <summary>
    ''' Selects all again on every GotFocus, the lower-level focus event, in addition to the Enter
    ''' handling.
    ''' </summary>
    Private Sub txtFirstName_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDocMName.GotFocus, txtCredentials.GotFocus, txtRace.GotFocus, txtWeight.GotFocus, txtHeight.GotFocus, txtHairColor.GotFocus, txtRestore.GotFocus, txtBackup.GotFocus, txtFirstName.GotFocus, txtAddress.GotFocus, txtMiddleName.GotFocus, txtLastName.GotFocus, txtPhone1.GotFocus, txtPhone2.GotFocus, txtFax.GotFocus, txtEmail.GotFocus, txtPrescName.GotFocus, txtDirections.GotFocus, txtDocPhone.GotFocus, txtPrescNo.GotFocus, txtDocName.GotFocus, txtBloodType.GotFocus, txtDocWorkPhone.GotFocus, txtDocLName.GotFocus, txtDocFName.GotFocus, txtDocPractice.GotFocus, txtDocAddress.GotFocus, txtPrescAmount.GotFocus, txtSuppDosage.GotFocus, txtSuppDir.GotFocus, txtSuppName.GotFocus, txtEPhone2.GotFocus, txtEContact2.GotFocus, txtERel1.GotFocus, txtEPhone1.GotFocus, txtEContact1.GotFocus
        If sender Is Nothing Then Exit Sub
        Dim box As TextBox = sender
        box.SelectAll()
    End Sub

    ''' <summary>
    ''' On leaving a box, clears the "enter" tag so a later click does not reselect everything. For
    ''' the prescription, supplement and doctor name boxes, it then copies the edited text into the
    ''' object selected in the matching list. Every other box in the Handles list only has its tag
    ''' cleared.
    ''' </summary>
    Private Sub txtFirstName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtDocMName.Leave, txtCredentials.Leave, txtRace.Leave, txtWeight.Leave, txtHeight.Leave, txtHairColor.Leave, txtRestore.Leave, txtBackup.Leave, txtFirstName.Leave, txtAddress.Leave, txtMiddleName.Leave, txtLastName.Leave, txtPhone1.Leave, txtPhone2.Leave, txtFax.Leave, txtEmail.Leave, txtPrescName.Leave, txtDirections.Leave, txtDocPhone.Leave, txtPrescNo.Leave, txtDocName.Leave, txtBloodType.Leave, txtDocWorkPhone.Leave, txtDocLName.Leave, txtDocFName.Leave, txtDocPractice.Leave, txtDocAddress.Leave, txtPrescAmount.Leave, txtSuppDosage.Leave, txtSuppDir.Leave, txtSuppName.Leave, txtEPhone2.Leave, txtEContact2.Leave, txtERel1.Leave, txtEPhone1.Leave, txtEContact1.Leave
        If sender Is Nothing Then Exit Sub
        Dim box As TextBox = sender
        box.Tag = ""

        ' The box is identified by reference. Nothing is written when the list has no selection,
        ' because SelectedItem is then Nothing.
        If box Is txtPrescName Then
            Dim prn As Prescription = lbPrescriptions.SelectedItem
            If Not prn Is Nothing Then
                ' changingtext is set while the selected object is changed and put back, to mark
                ' that the change comes from editing this text box.
                changingtext = True
                prn.PrescriptionName = box.Text
                lbPrescriptions.Items(lbPrescriptions.SelectedIndex) = prn ' Shows updated text in list box
                changingtext = False
            End If
        End If
        ' Same write-back for the supplement list. Reassigning the item at SelectedIndex makes the
        ' list box redraw that entry from the changed object.
        If box Is txtSuppName Then
            Dim sup As Supplement = lbSupplements.SelectedItem
            If Not sup Is Nothing Then
                changingtext = True
                sup.SupplementName = box.Text
                lbSupplements.Items(lbSupplements.SelectedIndex) = sup ' Shows updated text in list box
                changingtext = False
            End If
        End If
        ' Any of the four doctor name boxes updates the matching property of the selected
        ' DoctorInfo. The property is chosen by the box's Name string, so renaming one of these
        ' controls without changing its Case would skip the update. Unlike the two lists above,
        ' the doctor list item is not reassigned here.
        If box Is txtDocFName Or box Is txtDocMName Or box Is txtDocLName Or box Is txtCredentials Then
            Dim doc As DoctorInfo = lbDoctorList.SelectedItem
            If Not doc Is Nothing Then
                changingtext = True
                Dim boxname As String = box.Name
                Select Case boxname
                    Case "txtDocFName"
                        doc.FirstName = box.Text
                    Case "txtDocMName"
                        doc.MiddleInitial = box.Text
                    Case "txtDocLName"
                        doc.LastName = box.Text
                    Case "txtCredentials"
                        doc.Credentials = box.Text
                End Select
                changingtext = False
            End If
        End If
    End Sub
#End Region


#Region "Backup/Restore Tab Control Events"
    ''' <summary>
    ''' Lets the user pick a backup folder and writes it into txtBackup. The dialog opens at the
    ''' current text when that folder exists, and otherwise opens rooted at the desktop. A cancelled
    ''' dialog leaves the text as it was.
    ''' </summary>
    Private Sub btnBackupBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBackupBrowse.Click
        'Call the folder browser dialog for the user to select folder to backup to
        Try
            Dim fbdialog As New FolderBrowserDialog
            ' And evaluates both sides, so Directory.Exists is also called for an empty string,
            ' where it returns False.
            If txtBackup.Text <> "" And Directory.Exists(txtBackup.Text) Then
                fbdialog.SelectedPath = txtBackup.Text
            Else
                fbdialog.RootFolder = Environment.SpecialFolder.Desktop
            End If
            If fbdialog.ShowDialog(Me) = DialogResult.OK Then
                txtBackup.Text = fbdialog.SelectedPath
                'After user selects, then reset current state
                Environment.CurrentDirectory = WorkingFolder
            End If
        Catch ex As Exception
            ' Any exception is shown in ErrorForm with a caption naming the action, instead of
            ' propagating out of the click handler.
            Dim myerr As New ErrorForm(ex, "Find Backup Folder")
            myerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Backs up the working data to the folder in txtBackup through the BRProgress dialog, after
    ''' first writing settings and on-screen data to disk. If the folder does not exist, the user
    ''' gets a warning and nothing is saved.
    ''' </summary>
    Private Sub btnBackupNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBackupNow.Click
        Try
            ' The folder check comes before any saving, so a bad path leaves everything untouched.
            If Directory.Exists(txtBackup.Text) Then
                Dim brdialog As New BRProgress
                ' Step 1: Save settings and data, and free file access.
                settings.SaveSettings()
                SaveAll()
                ' Asks OLE DB to release its pooled connections, so no pooled connection stays
                ' attached to the database file while the dialog works on it.
                OleDbConnection.ReleaseObjectPool()
                ' BRType is a string mode switch; the restore handler passes "restore" to the same
                ' dialog. BRFolder and WorkingFolder give the dialog the chosen folder and the
                ' live data folder.
                brdialog.BRType = "backup"
                brdialog.BRFolder = txtBackup.Text
                brdialog.WorkingFolder = WorkingFolder
                brdialog.Text = "Backing up . . ."
                ' DialogResult.OK counts as a finished backup. Any other result, including closing
                ' the dialog, is reported as cancelled.
                If brdialog.ShowDialog(Me) = DialogResult.OK Then
                    MessageBox.Show("Backup is complete!", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Else
                    MessageBox.Show("Backup was cancelled!", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            Else
                MessageBox.Show("That directory does not exist. Please choose another.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            Dim myerr As New ErrorForm(ex, "Backup Button")
            myerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same as btnBackupBrowse_Click but for the restore folder, except the New Folder button is
    ''' hidden, because a restore source has to exist already.
    ''' </summary>
    Private Sub btnRestoreBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRestoreBrowse.Click
        'Call the folder browser dialog for the user to select folder to restore from
        Try
            Dim fbdialog As New FolderBrowserDialog
            If txtRestore.Text <> "" And Directory.Exists(txtRestore.Text) Then
                fbdialog.SelectedPath = txtRestore.Text
            Else
                fbdialog.RootFolder = Environment.SpecialFolder.Desktop
            End If
            fbdialog.ShowNewFolderButton = False
            If fbdialog.ShowDialog(Me) = DialogResult.OK Then
                txtRestore.Text = fbdialog.SelectedPath
                'After user selects, then reset current state
                Environment.CurrentDirectory = WorkingFolder
            End If
        Catch ex As Exception
            Dim myerr As New ErrorForm(ex, "Find Restore Folder")
            myerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Restores data from the folder in txtRestore, then tries to reopen the profile that was
    ''' loaded before. UnloadAll sets UserID to -1, so the old id is kept in oldid before it is
    ''' called.
    ''' </summary>
    Private Sub btnRestoreNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRestoreNow.Click
        Dim oldid As Integer

        Try

            If Directory.Exists(txtRestore.Text) Then
                Dim brdialog As New BRProgress
                ' Step 1: Save settings, clear the loaded profile and free file access.
                oldid = UserID 'Store for Patch when not 1
                settings.SaveSettings()
                ' Clears every field and list on the form before the data is replaced, so nothing
                ' from the old data stays on screen.
                UnloadAll()
                OleDbConnection.ReleaseObjectPool()

                ' Step 2: Show progress form that will perform the restore.
                brdialog.BRType = "restore"
                brdialog.BRFolder = txtRestore.Text
                brdialog.WorkingFolder = WorkingFolder
                brdialog.Text = "Restoring . . ."
                ' As with backup, only DialogResult.OK is reported as complete.
                If brdialog.ShowDialog(Me) = DialogResult.OK Then
                    MessageBox.Show("Restore is complete!", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Else
                    MessageBox.Show("Restore was cancelled!", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If

                'Check that the previous profile exists in the database
                Dim db As New SysDB
                ' The profile check runs whether the restore finished or was cancelled. If hdUsers
                ' has a row for oldid, the profile and its options are reloaded; otherwise the
                ' sign-in panel is shown. For example, with oldid 3 and a restored hdUsers holding
                ' only userids 1 and 2, Read returns False and the user is sent to sign in.
                Dim blnfound As Boolean = True
                Dim pat_select As String = "select * from hdUsers where userid = " & oldid
                ' Only whether a first row exists matters, so a single Read decides the result.
                Dim rs As OleDbDataReader = db.GetReader(pat_select)
                If Not rs.Read Then
                    blnfound = False
                End If
                rs.Close()
                db.CloseConnection()
                If blnfound Then
                    UserID = oldid
                    LoadUser()
                    LoadOptions()
                Else
                    MessageBox.Show("The previously selected profile does not exist in the restored database. You will be returned to the Signin form to select a profile or to create a new one.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    ShowPanel(pnlSignin)
                End If
            Else
                MessageBox.Show("That directory does not exist. Please choose another.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            Dim myerr As New ErrorForm(ex, "Restore Button")
            myerr.ShowDialog()
        End Try
    End Sub
#End Region

#Region "Unload Functions"
    ''' <summary>
    ''' Returns the form to a state with no profile loaded. UserID and every remembered list index
    ''' become -1, the deleting and adding flags are turned off, and every profile field, list and
    ''' list view is emptied. The print selection boxes are all turned back on, and the sign-in
    ''' picture box gets the default image.
    ''' </summary>
    Private Sub UnloadAll()
        ' This updates the UserID to -1.
        UserID = -1
        ' This updates the module variables to zero/empty.
        LastConditionIndex = -1
        LastAllergyIndex = -1
        LastPrescIndex = -1
        LastSuppIndex = -1
        LastResearchTopic = -1
        LastSymptomIndex = -1
        LastRecommendIndex = -1
        LastEyeExamIndex = -1
        LastDoctorIndex = -1
        LastImmuneIndex = -1
        ConditionDeleting = False
        AllergyDeleting = False
        SymptomDeleting = False
        RecommendDeleting = False
        TopicAdding = False
        EyeExamDeleting = False
        CurrentlbItem = -1 'Form level item used by context menu 
        CurrentlbEditCtrl = Nothing
        txtFirstName.Clear()
        txtMiddleName.Clear()
        txtLastName.Clear()
        txtAddress.Clear()
        txtPhone1.Clear()
        txtPhone2.Clear()
        txtFax.Clear()
        txtEmail.Clear()
        ' Controls that cannot be empty get a neutral value instead. The birth date becomes today,
        ' the gender combo loses its selection, and both up-down counts return to 1.
        dtBirthDate.Value = Date.Today
        cbGender.SelectedIndex = -1
        txtBloodType.Clear()
        chkDonor.Checked = False
        pbPhoto.Image = Nothing
        ' The third argument is derived from the group box width. For a width of 400 it is (400 -
        ' 168) / 2 = 116.
        LoadDefaultImage(pbSignin, 200, ((GroupBox3.Width - 168) / 2))
        btnSelectPhotoSignin.Enabled = False
        btnScanPhotoSignin.Enabled = False
        rtfInsurance.Clear()
        lbDoctorList.Items.Clear()
        txtDocFName.Clear()
        txtDocMName.Clear()
        txtDocLName.Clear()
        txtCredentials.Clear()
        txtDocAddress.Clear()
        txtDocWorkPhone.Clear()
        txtDocPractice.Clear()
        rtfDocNotes.Clear()
        txtEContact1.Clear()
        txtEPhone1.Clear()
        txtERel1.Clear()
        txtEContact2.Clear()
        txtEPhone2.Clear()
        txtERel2.Clear()
        lbConditions.Items.Clear()
        lbAllergies.Items.Clear()
        rtfHistory.Clear()
        cbSymptoms.Items.Clear()
        rtfGalsaLia.Clear()
        cbRecommendDate.Items.Clear()
        rtfRecommend.Clear()
        lbPrescriptions.Items.Clear()
        chkCurrent.Checked = False
        txtPrescName.Clear()
        txtDocName.Clear()
        txtDocPhone.Clear()
        txtPrescNo.Clear()
        udUnit.Value = 1
        txtPrescAmount.Clear()
        txtSideEffects.Clear()
        txtDirections.Clear()
        lbSupplements.Items.Clear()
        chkSuppCurrent.Checked = False
        txtSuppName.Clear()
        udSuppFreq.Value = 1
        txtSuppDosage.Clear()
        txtSuppDir.Clear()
        cbEyeExamDate.Items.Clear()
        rtfEye.Clear()
        cbResearchTitle.Items.Clear()
        rtfResearch.Clear()
        lvCalories.Items.Clear()
        lblCalories.Text = ""
        lblAvgCalories.Text = "0"
        lvWeight.Items.Clear()
        lvBPressure.Items.Clear()
        lvBGlucose.Items.Clear()
        lvSteps.Items.Clear()
        cbPainTopic.Items.Clear()
        lvPainLevel.Items.Clear()
        ' Every print section starts checked, so all forms are selected until the user unticks
        ' some.
        chkPrnImages.Checked = True
        chkPrnInsurance.Checked = True
        chkPrnDoctor.Checked = True
        chkPrnContacts.Checked = True
        chkPrnHistory.Checked = True
        chkPrnGalsaLia.Checked = True
        chkPrnRecommend.Checked = True
        chkPrnPrescriptions.Checked = True
        chkPrnSupplements.Checked = True
        chkPrnEyeExam.Checked = True
        chkPrnResearch.Checked = True
        chkPrnRelease.Checked = True
        chkPrnImmune.Checked = True
        rtfPrinter.Clear()
    End Sub
#End Region

#Region "Personal Printing Functions"
    ''' <summary>
    ''' Shows the print dialog and, on OK, copies its printer choices into PrintDoc and starts
    ''' printing. Print raises PrintPage once per page for as long as the page handler sets
    ''' HasMorePages to True.
    ''' </summary>
    Private Sub btnPrintNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintNow.Click
        If dlgPrint.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.PrintDoc.PrinterSettings = dlgPrint.PrinterSettings
            Me.PrintDoc.DocumentName = "GalsaLia"
            Me.PrintDoc.Print()
        End If
    End Sub

    ''' <summary>
    ''' Prints one page of the selected forms. prnarraylist holds form codes in print order, and two
    ''' fields carry the position between pages: printpos indexes the current form, and printlen is
    ''' how far into rtfPrinter's text that form has printed. Both need to start at 0 for a job to
    ''' begin with the first form and its first character.
    ''' </summary>
    Private Function PrintForms(ByVal measure As Boolean, ByVal startpos As Integer, ByRef e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        ' One SysDB connection is opened for the page, passed to whichever form printer runs, and
        ' closed before returning.
        Dim db As New SysDB
        Dim cnt As Integer = 0
        Dim printFont As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)
        Dim myGraph As Graphics = e.Graphics
        Dim bounds As Rectangle = e.MarginBounds
        Dim textSize As SizeF
        Dim boundMargin As Integer = e.MarginBounds.Bottom + 10 'Start below the margin
        Dim text As String
        ' Put Date and time of printing on bottom of page
        text = "Printed on " + DateTime.Now.ToShortDateString + " at " + DateTime.Now.ToShortTimeString + " by GalsaLia!™ (www.healthrecords.example)"
        textSize = e.Graphics.MeasureString(text, printFont) 'This gives the 1st print value from the bottom up
        'Print below the margin, centered
        e.Graphics.DrawString(text, printFont, System.Drawing.Brushes.Black, (e.PageBounds.Width - textSize.Width) / 2, e.MarginBounds.Bottom + 10)
        printFont.Dispose()
        'Base last printvalue on new bottom of margin
        boundMargin += textSize.Height + 10 'Adds 10 to math to space text from e.margins.bottom
        ' When printpos is already past the end, only the footer is drawn. HasMorePages then keeps
        ' its default of False, which ends the job.
        If printpos < prnarraylist.Count Then
            ' Each code selects one form. Codes 0 and 3 are treated as single-page forms and move
            ' on to the next code straight away.
            Select Case Convert.ToInt32(prnarraylist(printpos))
                Case 0
                    PrintPersonal(db, e)
                    printpos += 1
                    ' After the personal page, another page is requested only if another form code
                    ' remains.
                    If printpos < prnarraylist.Count Then
                        e.HasMorePages = True
                    Else
                        e.HasMorePages = False
                    End If
                ' The multi-page forms return the rtfPrinter position they reached. When it
                ' reaches TextLength the form is done: FormatRangeDone is called, printlen returns
                ' to 0 for the next form, and printpos moves on. Otherwise the same form continues
                ' on a new page from printlen. For example, if rtfPrinter holds 5000 characters
                ' and the call returns 2100, another page is requested, and that page starts at
                ' character 2100.
                Case 1 'Insurance
                    printlen = PrintInsurance(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then ' There are more forms 
                            e.HasMorePages = True
                        Else ' There are no more forms
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 2 ' Doctor
                    printlen = PrintDoctor(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then ' Line is done
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                ' Contacts move on to the next form after one page, without the TextLength test
                ' the neighbouring forms use.
                Case 3 ' Contacts
                    printlen = PrintContacts(db, printlen, e)
                    printpos += 1
                    If printpos < prnarraylist.Count Then
                        e.HasMorePages = True
                    Else
                        e.HasMorePages = False
                    End If
                Case 4 ' Medical History
                    printlen = PrintHistory(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 5 'GalsaLia
                    printlen = PrintGalsaLia(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 6 'Appointments
                    printlen = PrintAppointments(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 7 'Recommendations
                    printlen = PrintRecommend(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 8 ' Prescriptions
                    printlen = PrintPrescriptions(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then ' There are more forms 
                            e.HasMorePages = True
                        Else ' There are no more forms
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 9 ' Supps
                    printlen = PrintSupplements(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then ' There are more forms 
                            e.HasMorePages = True
                        Else ' There are no more forms
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 10 ' Eye Exam
                    printlen = PrintEyeExams(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then ' Line is done
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                ' Code 11 prints the research entries using the same continue-or-advance rule as
                ' the other multi-page forms.
                Case 11
                    printlen = PrintResearch(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then ' There are more forms 
                            e.HasMorePages = True
                        Else ' There are no more forms
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 12 'Diet
                    printlen = PrintDiet(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then ' There are more forms 
                            e.HasMorePages = True
                        Else ' There are no more forms
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 13 ' Permissions
                    printlen = PrintPermission(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then ' There are more forms 
                            e.HasMorePages = True
                        Else ' There are no more forms
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                Case 14 'Immunization
                    printlen = PrintImmunization(db, printlen, e)
                    If printlen >= rtfPrinter.TextLength Then
                        rtfPrinter.FormatRangeDone()
                        printlen = 0
                        printpos += 1
                        If printpos < prnarraylist.Count Then ' There are more forms 
                            e.HasMorePages = True
                        Else ' There are no more forms
                            e.HasMorePages = False
                        End If
                    Else ' There is more text to print on a new page.
                        e.HasMorePages = True
                    End If
                ' An unrecognised code stops the job at once, and printpos is not advanced.
                Case Else
                    e.HasMorePages = False
            End Select
        End If
        db.CloseConnection()
        Return cnt
    End Function

    ''' <summary>
    ''' Reads the current user's rows from hdScans for one attachment type. Single quotes in
    ''' att_type are doubled, so a value containing an apostrophe stays a single SQL string literal.
    ''' The reader is closed here, but the connection belongs to the caller, which passes in the
    ''' SysDB it has already opened.
    ''' </summary>
    Private Sub PrintAttachments(ByRef db As SysDB, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal att_type As String)
        Dim scan_select As String = "select descr, filename from hdScans where userid = " & UserID & " and type = '" & att_type.Replace("'", "''") & "'"
        Dim rs As OleDbDataReader = db.GetReader(scan_select)
        Do While rs.Read 'Loop thru the recordset of attachments
        Loop
        rs.Close()
    End Sub

#End Region
End Class 'MainForm
