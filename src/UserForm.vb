' Creates a new profile from the name typed into the form. The add click checks hdUsers for the
' name, inserts it, and takes the highest userid as the new id. It then seeds one hdPersonal row
' and a fixed set of hdConfig defaults under that id. On success the form returns DialogResult OK
' with NewUserName holding the name; any exception removes the half-made user row by name and
' shows ErrorForm. The rest makes the text box select all its text on entry and drives an edit
' context menu that acts on whichever text box opened it.
Imports System.Data.OleDb

Public Class UserForm
    ''' <summary>
    ''' Stays empty until the hdUsers insert has run, and is reset to empty on any failure, so a
    ''' non-empty value after the dialog closes means a profile was created under that name.
    ''' </summary>
    Public NewUserName As String = ""

#Region " Load + Add User "

    ''' <summary>
    ''' The text box starts filled with the Windows logon name and fully selected, so typing
    ''' replaces it while Enter-style acceptance keeps it.
    ''' </summary>
    Private Sub UserForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Text = Environment.UserName
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Ordering matters: the name check, the user insert, the id read-back, then the dependent
    ''' inserts that all need that id; a failure anywhere jumps to the Catch block, which undoes
    ''' only the hdUsers row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim db As SysDB = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            db = New SysDB
            Dim sql As String

            ' Each single quote is doubled so the name stays inside the SQL literal, e.g. O'Brien
            ' is sent as 'O''Brien'.
            sql = "select * from hdUsers where username = '" & _
                            TextBox1.Text.Replace("'", "''") & _
                        "'"
            reader = db.GetReader(sql)
            ' Any returned row means the name is taken; the form stays open with no DialogResult
            ' so the user can type another name.
            If reader.Read Then
                MessageBox.Show("That username you chose is already taken.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                reader.Close()
                db.CloseConnection()
            Else
                sql = "insert into hdUsers([username]) " & _
                        "values('" & _
                            TextBox1.Text.Replace("'", "''") & _
                        "')"
                db.Execute(sql)
                reader.Close()
                ' The reader is closed and the connection reopened before the next query, so the
                ' read-back runs on a fresh connection after the insert.
                db.Reopen()
                ' Set before the read-back, so the row can be removed if a later step throws.
                NewUserName = TextBox1.Text
                ' Sorting by userid descending and reading the first row picks the largest id,
                ' which is only the new user's id if the new row received the highest userid.
                sql = "select * from hdUsers order by userid desc"
                reader = db.GetReader(sql)
                ' If no row comes back, reading userid throws, and the Catch path deletes the user
                ' row just inserted.
                reader.Read()
                Dim uid As Integer = Convert.ToInt32(reader("userid"))
                reader.Close()

                ' uid is an Integer, so it is concatenated without quotes.
                sql = "insert into hdPersonal(userid) values(" & uid & ")"
                db.Execute(sql)

                ' Each option is one hdConfig row of name and integer value for this user; the
                ' groups that follow use the pattern sections count, goal value and a bar setting
                ' of 0, e.g. weight gets 4 sections, goal 185, target range 90 to 130.
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'weightsections', 4)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'goalweight', 185)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'targetlow', 90)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'targethigh', 130)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barweight', 0)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barglucose', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'stepsections', 5)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'goalsteps', 8000)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barsteps', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barpain', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'caloriesections', 4)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'goalcalories', 2000)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barcalorie', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'sodiumsections', 4)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'goalsodium', 2400)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barsodium', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'sleepsections', 4)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'goalsleep', 8)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barsleep', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'feversections', 4)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barfever', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barheight', 0)"
                db.Execute(sql)

                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barinfantlength', 0)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barinfantweight', 0)"
                db.Execute(sql)

                ' Estrogen alone also gets a 0 to 500 min/max range with 10 sections and a goal of
                ' 0.
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'minestrogen', 0)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'maxestrogen', 500)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'estrogensections', 10)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'goalestrogen', 0)"
                db.Execute(sql)
                sql = "insert into hdConfig(userid, [option], val_int) values(" & uid & ", 'barestrogen', 0)"
                db.Execute(sql)

                ' Setting DialogResult on a modal form closes it and returns OK to the caller.
                db.CloseConnection()
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ' Reader and connection are released first so the failure does not leave them open.
            If Not (reader Is Nothing) Then reader.Close()
            If Not (db Is Nothing) Then db.CloseConnection()
            ' A user row left without its other rows is removed, so the name can be tried again.
            If NewUserName <> "" Then db.ExecuteParams("delete from hdUsers where username = ?", NewUserName)
            NewUserName = ""
            Dim ef As New ErrorForm(ex, "Add New Profile")
            ef.ShowDialog()
        End Try
    End Sub

#End Region

#Region " Text Box "

    ''' <summary>
    ''' The designer controls exist only after InitializeComponent, so the context menu can be
    ''' attached to the text box only after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        TextBox1.ContextMenu = EditContext
    End Sub

    ''' <summary>
    ''' A mouse click that gives focus would move the caret and drop the selection made on Enter;
    ''' the "enter" tag lets only that first click re-select all, then clears so later clicks place
    ''' the caret normally.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If Not (sender Is Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            If tb.Tag.ToString = "enter" Then
                tb.SelectAll()
                tb.Tag = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keyboard or mouse entry selects all and marks the box so the click that follows can restore
    ''' the selection.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If Not (sender Is Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.SelectAll()
            tb.Tag = "enter"
        End If
    End Sub

    ''' <summary>
    ''' Also reselects on focus, covering focus changes that do not go through Enter.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        If Not (sender Is Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the tag on exit means the next entry starts the select-all sequence again.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If Not (sender Is Nothing) Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.Tag = "" 'don't ask, it works!
        End If
    End Sub

#End Region

#Region " Edit Context Menu Catcher "

    ''' <summary>
    ''' Items start disabled in the designer and are set here on each popup to match the text box.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        ' SourceControl is the control the menu was opened over; the cast expects that to be a
        ' text box.
        Dim cm As ContextMenu = CType(sender, ContextMenu)
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        ' Undo is offered only when the text box has an edit to undo.
        miUndo.Enabled = tb.CanUndo

        ' Paste is offered only when the clipboard holds text.
        miPaste.Enabled = Clipboard.ContainsText

        ' Cut, Copy and Delete all need a selection, so with nothing selected they stay disabled.
        miCut.Enabled = tb.SelectionLength > 0
        miCopy.Enabled = tb.SelectionLength > 0
        miDelete.Enabled = tb.SelectionLength > 0

        miSelectAll.Enabled = True
    End Sub

    ''' <summary>
    ''' Each item handler reaches the text box through the item's parent menu and its SourceControl
    ''' rather than TextBox1, so the same menu works for any text box it is attached to.
    ''' </summary>
    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        ' Delete clears the selection by replacing it with empty text, leaving the clipboard
        ' untouched, unlike Cut.
        tb.SelectedText = ""
    End Sub

#End Region

End Class
