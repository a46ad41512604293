' Lets the user enter or edit a recommendation's title and date. The caller sets mydate, mytitle
' and optionally r before showing it. Load copies them into the controls, and the button builds a
' new Recommendation or updates r, then closes with OK. A context menu on the title box supplies
' edit commands, each finding its textbox through SourceControl. The Enter, Click and Leave
' handlers share a marker in the textbox's Tag so the whole title is selected after the first
' click.
Option Strict On
Public Class AddNewRecommend
    Public mydate As DateTime
    Public mytitle As String
    ''' <summary>
    ''' When r is Nothing on OK, a new Recommendation is created; otherwise the passed object is
    ''' changed in place. Either way the caller reads the result from r.
    ''' </summary>
    Public r As Recommendation

    Private Sub AddNewRecommend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTitle.Text = mytitle
        dtDate.Value = mydate
        txtTitle.SelectAll()
        txtTitle.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Blank or whitespace-only titles are rejected, and the dialog stays open because
        ' DialogResult is left unset.
        If txtTitle.Text.Trim <> "" Then
            ' add it here
            If r Is Nothing Then
                ' The new object gets -1 as its first argument and an empty string as its last;
                ' only the trimmed title is stored.
                r = New Recommendation(-1, txtTitle.Text.Trim, dtDate.Value, "")
            Else
                r.Title = txtTitle.Text.Trim
                r.DateStamp = dtDate.Value
            End If

            ' Setting DialogResult closes a modal dialog and returns OK to the ShowDialog caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a title", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        ' enable stuff for edit menu
        Dim c As ContextMenu = CType(sender, ContextMenu)
        ' The cast expects the menu to have been opened on a TextBox; the constructor attaches it
        ' only to txtTitle.
        Dim text As TextBox = CType(c.SourceControl, TextBox)

        miUndo.Enabled = text.CanUndo

        miPaste.Enabled = Clipboard.ContainsText

        ' Cut, copy and delete need a non-empty selection.
        miCut.Enabled = text.SelectionLength > 0
        miCopy.Enabled = text.SelectionLength > 0
        miDelete.Enabled = text.SelectionLength > 0

        miSelectAll.Enabled = True

    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click

        '////Select all///
        Dim m As MenuItem = CType(sender, MenuItem)
        ' The item's Parent is the owning ContextMenu, whose SourceControl is the control the menu
        ' was opened on.
        Dim c As ContextMenu = CType(m.Parent, ContextMenu)
        Dim text As TextBox = CType(c.SourceControl, TextBox)
        text.SelectAll()

    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click

        '////UNDO///
        Dim m As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(m.Parent, ContextMenu)
        Dim text As TextBox = CType(c.SourceControl, TextBox)
        text.Undo()

    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click

        '////cut///
        Dim m As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(m.Parent, ContextMenu)
        Dim text As TextBox = CType(c.SourceControl, TextBox)
        text.Cut()

    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click

        '////copy///
        Dim m As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(m.Parent, ContextMenu)
        Dim text As TextBox = CType(c.SourceControl, TextBox)
        text.Copy()

    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click

        '////Paste///
        Dim m As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(m.Parent, ContextMenu)
        Dim text As TextBox = CType(c.SourceControl, TextBox)
        text.Paste()

    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click

        '////delete///
        Dim m As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(m.Parent, ContextMenu)
        Dim text As TextBox = CType(c.SourceControl, TextBox)
        ' Replacing the selection with an empty string removes it without touching the clipboard,
        ' unlike Cut.
        text.SelectedText = ""

    End Sub

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This runs after InitializeComponent because both controls exist only once it has
        ' finished.
        Me.txtTitle.ContextMenu = EditContext

    End Sub

    Private Sub txtTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.Click

        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            ' The mouse click that brings focus would undo the selection made in Enter, so it is
            ' redone once here. Tag is then cleared so later clicks place the caret normally.
            If tb.Tag.ToString = "enter" Then
                ' user has entered textbox and clicked in it at least once
                ' so, select the text here to allow for highlighted text
                tb.SelectAll()
                tb.Tag = ""
            End If
        End If

    End Sub

    Private Sub txtTitle_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.Enter

        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            ' update the tag - this will let me know that the FIRST time this
            ' textbox gets focus, I will have to let the mouse click event do
            ' the text selection, so I don't get weird highlight behavior
            tb.SelectAll()
            tb.Tag = "enter"
        End If

    End Sub

    Private Sub txtTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.GotFocus

        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.SelectAll()
        End If

    End Sub

    Private Sub txtTitle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.Leave

        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            ' Clearing the marker makes the next entry start the select-on-first-click cycle
            ' again.
            tb.Tag = ""
        End If

    End Sub
End Class
