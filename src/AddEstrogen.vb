''' <summary>
''' A dialog that records one estrogen level and a date for the user in UserID, either adding a new
''' hdEstrogen row or rewriting an existing one. Before showing it, the caller sets UserID, and to
''' edit sets Updating and es, whose values the Load handler copies into the fields. On OK, the
''' typed text must parse as an Integer. The handler then builds an insert or update statement, runs
''' it through SysDB and returns DialogResult.OK. A shared context menu gives the text box undo and
''' clipboard commands.
''' </summary>
Public Class AddEstrogen
    Public UserID As Integer = -1
    Public Updating As Boolean = False

    Public es As EstrogenClass = Nothing

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim level As Integer
        ' TryParse rejects empty text and values outside the Integer range, such as "3000000000",
        ' so both reach the warning branch. Pasted text skips the KeyPress filter, so parsing here
        ' is the real check.
        If TextBox1.Text <> "" AndAlso Integer.TryParse(TextBox1.Text, level) Then

            Dim sdb As New SysDB
            Dim command As String
            ' When Updating is True, es must be set, because the statement reads es.ID.
            If Updating Then
                ' The userid condition limits the update to this user's row. The date goes in as
                ' invariant yyyy-MM-dd HH:mm:ss text.
                command = "update hdEstrogen set [level] = " & level & ", datestamp = '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "' where userid = " & UserID & " and id = " & es.ID
            Else
                command = "insert into hdEstrogen([level], datestamp, userid) values(" & level & ", '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "', " & UserID & ")"
            End If
            sdb.Execute(command)
            sdb.CloseConnection()
            ' Setting DialogResult on a modal form closes it and returns OK to the ShowDialog
            ' caller. The failure branch leaves the dialog open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter your estrogen level, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox1.Focus()
        End If

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Only digits, char 127 and Backspace get through; every other key is marked handled and
        ' never reaches the box. A minus sign is blocked, so typed levels are never negative.
        If Not (Char.IsDigit(e.KeyChar)) And (Not e.KeyChar = ChrW(127)) And Not (e.KeyChar = Convert.ToChar(Keys.Back)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub AddEstrogen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without es, the fields keep their designer defaults, which suits a new entry.
        If Not es Is Nothing Then
            TextBox1.Text = es.Level.ToString()
            DateTimePicker1.Value = es.DateStamp
        End If
    End Sub

#Region " Copy & Paste Menu "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This must follow InitializeComponent, which creates both TextBox1 and EditContext.
        TextBox1.ContextMenu = Me.EditContext
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The designer starts these items disabled, and this handler sets each one when the menu opens.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim cm As ContextMenu = CType(sender, ContextMenu)
        ' SourceControl is the control that was right-clicked to open the menu. The cast assumes
        ' that control is a TextBox.
        Dim rtb As TextBox = CType(cm.SourceControl, TextBox)

        ' Each item is cleared first, so a state left over from the last opening never stays
        ' enabled.
        miUndo.Enabled = False
        miPaste.Enabled = False
        miCut.Enabled = False
        miCopy.Enabled = False
        miDelete.Enabled = False

        If rtb.CanUndo = True Then
            miUndo.Enabled = True
        End If

        If Clipboard.ContainsText = True Then
            miPaste.Enabled = True
        End If

        If rtb.SelectionLength > 0 Then
            miCut.Enabled = True
            miCopy.Enabled = True
            miDelete.Enabled = True
        End If

        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        ' A MenuItem's Parent is the ContextMenu it sits on, which leads back to the text box.
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim rtb As TextBox = CType(cm.SourceControl, TextBox)

        rtb.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim rtb As TextBox = CType(cm.SourceControl, TextBox)

        rtb.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim rtb As TextBox = CType(cm.SourceControl, TextBox)

        rtb.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim rtb As TextBox = CType(cm.SourceControl, TextBox)

        rtb.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim rtb As TextBox = CType(cm.SourceControl, TextBox)

        rtb.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim rtb As TextBox = CType(cm.SourceControl, TextBox)

        ' Replacing the selection with an empty string deletes it without touching the clipboard.
        rtb.SelectedText = ""
    End Sub


    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (sender Is Nothing) Then
            ' This works with the Enter handler. Entering selects everything and sets the tag to
            ' "enter", so the first click after entering selects all again instead of dropping a
            ' caret. Clearing the tag lets later clicks behave normally.
            Dim box As TextBox = CType(sender, TextBox)
            If box.Tag.ToString = "enter" Then
                box.SelectAll()
                box.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (sender Is Nothing) Then
            Dim box As TextBox = CType(sender, TextBox)
            box.SelectAll()
            box.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (sender Is Nothing) Then
            Dim box As TextBox = CType(sender, TextBox)
            box.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the tag here means the next entry starts the select-all sequence fresh.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (sender Is Nothing) Then
            Dim box As TextBox = CType(sender, TextBox)
            box.Tag = ""
        End If
    End Sub
#End Region


End Class
