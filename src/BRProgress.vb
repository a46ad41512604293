Imports System.IO
Imports System.Threading

Public Class BRProgress
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set these before showing the form. Both folders are joined with "\" below, so they should
    ''' not end in a backslash.
    ''' </summary>
    Public BRType, BRFolder, WorkingFolder As String
    Public Delegate Sub BRCallback()

    Private Sub Backup()
        Try

            'Let's check to see if the files already exists. If they do, we need to ask the
            'user if they want to overwrite the existing files.
            Dim resp As DialogResult = DialogResult.Yes

            ' The presence of data.db is taken as the sign of an earlier backup. The image files
            ' are not checked.
            If File.Exists(BRFolder & "\data.db") Then
                resp = MessageBox.Show("A previous backup already exists. Do you want to overwrite it?", _
                "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            End If

            If resp = DialogResult.Yes Then

                'OK, user is OK to overwrite files, or no files existed.
                'Let's start the backup process.
                Dim SysDB As New SysDB() 'Open up a system database 
                Dim ary As New ArrayList()
                Dim f, img As String
                Dim r As OleDb.OleDbDataReader

                'Load up all of the pictures that we need to backup.
                f = "select id, photo from hdPersonal"
                r = SysDB.GetReader(f)

                ' A missing photo only clears the column, so the person row stays. A missing scan
                ' deletes the whole row.
                While r.Read()
                    'Make sure we were given a name
                    If r.Item("photo").ToString() <> "" Then
                        'Let's see if the file exists
                        If IO.File.Exists(WorkingFolder & "\" & r.Item("photo").ToString()) Then
                            'If the file exists, then let's add it to the list of items to backup
                            ary.Add(r.Item("photo").ToString())
                        Else
                            'The file doesn't exists, so let's remove it from the database
                            SysDB.Execute("update hdPersonal set photo = NULL where [id] = " & r.Item("id"))
                        End If
                    End If
                End While

                r.Close()


                'Now that we have the pictures, let's get the scanned files
                f = "select id, filename from hdScans"
                r = SysDB.GetReader(f)

                While r.Read()
                    'Make sure we were given a name
                    If r.Item("filename").ToString() <> "" Then
                        'Let's see if the file exists
                        If IO.File.Exists(WorkingFolder & "\images\" & r.Item("filename").ToString()) Then
                            'If the file exists, then let's add it to the list of items to backup
                            ary.Add("images\" & r.Item("filename").ToString())
                        Else
                            'The file doesn't exists, so let's remove it from the database
                            SysDB.Execute("delete from hdScans where [id] = " & r.Item("id"))
                        End If
                    End If
                End While

                r.Close()

                'We have a list of items to backup. Now we need to copy over
                'the data.db file
                SysDB.CloseConnection()
                ' Pooled OLE DB connections can keep data.db open. Closing and releasing the pool
                ' lets the file be compacted and copied.
                OleDb.OleDbConnection.ReleaseObjectPool()
                SysDB.Compact()

                'OK, now let's go ahead and copy those files over!
                ProgressBar1.Maximum = ary.Count + 1
                ProgressBar1.Step = 1

                ' File.Copy does not create folders, so images\ must exist first. Photo paths are
                ' joined as relative paths under both folders.
                If Not Directory.Exists(BRFolder & "\images") Then Directory.CreateDirectory(BRFolder & "\images")

                For Each img In ary
                    If IO.File.Exists(WorkingFolder & "\" & img) Then _
                        IO.File.Copy(WorkingFolder & "\" & img, BRFolder & "\" & img, True)

                    ProgressBar1.PerformStep()
                    ' The work runs on the form's thread, so the bar is repainted and a Cancel
                    ' click is taken between files.
                    Application.DoEvents()

                    If Me.cancelled Then BeDone(True) : Exit Sub
                Next

                If cancelled Then BeDone(True) : Exit Sub 'what if the user canceled out during the last file copy?


                'Last part of the backup is to copy the actual database file
                File.Copy(WorkingFolder & "\data.db", BRFolder & "\data.db", True)
                ProgressBar1.PerformStep()

                BeDone(False) 'We are all finished.

            Else
                'User clicked 'no' to overwriting existing files.
                BeDone(True)
            End If
        Catch ex As Exception
            Dim ErrFrm As New ErrorForm(ex, "Do Backup")
            ErrFrm.ShowDialog()
            ' Close on a modal form without a DialogResult set returns Cancel to the caller.
            Me.Close()
        End Try
    End Sub

    Private Sub Restore()
        Try
            ' Releases pooled connections so the working data.db can be overwritten.
            OleDb.OleDbConnection.ReleaseObjectPool()
            'Let's first check to see if the backup files exists!.
            If Not File.Exists(BRFolder & "\data.db") Then
                MessageBox.Show("Could not find the files to restore!", "GalsaLia!™", _
                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

                BeDone(True)
            Else
                'OK, first ask the user if it is ok to overwrite the existing datafile.
                Dim resp As DialogResult = DialogResult.Yes

                ' If there is no working data.db, resp stays Yes and the restore goes ahead
                ' without asking.
                If File.Exists(WorkingFolder & "\data.db") Then
                    resp = MessageBox.Show("A data file already exists. If you continue to restore, all " & _
                    "current data will be overwritten. Do you want to overwrite it?", "GalsaLia!™", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                End If

                If resp = DialogResult.Yes Then
                    'OK to overwrite the data file. Let's start the restore process!
                    'We have to go ahead and at least copy over the database file
                    'so that we have a reference as to which pictures to copy over.

                    File.Copy(BRFolder & "\data.db", WorkingFolder & "\data.db", True)
                    If cancelled Then BeDone(True) : Exit Sub

                    'Reference data file
                    Dim SysDB As New SysDB() 'Open up a system database 
                    Dim ary As New ArrayList()
                    Dim f, img As String
                    Dim r As OleDb.OleDbDataReader

                    'Load up all of the pictures that we need to restore.
                    f = "select photo from hdPersonal"
                    r = SysDB.GetReader(f)

                    While r.Read()
                        'Make sure we were given a name
                        If r.Item("photo").ToString() <> "" Then
                            'Let's add it to the list of items to restore
                            ary.Add(r.Item("photo").ToString())
                        End If
                    End While

                    r.Close()


                    'Now that we have the pictures, let's get the scanned files
                    f = "select filename from hdScans"
                    r = SysDB.GetReader(f)

                    While r.Read()
                        'Make sure we were given a name
                        If r.Item("filename").ToString() <> "" Then
                            'Let's add it to the list of items to restore
                            ary.Add("images\" & r.Item("filename").ToString())
                        End If
                    End While

                    r.Close()
                    SysDB.CloseConnection()


                    'OK, now let's go ahead and copy those files over!
                    ProgressBar1.Maximum = ary.Count + 1
                    ProgressBar1.Step = 1
                    ' This is the step for data.db, already copied above.
                    ProgressBar1.PerformStep()

                    If Not Directory.Exists(WorkingFolder & "\images") Then Directory.CreateDirectory(WorkingFolder & "\images")

                    For Each img In ary
                        ' Files missing from the backup are skipped. Their database references are
                        ' left in place, because restore does no pruning.
                        If IO.File.Exists(BRFolder & "\" & img) Then _
                        IO.File.Copy(BRFolder & "\" & img, WorkingFolder & "\" & img, True)

                        ProgressBar1.PerformStep()
                        Application.DoEvents()
                        If Me.cancelled Then BeDone(True) : Exit Sub
                    Next

                    BeDone(False) 'we are finished!
                Else
                    BeDone(True)
                End If
            End If
        Catch ex As Exception
            Dim ErrFrm As New ErrorForm(ex, "Do Restore")
            ErrFrm.ShowDialog()
            Me.Close()
        End Try
    End Sub

    Private Sub StartBackup()
        'We are using delegates to allow for transparent
        'communication with the routine on a different thread
        Dim dg As BRCallback
        ' The new thread only hands Backup to the UI thread through Invoke, which waits until it
        ' returns. Backup shows message boxes and drives ProgressBar1, so it has to run on the
        ' form's thread.
        dg = New BRCallback(AddressOf Backup)

        'And, invoking the routine on the form's own thread!
        Me.Invoke(dg)
    End Sub

    Private Sub StartRestore()
        'We are using delegates to allow for transparent
        'communication with the routine on a different thread
        Dim dg As BRCallback
        dg = New BRCallback(AddressOf Restore)

        'And, invoking the routine on the form's own thread!
        Me.Invoke(dg)
    End Sub

    Dim f_activated As Boolean = False
#Region " Auto starter "
    Private Sub BRProgress_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Activated fires again whenever the form regains focus, for example after a message box
        ' closes, so the flag keeps the work from starting twice. Any BRType other than exactly
        ' "backup" runs a restore.
        If Not f_activated Then
            f_activated = True 'just do this once

            'Onto business! Start the thread with the appropriate routine.
            If BRType = "backup" Then
                PictureBoxB.Visible = True
                PictureBoxR.Visible = False
                Dim t As New Thread(AddressOf StartBackup)
                t.Start()
            Else
                PictureBoxR.Visible = True
                PictureBoxB.Visible = False
                Dim t As New Thread(AddressOf StartRestore)
                t.Start()
            End If
        End If
    End Sub
#End Region

#Region " Cancel button "
    'Set up a global cancel variable
    Dim cancelled As Boolean = False

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        cancelled = True
    End Sub

    ''' <summary>
    ''' This only sets DialogResult. On a modal form that closes the dialog once control gets back
    ''' to the message loop. The routine that called it keeps running.
    ''' </summary>
    Private Sub BeDone(ByVal cancelled As Boolean)
        'This routine is called by the backup/restore routine
        'once it has completed or been cancelled.
        If cancelled Then
            Me.DialogResult = DialogResult.Cancel
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
#End Region

End Class
