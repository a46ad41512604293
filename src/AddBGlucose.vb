''' <summary>
''' Dialog that adds or edits one blood glucose reading for a user. Load copies an existing reading
''' into the text box and date picker. The OK button checks the number and writes an insert or
''' update to hdBloodGlucose through SysDB, then sets DialogResult to OK so the caller knows a row
''' was written. Callers set UserID, and for an edit also Updating and bg, before showing the form.
''' Enter, Click and Leave share the text box Tag as a flag so the first click after focusing keeps
''' the whole value selected.
''' </summary>
Public Class AddBGlucose
    Public UserID As Integer
    ''' <summary>
    ''' When True, the OK button updates the row whose id is bg.ID instead of inserting, so bg must
    ''' be set as well.
    ''' </summary>
    Public Updating As Boolean = False
    ''' <summary>
    ''' Reading shown on load; when Nothing, the controls keep their designer values.
    ''' </summary>
    Public bg As CBloodGlucose = Nothing

    Private Sub AddBGlucose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not bg Is Nothing Then
            TextBox1.Text = bg.SugarLevel.ToString
            DateTimePicker1.Value = bg.CurrentDate
        End If
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub


    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Typed characters other than digits, a decimal point and Backspace are swallowed by
        ' setting Handled. Pasted text bypasses this filter, so Button1_Click still parses the
        ' value.
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> "." And e.KeyChar <> _
           Convert.ToChar(Keys.Delete) And e.KeyChar <> Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sql As String
        Dim level As Double

        If TextBox1.Text.Trim <> "" Then

            ' AllowDecimalPoint with the invariant culture accepts only digits and one '.', with
            ' no sign or thousands separator. For example "5.6" gives 5.6, while "1.2.3" fails and
            ' keeps the dialog open.
            If Not Double.TryParse(TextBox1.Text.Trim, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, level) Then
                MessageBox.Show("Please enter a value or click Cancel", "GalsaLia!", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                TextBox1.Focus()
                Exit Sub
            End If

            Dim db As New SysDB
            If Updating = True Then
                ' Invariant formatting keeps the SQL text culture-independent, so 7.25 is written
                ' as 7.25 even where the system culture uses a comma. The where clause also
                ' matches userid, so only a row owned by this user can change.
                sql = "update hdBloodGlucose set glucoselevel = " & level.ToString(Globalization.CultureInfo.InvariantCulture) & ", datestamp = '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "' where userid = " & UserID & " and id = " & bg.ID
            Else
                sql = "insert into hdBloodGlucose(glucoselevel, datestamp, userid) values(" & level.ToString(Globalization.CultureInfo.InvariantCulture) & ", '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "', " & UserID & ")"
            End If
            db.Execute(sql)
            db.CloseConnection()

            ' Setting DialogResult closes the modal form and reports success. Both failure paths
            ' return without setting it, so the dialog stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a value or click Cancel", "GalsaLia!", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            TextBox1.Focus()
        End If
    End Sub

    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        ' SourceControl is the control that opened the menu, which is TextBox1 because the
        ' constructor attaches the menu to it. Cut, Copy and Delete are enabled only while text is
        ' selected.
        Dim menu As ContextMenu = CType(sender, ContextMenu)
        Dim tb As TextBox = CType(menu.SourceControl, TextBox)
        miUndo.Enabled = tb.CanUndo
        miPaste.Enabled = Clipboard.ContainsText
        miCut.Enabled = tb.SelectionLength > 0
        miCopy.Enabled = tb.SelectionLength > 0
        miDelete.Enabled = tb.SelectionLength > 0
        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(menu.SourceControl, TextBox)
        tb.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(menu.SourceControl, TextBox)
        tb.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(menu.SourceControl, TextBox)
        tb.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(menu.SourceControl, TextBox)
        tb.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(menu.SourceControl, TextBox)
        tb.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim menu As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim tb As TextBox = CType(menu.SourceControl, TextBox)
        ' Replacing the selection with an empty string removes it without changing the clipboard,
        ' unlike Cut.
        tb.SelectedText = ""
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Attaching the menu here is what lets every menu handler reach the text box through
        ' SourceControl.
        TextBox1.ContextMenu = EditContext
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If Not sender Is Nothing Then
            Dim tx As TextBox = CType(sender, TextBox)
            ' The "enter" flag is set in Enter and cleared after the first click. Without this
            ' re-select, the click would place the caret and drop the selection Enter made. Later
            ' clicks position the caret normally.
            If tx.Tag.ToString = "enter" Then
                tx.SelectAll()
                tx.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If Not sender Is Nothing Then
            Dim tx As TextBox = CType(sender, TextBox)
            tx.SelectAll()
            tx.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        If Not sender Is Nothing Then
            Dim tx As TextBox = CType(sender, TextBox)
            tx.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag on leaving ensures that only a click right after the next Enter re-selects
    ''' the text.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If Not sender Is Nothing Then
            Dim tx As Textbox = CType(sender, TextBox)
            tx.Tag = ""
        End If
    End Sub
End Class
