''' <summary>
''' A dialog that adds or edits one sodium entry for one user. The caller sets UserID, Updating,
''' ShowDateTime, SodiumDate and sd before the form loads, and the Load handler reads them. Load
''' fills the combo box with the user's distinct food items from hdSodium, and picking or typing a
''' known item copies its sodium amount into udSodium. On Button1 the date from one picker and the
''' time from the other are joined, then the row sd.ID is updated or a new row is inserted, and
''' DialogResult is set to OK. A context menu gives cut, copy, paste, delete and select-all on the
''' combo box.
''' </summary>
Public Class AddSodiumItem
    Private _ci As Globalization.CultureInfo

    ''' <summary>
    ''' Every query filters hdSodium rows by this user id.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' When True, Button1 updates the existing row sd.ID, so sd must be set.
    ''' </summary>
    Public Updating As Boolean = False
    Public ShowDateTime As Boolean = True
    Public SodiumDate As DateTime = DateTime.Now
    ''' <summary>
    ''' When set, Load shows this entry's food, sodium and timestamp in place of the defaults.
    ''' </summary>
    Public sd As CSodium = Nothing

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Blank or whitespace-only text writes nothing and returns focus to the combo box.
        If ComboBox1.Text.Trim <> "" Then
            Dim db As New SysDB
            Dim sSQL As String
            Dim directiveDay, directiveTime As DateTime
            directiveDay = dtSodium.Value
            directiveTime = dtTimeStamp.Value

            ' The day comes from dtSodium and the time of day from dtTimeStamp; their short text
            ' forms are joined with a space and parsed back into one value.
            Dim timestamp As DateTime = Convert.ToDateTime(directiveDay.ToShortDateString & " " & directiveTime.ToShortTimeString, _ci)

            If Updating Then
                ' Doubling single quotes lets food names contain apostrophes. The invariant
                ' MM/dd/yyyy HH:mm:ss format inside # keeps the date literal the same under any
                ' user culture; day 5 of month 3 at 14:30 becomes #03/05/yyyy 14:30:00#.
                sSQL = "update hdSodium set fooditem = '" & ComboBox1.Text.Replace("'", "''") & "', sodium = " & udSodium.Value & ", datestamp = #" & timestamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "# where userid = " & UserID & " and id = " & sd.ID
                db.Execute(sSQL)
            Else
                sSQL = "insert into hdSodium(fooditem, sodium, datestamp, userid) values('" & ComboBox1.Text.Replace("'", "''") & "', " & udSodium.Value & ", #" & timestamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#, " & UserID & ")"
                db.Execute(sSQL)
            End If
            db.CloseConnection()
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a value or click Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ComboBox1.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> "."c And e.KeyChar <> Convert.ToChar(Keys.Delete) And e.KeyChar <> Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub AddSodiumItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As New SysDB
        Dim dr As OleDb.OleDbDataReader
        ' Grouping gives one row per distinct food and sodium pair, ordered so that a food's
        ' smallest sodium amount comes first.
        Dim sSQL As String = "select fooditem, sodium from hdSodium where userid = " & UserID & " group by fooditem, sodium order by fooditem, sodium"
        dr = db.GetReader(sSQL)
        While dr.Read
            ' Only the name and the amount matter for list items, so the id is 0 and the date is
            ' the current time.
            Dim csd As New CSodium(0, dr("fooditem").ToString, Convert.ToInt32(dr("sodium")), DateTime.Now)
            ' FindStringExact compares against the items' displayed text without regard to case,
            ' so only the first row for each displayed name is added.
            If ComboBox1.FindStringExact(CStr(dr("fooditem"))) = -1 Then
                ComboBox1.Items.Add(csd)
            End If
        End While
        dr.Close()
        db.CloseConnection()


        ' The date picker gets only the date part of SodiumDate, and the time picker gets the full
        ' value.
        dtSodium.Value = CDate(FormatDateTime(SodiumDate, DateFormat.ShortDate))
        dtTimeStamp.Value = SodiumDate

        If sd IsNot Nothing Then
            ComboBox1.Text = sd.FoodItem
            udSodium.Value = sd.Sodium
            dtSodium.Value = sd.CurrentDate
            dtTimeStamp.Value = sd.CurrentDate
        End If

        ' With the pickers and their labels hidden, the form shrinks to 153 high and both buttons
        ' move up to 88.
        If ShowDateTime = False Then
            dtSodium.Visible = False
            dtSodium.Enabled = False
            dtTimeStamp.Visible = False
            dtTimeStamp.Enabled = False

            Label2.Visible = False
            Label4.Visible = False

            Me.Height = 153
            Button1.Top = 88
            Button2.Top = 88
        End If

        ComboBox1.SelectAll()
        ComboBox1.Focus()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ComboBox1.ContextMenu = EditContext
    End Sub
    ''' <summary>
    ''' Each item is enabled from the combo box's current state every time the menu opens, and Undo
    ''' always stays off.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim TargetMenu As Windows.Forms.ContextMenu = sender
        Dim TargetControl As ComboBox = TryCast(TargetMenu.SourceControl, ComboBox)

        ' The menu is on ComboBox1, which keeps no undo of its own.
        miUndo.Enabled = False

        miPaste.Enabled = TargetControl IsNot Nothing AndAlso Clipboard.ContainsText

        ' Cut, Copy and Delete need a non-empty selection, which also keeps Clipboard.SetText from
        ' being given an empty string.
        miCut.Enabled = TargetControl IsNot Nothing AndAlso TargetControl.SelectionLength > 0
        miCopy.Enabled = miCut.Enabled
        miDelete.Enabled = miCut.Enabled

        miSelectAll.Enabled = TargetControl IsNot Nothing
    End Sub

    ''' <summary>
    ''' Each menu handler goes from the clicked item to its parent menu to the control the menu was
    ''' opened on.
    ''' </summary>
    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim TargetMenuItem As MenuItem = sender
        Dim TargetMenu As Windows.Forms.ContextMenu = TargetMenuItem.Parent
        Dim TargetControl As ComboBox = TargetMenu.SourceControl
        TargetControl.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim TargetMenuItem As MenuItem = sender
        Dim TargetMenu As Windows.Forms.ContextMenu = TargetMenuItem.Parent
        Dim TargetControl As TextBox = TargetMenu.SourceControl
        TargetControl.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim TargetMenuItem As MenuItem = sender
        Dim TargetMenu As Windows.Forms.ContextMenu = TargetMenuItem.Parent
        Dim TargetControl As ComboBox = TargetMenu.SourceControl
        Clipboard.SetText(TargetControl.SelectedText)
        TargetControl.SelectedText = ""
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim TargetMenuItem As MenuItem = sender
        Dim TargetMenu As Windows.Forms.ContextMenu = TargetMenuItem.Parent
        Dim TargetControl As ComboBox = TargetMenu.SourceControl
        Clipboard.SetText(TargetControl.SelectedText)
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim TargetMenuItem As MenuItem = sender
        Dim TargetMenu As Windows.Forms.ContextMenu = TargetMenuItem.Parent
        Dim TargetControl As ComboBox = TargetMenu.SourceControl
        TargetControl.SelectedText = Clipboard.GetText()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim TargetMenuItem As MenuItem = sender
        Dim TargetMenu As Windows.Forms.ContextMenu = TargetMenuItem.Parent
        Dim TargetControl As ComboBox = TargetMenu.SourceControl
        TargetControl.SelectedText = ""
    End Sub

    ''' <summary>
    ''' Autocomplete: with items Bread and Broth, typing r after B gives Br; no item is exactly Br,
    ''' so the prefix search picks Bread, and ead is selected after the typed part so the next key
    ''' replaces it.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' The key pressed may not be a character key
        If Char.IsControl(e.KeyChar) = True Then Exit Sub

        Dim cBox As ComboBox = ComboBox1

        ' Combine the existing text with the character key just pressed   
        Dim WhatToFind As String = cBox.Text.Substring(0, cBox.SelectionStart) & e.KeyChar

        ' Search for a match
        Dim ThisIndex As Integer = cBox.FindStringExact(WhatToFind)

        ' Change the behavior to FindString for a looser search
        If ThisIndex = -1 Then ThisIndex = cBox.FindString(WhatToFind)
        If ThisIndex = -1 Then Exit Sub

        ' Set the ComboBox's selection without losing the rest of what's typed
        cBox.SelectedIndex = ThisIndex
        cBox.SelectionStart = WhatToFind.Length
        cBox.SelectionLength = cBox.Text.Length - cBox.SelectionStart
        ' Marking the key handled stops the typed character from also being inserted into the text
        ' just set.
        e.Handled = True
        cBox = Nothing
    End Sub

    ''' <summary>
    ''' Runs on leaving and on selection change; a name that matches no item leaves udSodium
    ''' unchanged.
    ''' </summary>
    Private Sub ComboBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Leave, ComboBox1.SelectedIndexChanged
        Dim iIndex As Integer = ComboBox1.FindStringExact(ComboBox1.Text)
        If iIndex >= 0 Then
            Dim csd As CSodium = ComboBox1.Items(iIndex)
            udSodium.Value = csd.Sodium
        End If
    End Sub

    ''' <summary>
    ''' The tag set on Enter makes only the first click after entering select all; clearing it lets
    ''' later clicks place the caret normally.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            If txt.Tag.ToString = "enter" Then
                txt.SelectAll()
                txt.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            txt.SelectAll()
            txt.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            txt.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the tag on leave means a click without a new Enter does not select all.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then
            Dim txt As TextBox = CType(sender, TextBox)
            txt.Tag = ""
        End If
    End Sub
End Class
