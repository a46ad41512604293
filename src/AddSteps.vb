Public Class AddSteps
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    Public s As CSteps = Nothing

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim stepsValue As Double

        ' Float style with the invariant culture accepts "." as the decimal point whatever the
        ' user's locale, so "1234.5" parses to 1234.5. Pasted text skips the key filter, and this
        ' parse is what rejects it.
        If Me.TextBox1.Text.Trim <> "" AndAlso Double.TryParse(Me.TextBox1.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, stepsValue) Then
            Dim db As New SysDB
            Dim sql As String
            ' Formatting with the invariant culture keeps the value as "1234.5", never "1234,5",
            ' so a comma cannot split the values in the SQL text.
            Dim stepsText As String = stepsValue.ToString(Globalization.CultureInfo.InvariantCulture)
            Dim dateText As String = Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)

            ' When Updating is True, s must be set, because its ID picks the row to change.
            If Me.Updating = True Then
                sql = "update hdSteps set steps = " & stepsText & _
                      ", datestamp = '" & dateText & _
                 "' where userid = " & Me.UserID & _
                 " and id = " & Me.s.ID
            Else
                sql = "insert into hdSteps(steps, datestamp, userid) values(" & _
                      stepsText & ", '" & dateText & "', " & _
                      Me.UserID & ")"
            End If

            db.Execute(sql)
            db.CloseConnection()

            ' Button1 has no DialogResult of its own, so the dialog closes with OK only after a
            ' save.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a value or click Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                              MessageBoxDefaultButton.Button1)
            ' The dialog stays open after bad input and returns the user to the text box.
            Me.TextBox1.Focus()
        End If
    End Sub



    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Only digits, ".", Delete and Backspace get through. A value such as "1.2.3" passes this
        ' filter and is then rejected by TryParse on OK.
        If Char.IsDigit(e.KeyChar) = False And Not e.KeyChar = "."c And Not e.KeyChar = Convert.ToChar(Keys.Delete) And e.KeyChar <> Convert.ToChar(Keys.Back) Then
            e.Handled = True
            Exit Sub
        End If

    End Sub

    Private Sub AddSteps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When s is Nothing the dialog adds a new entry; otherwise it fills in the entry being
        ' edited.
        If Not Me.s Is Nothing Then

            Me.TextBox1.Text = Me.s.Steps.ToString
            Me.DateTimePicker1.Value = Me.s.CurrentDate

        End If
        ' Selecting everything lets the first keystroke replace the shown value.
        Me.TextBox1.SelectAll()
        Me.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' The menu is attached after InitializeComponent, because TextBox1 does not exist until then.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.TextBox1.ContextMenu = EditContext

    End Sub
    ''' <summary>
    ''' The items start disabled in the designer, and each popup enables the ones that apply to the
    ''' current text box state.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        'Cast the sender object back to a ContextMenu object so we can work with it.
        Dim cm As ContextMenu = CType(sender, ContextMenu)

        'In order to access the control to which the ContextMenu is assigned we
        'can access the SourceControl property.
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        Me.miUndo.Enabled = False
        Me.miPaste.Enabled = False
        Me.miCut.Enabled = False
        Me.miCopy.Enabled = False
        Me.miDelete.Enabled = False

        'If the textbox can undo the we enable the miUndo menuitem.
        If (tb.CanUndo) Then

            Me.miUndo.Enabled = True
        End If

        'If the clipboard contains text then enable the Paste menu item
        If Clipboard.ContainsText() Then
            Me.miPaste.Enabled = True
        End If

        'If we have selected text in the textbox then enable the Cut, Copy and Delete
        'menu items.
        If (tb.SelectionLength > 0) Then
            Me.miCut.Enabled = True
            Me.miCopy.Enabled = True
            Me.miDelete.Enabled = True
        End If

        Me.miSelectAll.Enabled = True


    End Sub
    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim ParentMenu As ContextMenu
        Dim mi As MenuItem

        mi = CType(sender, MenuItem)
        ParentMenu = CType(mi.Parent, ContextMenu)

        'Cast the ContextMenu's SourceControl property to a TextBox
        'control so we can work with it.
        Dim tb As TextBox
        tb = CType(ParentMenu.SourceControl, TextBox)
        tb.SelectAll()

    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim ParentMenu As ContextMenu
        Dim mi As MenuItem

        'Cast the sender control as a MenuItem object
        mi = CType(sender, MenuItem)

        'The parent menu is obtained from the menu item's Parent
        ParentMenu = CType(mi.Parent, ContextMenu)

        'Cast the ContextMenu's SourceControl property to a TextBox
        'control so we can work with it.
        Dim tb As TextBox
        tb = CType(ParentMenu.SourceControl, TextBox)
        tb.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim ParentMenu As ContextMenu
        Dim mi As MenuItem

        'Cast the sender control as a MenuItem object
        mi = CType(sender, MenuItem)

        'The parent menu is obtained from the menu item's Parent
        ParentMenu = CType(mi.Parent, ContextMenu)

        'Cast the ContextMenu's SourceControl property to a TextBox
        'control so we can work with it.
        Dim tb As TextBox
        tb = CType(ParentMenu.SourceControl, TextBox)
        tb.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim ParentMenu As ContextMenu
        Dim mi As MenuItem

        'Cast the sender control as a MenuItem object
        mi = CType(sender, MenuItem)

        'The parent menu is obtained from the menu item's Parent
        ParentMenu = CType(mi.Parent, ContextMenu)

        'Cast the ContextMenu's SourceControl property to a TextBox
        'control so we can work with it.
        Dim tb As TextBox
        tb = CType(ParentMenu.SourceControl, TextBox)
        tb.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim ParentMenu As ContextMenu
        Dim mi As MenuItem

        'Cast the sender control as a MenuItem object
        mi = CType(sender, MenuItem)

        'The parent menu is obtained from the menu item's Parent
        ParentMenu = CType(mi.Parent, ContextMenu)

        'Cast the ContextMenu's SourceControl property to a TextBox
        'control so we can work with it.
        Dim tb As TextBox
        tb = CType(ParentMenu.SourceControl, TextBox)
        tb.Paste()

    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim ParentMenu As ContextMenu
        Dim mi As MenuItem

        'Cast the sender control as a MenuItem object
        mi = CType(sender, MenuItem)

        'The parent menu is obtained from the menu item's Parent
        ParentMenu = CType(mi.Parent, ContextMenu)

        'Cast the ContextMenu's SourceControl property to a TextBox
        'control so we can work with it.
        Dim tb As TextBox
        tb = CType(ParentMenu.SourceControl, TextBox)

        ' Assigning an empty string removes the selection without putting it on the clipboard,
        ' unlike Cut.
        tb.SelectedText = ""

    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)

            If t.Tag.ToString = "enter" Then
                t.SelectAll()
                ' Clearing the tag lets later clicks place the caret normally.
                t.Tag = ""
            End If

        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)
            t.SelectAll()
            ' The tag lets the first mouse click after entering keep the full selection instead of
            ' placing the caret.
            t.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)
            t.SelectAll()

        End If

    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)
            ' Clearing on leave makes the next entry start the same cycle again.
            t.Tag = ""
        End If
    End Sub
End Class
