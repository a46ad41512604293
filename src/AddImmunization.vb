' A dialog for entering or editing one vaccination and its date. On load it fills the title combo
' box with the user's distinct past vaccination names from the database, then shows the caller's
' preset title and date. The caller sets mydate, mytitle, UserID and optionally i before showing
' the form. On OK the dialog either updates i or creates a new ImmuneRecord in it, so the caller
' reads i afterwards. A shared context menu gives edit commands for whichever combo box or text
' box opened it.
Imports System.Data.OleDb

Public Class AddImmunization

    ''' <summary>
    ''' Preset date and title, copied into the controls at load, so they must be assigned before the
    ''' form is shown.
    ''' </summary>
    Public mydate As Date
    Public mytitle As String
    Public UserID As Integer
    ''' <summary>
    ''' If the caller passes a record it is edited in place; if Nothing, a new one is created on OK.
    ''' </summary>
    Public i As ImmuneRecord

    Private Sub AddImmunization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mysq As New SysDB

        'load records into combo box here.
        Dim rIm As OleDbDataReader
        ' Distinct with order by lists each name once alphabetically, so stored rows Flu, Tetanus,
        ' Flu give the items Flu, Tetanus.
        Dim mySql As String = "select distinct vaccination from hdImmunizations where userid = " & UserID & " order by vaccination"

        rIm = mysq.GetReader(mySql)

        While rIm.Read
            cbTitle.Items.Add(rIm.Item("vaccination"))
        End While

        ' The reader is closed before its connection.
        rIm.Close()
        mysq.CloseConnection()

        ' The preset title is applied after the list is filled, so it shows even if it is not one
        ' of the items. Selecting it all and focusing lets typing replace it at once.
        cbTitle.Text = mytitle
        dtDate.Value = mydate
        cbTitle.SelectAll()
        cbTitle.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Check to ensure that a title is entered.
        Dim b As Boolean = True
        ' Trim makes a whitespace-only entry count as empty. In that case DialogResult stays
        ' unset, so the dialog remains open.
        If cbTitle.Text.Trim = "" Then
            b = False

            MessageBox.Show("Please enter a vaccination", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

        If b = True Then

            If i Is Nothing Then
                ' A new record gets id -1, the trimmed title, the chosen date and an empty string.
                i = New ImmuneRecord(-1, cbTitle.Text.Trim, dtDate.Value, "")
            Else
                i.Vaccination = cbTitle.Text.Trim
                i.DateStamp = dtDate.Value
            End If

            ' Setting DialogResult closes the modal dialog and returns OK to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If


    End Sub

    ''' <summary>
    ''' Items start disabled and are enabled here only when their action applies to the source text
    ''' box or combo box.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditContext.Popup

        Dim cm As ContextMenu = CType(sender, ContextMenu)
        Dim tb As TextBox = TryCast(cm.SourceControl, TextBox)
        Dim cb As ComboBox = TryCast(cm.SourceControl, ComboBox)

        ' For a combo box, Undo stays off and the other items follow the selection and clipboard;
        ' the text box code below is then skipped.
        If cb IsNot Nothing Then
            miUndo.Enabled = False
            miPaste.Enabled = Clipboard.ContainsText
            miCut.Enabled = cb.SelectionLength > 0
            miCopy.Enabled = cb.SelectionLength > 0
            miDelete.Enabled = cb.SelectionLength > 0
            miSelectAll.Enabled = True
            Exit Sub
        End If

        ' If the menu opened over a control that is neither kind, no item is changed.
        If tb Is Nothing Then
            Exit Sub
        End If

        If tb.CanUndo Then
            miUndo.Enabled = True
        End If

        If Clipboard.ContainsText Then
            miPaste.Enabled = True
        End If

        If tb.SelectionLength > 0 Then
            miCut.Enabled = True
            miCopy.Enabled = True
            miDelete.Enabled = True
        End If

        miSelectAll.Enabled = True

    End Sub

    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim m As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(m.Parent, ContextMenu)

        ' Each handler tries the combo box first and then casts to TextBox, which throws if the
        ' source control is neither.
        Dim cb As ComboBox = TryCast(cm.SourceControl, ComboBox)
        If cb IsNot Nothing Then
            cb.SelectAll()
            Exit Sub
        End If

        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.SelectAll()

    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click

        Dim m As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(m.Parent, ContextMenu)
        ' No combo box branch here, since Popup disables Undo for combo boxes.
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Undo()

    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click

        Dim m As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(m.Parent, ContextMenu)
        Dim cb As ComboBox = TryCast(cm.SourceControl, ComboBox)
        If cb IsNot Nothing Then
            ' Cut is done by copying the selection and then blanking it. Popup enables this item
            ' only when the selection is not empty, which Clipboard.SetText needs.
            Clipboard.SetText(cb.SelectedText)
            cb.SelectedText = ""
            Exit Sub
        End If
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Cut()

    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click

        Dim m As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(m.Parent, ContextMenu)
        Dim cb As ComboBox = TryCast(cm.SourceControl, ComboBox)
        If cb IsNot Nothing Then
            Clipboard.SetText(cb.SelectedText)
            Exit Sub
        End If
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Copy()

    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click

        Dim m As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(m.Parent, ContextMenu)
        Dim cb As ComboBox = TryCast(cm.SourceControl, ComboBox)
        If cb IsNot Nothing Then
            ' Replaces the selection, or inserts at the caret when nothing is selected.
            cb.SelectedText = Clipboard.GetText
            Exit Sub
        End If
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.Paste()

    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click

        Dim m As MenuItem = CType(sender, MenuItem)
        Dim cm As ContextMenu = CType(m.Parent, ContextMenu)
        Dim cb As ComboBox = TryCast(cm.SourceControl, ComboBox)
        If cb IsNot Nothing Then
            cb.SelectedText = ""
            Exit Sub
        End If
        Dim tb As TextBox = CType(cm.SourceControl, TextBox)

        tb.SelectedText = ""

    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Runs after InitializeComponent has created the controls, so the shared menu can be
        ' attached.
        cbTitle.ContextMenu = EditContext
    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not sender Is Nothing Then
            Dim myTextbox As TextBox
            myTextbox = CType(sender, TextBox)

            ' Only the first click after Enter selects all. Tag is then cleared, so later clicks
            ' place the caret normally.
            If myTextbox.Tag.ToString = "enter" Then
                myTextbox.SelectAll()
                myTextbox.Tag = ""
            End If

        End If

    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not sender Is Nothing Then

            Dim myTextbox As TextBox
            myTextbox = CType(sender, TextBox)

            myTextbox.SelectAll()
            ' Marks the box so the next Click keeps the selection instead of moving the caret.
            myTextbox.Tag = "enter"

        End If

    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then

            Dim myTextbox As TextBox
            myTextbox = CType(sender, TextBox)

            myTextbox.SelectAll()
        End If
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then

            Dim myTextbox As TextBox
            myTextbox = CType(sender, TextBox)

            ' Clearing the marker on Leave means a later click selects all only after a fresh
            ' Enter.
            myTextbox.Tag = ""

        End If
    End Sub

    Private Sub cbTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTitle.SelectedIndexChanged

    End Sub
End Class
