''' <summary>
''' A modal dialog for entering a title and date, returning either a new Symptom or an updated
''' existing one. The caller sets mydate, mytitle and optionally s before showing it, and Load
''' copies the first two into the controls. Clicking Button1 with a non-blank title writes the
''' trimmed title and date into s, then closes with OK so the caller can read s. A shared context
''' menu gives the title box edit commands, each acting on the menu's source TextBox. The Tag flag
''' makes the first click after focus arrives keep the text fully selected.
''' </summary>
Public Class AddNewEyeExam
    Public mydate As DateTime
    Public mytitle As String

    ''' <summary>
    ''' Nothing means a new Symptom is created on OK; a preset instance is edited in place instead.
    ''' </summary>
    Public s As Symptom

    Private Sub AddNewEyeExam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtTitle.Text = mytitle
        dtDate.Value = mydate
        txtTitle.SelectAll()
        txtTitle.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A blank or whitespace-only title shows a warning and leaves the dialog open.
        If Not txtTitle.Text.Trim = "" Then
            If s Is Nothing Then
                ' The new Symptom gets -1 as its first argument and an empty string as its last.
                s = New Symptom(-1, txtTitle.Text.Trim, dtDate.Value, "")
            Else
                s.Title = txtTitle.Text.Trim
                s.DateStamp = dtDate.Value
            End If
            ' Setting DialogResult on a modal form closes it and returns OK to the ShowDialog
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Please enter a title", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Items are enabled from the TextBox state each time the menu opens, so Cut, Copy and Delete
    ''' need a non-empty selection.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim con As ContextMenu = CType(sender, ContextMenu)
        Dim s As TextBox = CType(con.SourceControl, TextBox)

        miUndo.Enabled = s.CanUndo

        miPaste.Enabled = Clipboard.ContainsText

        miCut.Enabled = s.SelectionLength > 0
        miCopy.Enabled = s.SelectionLength > 0
        miDelete.Enabled = s.SelectionLength > 0

        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        ' Each item handler finds its TextBox through the menu's SourceControl, so one menu can
        ' serve any TextBox it is attached to.
        Dim con As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim s As TextBox = CType(con.SourceControl, TextBox)

        s.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim con As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim s As TextBox = CType(con.SourceControl, TextBox)

        s.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim con As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim s As TextBox = CType(con.SourceControl, TextBox)

        s.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim con As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim s As TextBox = CType(con.SourceControl, TextBox)

        s.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim con As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim s As TextBox = CType(con.SourceControl, TextBox)

        s.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim con As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim s As TextBox = CType(con.SourceControl, TextBox)

        ' Replacing the selection with an empty string removes it without touching the clipboard.
        s.SelectedText = ""
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtTitle.ContextMenu = EditContext

    End Sub

    Private Sub txtTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.Click
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)

            ' The "enter" flag is set only by txtTitle_Enter, so only the first click after
            ' entering reselects everything; the flag is then cleared so later clicks can place
            ' the caret.
            If t.Tag.ToString = "enter" Then
                t.SelectAll()
                t.Tag = ""
            End If
        End If
    End Sub

    Private Sub txtTitle_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.Enter
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)

            t.SelectAll()
            t.Tag = "enter"
        End If
    End Sub

    Private Sub txtTitle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.GotFocus
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)

            t.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag on leave stops a stale "enter" from affecting a later click.
    ''' </summary>
    Private Sub txtTitle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitle.Leave
        If Not sender Is Nothing Then
            Dim t As TextBox = CType(sender, TextBox)

            t.Tag = ""
        End If
    End Sub
End Class
