' Adds a named condition or allergy to the hdConditions table for one user and hands the new row
' back to the caller. The constructor fixes a type code, and the caller may set UserID before
' showing the form. Clicking Button1 first checks for an existing row with the same name, type and
' user. If none exists, it inserts one, reads back its id into NewID and sets DialogResult to OK,
' so the caller can read NewItem and NewID. The text box and its context menu handle editing and
' select the whole entry when the box is entered.
Imports System.Data.OleDb

Public Class AddCondition

    ''' <summary>
    ''' Type code stored in the type column of every query here; it also sets the title, where "A"
    ''' gives allergies and any other code gives conditions.
    ''' </summary>
    Dim m_formtype As String
    Public NewItem As String
    Public NewID As Integer
    ''' <summary>
    ''' If the caller never sets this, rows are saved and matched under userid -1; it is joined into
    ''' the SQL as a bare number.
    ''' </summary>
    Public UserID As Integer = -1

    Public Sub New(ByVal condtype As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_formtype = condtype
    End Sub

    Private Sub AddCondition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case m_formtype
            Case "V"
                Me.Text = "Known Conditions"
            Case "A"
                Me.Text = "Known Allergies"
            Case Else
                Me.Text = "Known Conditions"
        End Select


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim q As SysDB
        Dim sql As String
        Dim reader As OleDbDataReader

        If txtCondition.Text.Trim <> "" Then
            q = New SysDB
            ' Single quotes are doubled for the SQL literal, so Hay fever's becomes 'Hay
            ' fever''s'. The blank test above trims, but this match does not, so " Asthma" and
            ' "Asthma" count as different names.
            sql = "select * from hdConditions where condition = '" & txtCondition.Text.Replace("'", "''") & "' and type = '" & m_formtype & "' and userid = " & UserID
            reader = q.GetReader(sql)
            ' Any matching row means a duplicate; the dialog stays open so the user can pick
            ' another name.
            If reader.Read Then
                MessageBox.Show("That name already exists. Please use another name.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                reader.Close()
                q.CloseConnection()
            Else
                ' NewItem keeps the text exactly as typed, untrimmed, matching what is inserted.
                NewItem = txtCondition.Text
                sql = "insert into hdConditions(condition, type, userid) values ('" & txtCondition.Text.Replace("'", "''") & "', '" & m_formtype & "', " & UserID & ")"
                q.Execute(sql)
                q.Reopen()

                ' The new id is found by the same name, type and user triple, which the duplicate
                ' check above keeps to a single row.
                sql = "select id from hdConditions where condition = '" & txtCondition.Text.Replace("'", "''") & "' and type = '" & m_formtype & "' and userid = " & UserID
                reader = q.GetReader(sql)
                reader.Read()
                NewID = Convert.ToInt32(reader.Item("id"))
                reader.Close()
                q.CloseConnection()

                ' Setting DialogResult closes the modal form and reports OK; the duplicate and
                ' blank paths leave it unset.
                Me.DialogResult = DialogResult.OK
            End If
        Else
            MessageBox.Show("Please type the name of the condition in the field provided.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        ' One menu can serve several boxes, so SourceControl gives the text box it was opened on.
        Dim c As ContextMenu = CType(sender, ContextMenu)
        Dim t As TextBox = CType(c.SourceControl, TextBox)

        miUndo.Enabled = t.CanUndo
        miPaste.Enabled = Clipboard.ContainsText
        miCut.Enabled = t.SelectionLength > 0
        miCopy.Enabled = t.SelectionLength > 0
        miDelete.Enabled = t.SelectionLength > 0
        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim t As TextBox = CType(c.SourceControl, TextBox)

        t.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim t As TextBox = CType(c.SourceControl, TextBox)

        t.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim t As TextBox = CType(c.SourceControl, TextBox)

        t.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim t As TextBox = CType(c.SourceControl, TextBox)

        t.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim t As TextBox = CType(c.SourceControl, TextBox)

        t.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = CType(sender, MenuItem)
        Dim c As ContextMenu = CType(mi.Parent, ContextMenu)
        Dim t As TextBox = CType(c.SourceControl, TextBox)

        ' Removes the selection without touching the clipboard, unlike Cut.
        t.SelectedText = ""
    End Sub

    Private Sub txtCondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondition.Click
        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            ' Enter selects all and sets the "enter" flag, but the first click would otherwise
            ' drop that selection and place the caret. This reselects once and clears the flag, so
            ' later clicks place the caret normally.
            If tb.Tag.ToString = "enter" Then
                tb.SelectAll()
                tb.Tag = ""
            End If
        End If
    End Sub

    Private Sub txtCondition_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondition.Enter
        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.SelectAll()
            tb.Tag = "enter"
        End If
    End Sub

    Private Sub txtCondition_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCondition.GotFocus
        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag on leaving keeps a stale "enter" from making a later click select all.
    ''' </summary>
    Private Sub txtCondition_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCondition.Leave
        If sender IsNot Nothing Then
            Dim tb As TextBox = CType(sender, TextBox)
            tb.Tag = ""
        End If
    End Sub
End Class
