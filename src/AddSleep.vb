''' <summary>
''' A dialog form that records one sleep entry, either by inserting a new hdSleep row or by updating
''' an existing one. The caller sets UserID and, when editing, sets both Updating and s before
''' showing the form. Load copies s into the controls. Button1 validates the hours, builds an insert
''' or update statement and sets DialogResult to OK. The remaining handlers run a text-box context
''' menu and select the whole text when the box gains focus.
''' </summary>
Public Class AddSleep
    ''' <summary>
    ''' The owner id is written into both statements: as the userid column on insert, and as a
    ''' filter on update.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' When True, s must be set, because the update statement takes its key from s.ID.
    ''' </summary>
    Public Updating As Boolean = False
    ''' <summary>
    ''' The record being edited; Load fills the text box and date picker from it only when it is not
    ''' Nothing.
    ''' </summary>
    Public s As CSleep = Nothing
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text.Trim() <> "" Then
            Dim hours As Double
            ' Parsing uses the invariant culture, so "7.5" gives 7.5 whatever the system culture
            ' is. This check is still needed because pasting bypasses the KeyPress filter.
            If Not Double.TryParse(TextBox1.Text, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, hours) Then
                MessageBox.Show("Please enter a value or click Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                TextBox1.Focus()
                Exit Sub
            End If
            ' Writing the number back with the invariant culture keeps a dot in the SQL literal,
            ' so 7.5 stays "7.5" rather than "7,5".
            Dim hoursText As String = hours.ToString(Globalization.CultureInfo.InvariantCulture)

            Dim sys As New SysDB
            Dim query As String

            If Updating = True Then
                ' Requiring both userid and id means only the current user's row with that id is
                ' changed.
                query = "update hdSleep set hours = " & hoursText & ", datestamp = '" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "' where userid = " & UserID & " and id = " & s.ID
            Else
                query = "insert into hdSleep(hours, datestamp, userid) values(" & hoursText & ", '" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "', " & UserID & ")"
            End If

            ' The connection is closed right after the single statement runs.
            sys.Execute(query)
            sys.CloseConnection()
            ' OK is set only after a successful write, so a failed validation leaves the dialog
            ' open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a value or click Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            TextBox1.Focus()
        End If
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Any other keystroke is discarded, so typing is limited to digits, dots and the listed
        ' control codes.
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = "."c And Not e.KeyChar = Convert.ToChar(46) And Not e.KeyChar = Convert.ToChar(8) Then
            e.Handled = True
        End If
    End Sub

    Private Sub AddSleep_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no record passed in, the controls keep their designer defaults, which is the add
        ' case.
        If Not s Is Nothing Then
            TextBox1.Text = s.Hours.ToString
            DateTimePicker1.Value = s.CurrentDate
        End If
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Attaching EditContext here lets its handlers find TextBox1 through SourceControl.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TextBox1.ContextMenu = EditContext
    End Sub

    ''' <summary>
    ''' Item states are recomputed each time the menu opens, so Cut, Copy and Delete are enabled
    ''' only while text is selected.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim cm As ContextMenu = DirectCast(sender, ContextMenu)
        Dim txt As TextBox = CType(cm.SourceControl, TextBox)

        'Set the default status based on the current text
        miUndo.Enabled = txt.CanUndo
        miPaste.Enabled = Clipboard.ContainsText()
        miCut.Enabled = txt.SelectionLength > 0
        miCopy.Enabled = txt.SelectionLength > 0
        miDelete.Enabled = txt.SelectionLength > 0
        miSelectAll.Enabled = True

    End Sub

    ''' <summary>
    ''' Each menu handler resolves its target through Parent.SourceControl rather than TextBox1, so
    ''' the same menu works for any text box it is attached to.
    ''' </summary>
    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(cm.SourceControl, TextBox)
        txt.SelectAll()
    End Sub
    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(cm.SourceControl, TextBox)
        txt.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(cm.SourceControl, TextBox)
        txt.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(cm.SourceControl, TextBox)
        txt.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(cm.SourceControl, TextBox)
        txt.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim cm As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(cm.SourceControl, TextBox)
        ' Delete replaces the selection with nothing and leaves the clipboard untouched.
        txt.SelectedText = ""
    End Sub
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If Not sender Is Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            ' The "enter" tag is set by the Enter handler, so only the first click after focus
            ' arrives reselects everything. Clearing the tag lets later clicks place the caret
            ' normally.
            If txt.Tag.ToString() = "enter" Then
                txt.SelectAll()
                txt.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If Not sender Is Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            txt.SelectAll()
            ' The tag marks that focus just arrived, for the Click handler that follows.
            txt.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        If Not sender Is Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            txt.SelectAll()
        End If
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If Not sender Is Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            ' The tag is cleared on leaving, so a stale mark cannot carry over to the next visit.
            txt.Tag = ""
        End If
    End Sub

End Class
