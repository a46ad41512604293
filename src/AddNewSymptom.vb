''' <summary>
''' A dialog for entering or editing a symptom's title and date. The caller sets mytitle, mydate and
''' optionally s before showing it, and Load copies the first two into the controls. On OK, a
''' non-blank title either builds a new Symptom or updates s in place, then sets DialogResult to OK
''' so the caller can read s. A blank title shows a warning and leaves the dialog open. The title
''' box has a context menu whose edit commands are enabled to match its state. Its Enter, Click and
''' Leave handlers share a flag in Tag so that all text is selected when the box is entered, even by
''' a mouse click.
''' </summary>
Public Class AddNewSymptom
    ''' <summary>
    ''' mydate and mytitle are read only in Load, so they must be set before the form is shown.
    ''' </summary>
    Public mydate As Date
    Public mytitle As String
    ''' <summary>
    ''' When s is Nothing at OK a new Symptom is assigned here; otherwise the caller's object is
    ''' changed in place.
    ''' </summary>
    Public s As Symptom
    Private Sub AddNewSymptom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTitle.Text = mytitle
        dtDate.Value = mydate
        txtTitle.SelectAll()
        txtTitle.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Whitespace-only titles are rejected, and the stored title is trimmed, so "  Cough " is
        ' saved as "Cough".
        If txtTitle.Text.Trim <> "" Then
            If s Is Nothing Then
                ' Only the title and date come from the form; the first argument is always -1 and
                ' the last an empty string.
                s = New Symptom(-1, txtTitle.Text.Trim, dtDate.Value, "")
            Else
                s.Title = txtTitle.Text.Trim
                s.DateStamp = dtDate.Value
            End If
            ' On the warning branch DialogResult is left unset, so the dialog stays open for
            ' correction.
            MyBase.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a title", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

    ''' <summary>
    ''' Items start disabled in the designer; this enables those that apply and disables the rest.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim c As ContextMenu = CType(sender, ContextMenu)
        ' The cast holds because New attaches this menu only to txtTitle.
        Dim txt As TextBox = CType(c.SourceControl, TextBox)
        miUndo.Enabled = txt.CanUndo
        miPaste.Enabled = Clipboard.ContainsText
        miCut.Enabled = txt.SelectionLength > 0
        miCopy.Enabled = txt.SelectionLength > 0
        miDelete.Enabled = txt.SelectionLength > 0
        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        ' Each item handler finds its text box through the item's parent menu, the same way Popup
        ' does.
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(c.SourceControl, TextBox)
        txt.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(c.SourceControl, TextBox)
        txt.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(c.SourceControl, TextBox)
        txt.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(c.SourceControl, TextBox)
        txt.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(c.SourceControl, TextBox)
        txt.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim txt As TextBox = CType(c.SourceControl, TextBox)
        ' Unlike Cut, this removes the selection without placing it on the clipboard.
        txt.SelectedText = String.Empty
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The menu is attached after InitializeComponent, because the controls exist only from
        ' that point.
        txtTitle.ContextMenu = EditContext
    End Sub

    Private Sub txtTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.Click
        If Not sender Is Nothing Then
            Dim tb As TextBox = DirectCast(sender, TextBox)
            ' A mouse click that gives focus would move the caret and undo the selection made in
            ' Enter. The "enter" flag lets the first click re-select all text, and clearing it
            ' lets later clicks place the caret normally.
            If tb.Tag.ToString = "enter" Then
                tb.SelectAll()
                tb.Tag = ""
            End If
        End If
    End Sub

    Private Sub txtTitle_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.Enter
        If Not sender Is Nothing Then
            Dim tb As TextBox = DirectCast(sender, TextBox)
            tb.SelectAll()
            tb.Tag = "enter"
        End If
    End Sub

    Private Sub txtTitle_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.GotFocus
        If Not sender Is Nothing Then
            Dim tb As TextBox = DirectCast(sender, TextBox)
            tb.SelectAll()
        End If
    End Sub

    Private Sub txtTitle_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.Leave
        If Not sender Is Nothing Then
            Dim tb As TextBox = DirectCast(sender, TextBox)
            ' Clearing the flag on Leave stops a stale "enter" value from selecting everything on
            ' a later click.
            tb.Tag = ""
        End If
    End Sub

End Class
