' A dialog that records one weight reading for a user, inserting a new hdWeight row or updating an
' existing one through SysDB. For an edit, the caller sets UserID, Updating and w before showing
' it, and Load copies w into the controls. The OK handler checks the text, builds SQL, runs it,
' closes the connection and returns OK. A context menu gives the text box edit commands, and the
' Enter, Click and Leave handlers share the Tag value so that all text is selected once on entry.
Imports System.Globalization
Imports System.Windows.Forms

Public Class AddWeight
    ''' <summary>
    ''' Written into both the insert and the update, so the caller must set it before OK is pressed.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' When true, the update branch reads w.ID, so w must also be set.
    ''' </summary>
    Public Updating As Boolean = False
    ''' <summary>
    ''' When not Nothing, Load copies its weight and date into the controls.
    ''' </summary>
    Public w As WeightClass = Nothing

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text <> "" Then
            Dim weight As Decimal
            ' Invariant culture makes "72.5" parse with a dot on any machine, matching the
            ' KeyPress filter. Text such as "1.2.3" passes that filter but fails here.
            If Not Decimal.TryParse(TextBox1.Text, NumberStyles.Number, CultureInfo.InvariantCulture, weight) Then
                MessageBox.Show("Please enter your weight, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TextBox1.Focus()
                Exit Sub
            End If

            Dim sysdata As New SysDB()
            Dim StrSQL As String
            If Updating Then
                ' The weight and date are formatted invariantly so the SQL literals use '.' and
                ' the yyyy-MM-dd HH:mm:ss form. Matching both userid and id limits the change to
                ' that user's row.
                StrSQL = "update hdWeight set weight = " & weight.ToString(CultureInfo.InvariantCulture) & ", datestamp = '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "' where userid = " & UserID & " and id = " & w.ID
            Else
                StrSQL = "insert into hdWeight(weight, datestamp, userid) values(" & weight.ToString(CultureInfo.InvariantCulture) & ", '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "', " & UserID & ")"
            End If

            sysdata.Execute(StrSQL)
            sysdata.CloseConnection()

            ' Setting DialogResult on a modal form closes it and returns OK to ShowDialog.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter your weight, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox1.Focus()
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Only digits, '.' and backspace get through; anything else is swallowed by setting
        ' Handled. Pasted text skips this filter, which is why the OK handler parses again.
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = "." And Not e.KeyChar = Convert.ToChar(Keys.Delete) And Not e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub AddWeight_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not w Is Nothing Then
            ' This uses the same invariant format that the OK handler parses, so an unchanged
            ' value reads back the same.
            TextBox1.Text = w.Weight.ToString(CultureInfo.InvariantCulture)
            DateTimePicker1.Value = w.CurrentDate
        End If

        udWeight.Focus()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TextBox1.ContextMenu = EditContext

    End Sub

    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim cm As ContextMenu
        cm = CType(sender, ContextMenu)
        Dim tb As TextBox
        ' SourceControl is the control the menu was opened on; each item is enabled to match that
        ' box's state.
        tb = CType(cm.SourceControl, TextBox)

        miUndo.Enabled = tb.CanUndo

        miPaste.Enabled = Clipboard.ContainsText

        ' Cut, Copy and Delete only make sense when something is selected.
        miCut.Enabled = tb.SelectionLength > 0
        miCopy.Enabled = tb.SelectionLength > 0
        miDelete.Enabled = tb.SelectionLength > 0

        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click

        Dim mi As MenuItem
        mi = CType(sender, MenuItem)

        Dim cm As ContextMenu
        ' Each item handler goes from the item to its parent menu and then to SourceControl, so
        ' the handlers are not tied to TextBox1.
        cm = CType(mi.Parent, ContextMenu)

        Dim tb As TextBox
        tb = CType(cm.SourceControl, TextBox)

        tb.SelectAll()

    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click

        Dim mi As MenuItem
        mi = CType(sender, MenuItem)

        Dim cm As ContextMenu
        cm = CType(mi.Parent, ContextMenu)

        Dim tb As TextBox
        tb = CType(cm.SourceControl, TextBox)

        tb.Undo()

    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click

        Dim mi As MenuItem
        mi = CType(sender, MenuItem)

        Dim cm As ContextMenu
        cm = CType(mi.Parent, ContextMenu)

        Dim tb As TextBox
        tb = CType(cm.SourceControl, TextBox)

        tb.Cut()

    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click

        Dim mi As MenuItem
        mi = CType(sender, MenuItem)

        Dim cm As ContextMenu
        cm = CType(mi.Parent, ContextMenu)

        Dim tb As TextBox
        tb = CType(cm.SourceControl, TextBox)

        tb.Copy()

    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click

        Dim mi As MenuItem
        mi = CType(sender, MenuItem)

        Dim cm As ContextMenu
        cm = CType(mi.Parent, ContextMenu)

        Dim tb As TextBox
        tb = CType(cm.SourceControl, TextBox)

        tb.Paste()

    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click

        Dim mi As MenuItem
        mi = CType(sender, MenuItem)

        Dim cm As ContextMenu
        cm = CType(mi.Parent, ContextMenu)

        Dim tb As TextBox
        tb = CType(cm.SourceControl, TextBox)

        ' Replacing the selection with an empty string removes it without using the clipboard,
        ' unlike Cut.
        tb.SelectedText = ""

    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not sender Is Nothing Then
            Dim t As TextBox
            t = CType(sender, TextBox)

            ' Enter sets Tag to "enter", so the first click after entering selects all. Clearing
            ' the tag lets later clicks place the caret normally.
            If t.Tag.ToString = "enter" Then
                t.SelectAll()
                'set the tag so that the selectall event is not fired repeatedly when the user clicks on the control... 
                '...only when the user enters the control with the tab key
                t.Tag = ""
            End If
        End If

    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not sender Is Nothing Then
            Dim t As TextBox
            t = CType(sender, TextBox)

            ' Selecting on Enter and again on that first click keeps the selection, because the
            ' click would otherwise collapse it.
            t.SelectAll()

            'set the tag so that the textbox1_click event is not fired repeatedly when the user clicks on the control... 
            '...only when the user enters the control with the tab key
            t.Tag = "enter"
        End If

    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim t As TextBox
            t = CType(sender, TextBox)
            t.SelectAll()
        End If
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim t As TextBox
            t = CType(sender, TextBox)
            ' Clearing the tag on Leave means a click with no fresh Enter does not select all.
            t.Tag = ""
        End If
    End Sub

End Class
