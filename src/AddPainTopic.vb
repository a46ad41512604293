' Dialog for entering or renaming a pain topic: the caller sets Topic, TopicID, TopicNew and
' UserID, shows the form, and reads Topic back when the result is OK. The OK handler rejects an
' empty name and checks hdPainTopics for a row with the same name under the same UserID. Nothing
' is written to the database here, so saving the topic is left to the caller. A shared context
' menu and the focus handlers give TextBox1 edit commands and select-all behaviour.
Imports System.Data.OleDb
Public Class AddPainTopic
    ''' <summary>
    ''' Serves as both input and output: it is copied into the text box on load and overwritten with
    ''' the entered text once validation passes.
    ''' </summary>
    Public Topic As String
    ''' <summary>
    ''' Read only in edit mode, where it is compared with the id of a row that has the same name.
    ''' </summary>
    Public TopicID As Integer
    Public TopicNew As Boolean
    ''' <summary>
    ''' Limits the duplicate check to one user's topics; if the caller never sets it, -1 goes into
    ''' the query.
    ''' </summary>
    Public UserID As Integer = -1

    ''' <summary>
    ''' Attaching EditContext here makes its Popup and item handlers act on TextBox1.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        TextBox1.ContextMenu = EditContext
    End Sub

    ''' <summary>
    ''' The existing topic arrives selected, so typing replaces it.
    ''' </summary>
    Private Sub TopicEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Topic
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Setting DialogResult to OK closes the dialog. Each Exit Sub leaves DialogResult unset, so
    ''' the form stays open for another try.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            ' Only an exactly empty string is rejected; a name made only of spaces passes.
            If TextBox1.Text = "" Then
                MessageBox.Show("The topic cannot be blank.", "Topic", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Sub
            Else
                Dim SysDB As New SysDB
                Dim Reader As OleDbDataReader

                Dim SQL As String

                If TopicNew Then
                    ' Doubling quotes keeps the name a single SQL literal; for example, O'Neil
                    ' becomes 'O''Neil'. Any matching row for this user counts as a duplicate.
                    SQL = "select * from hdPainTopics where topicname = '" & TextBox1.Text.Replace("'", "''") & "' and userid = " & UserID
                    Reader = SysDB.GetReader(SQL)
                    If Reader.Read Then
                        Reader.Close()
                        SysDB.CloseConnection()
                        MessageBox.Show("That topic already exists. Please use another topic.", "Topic", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    Else
                        Reader.Close()
                        Me.Topic = Me.TextBox1.Text
                        SysDB.CloseConnection()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Else
                    ' Renaming may match the topic's own row. With TopicID 7, a match on id 7 is
                    ' accepted and a match on id 9 is refused. Only the first row returned is
                    ' examined.
                    SQL = "select id from hdPainTopics where topicname = '" & TextBox1.Text.Replace("'", "''") & "' and userid = " & UserID
                    Reader = SysDB.GetReader(SQL)
                    If Reader.Read Then
                        If Not Me.TopicID = Convert.ToInt32(Reader("id")) Then
                            Reader.Close()
                            SysDB.CloseConnection()
                            MessageBox.Show("That topic already exists. Please use another topic.", "Topic", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                            Exit Sub
                        Else
                            Reader.Close()
                            Me.Topic = Me.TextBox1.Text
                            SysDB.CloseConnection()
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If
                    Else
                        ' No row has this name, so the new name is free.
                        Reader.Close()
                        Me.Topic = Me.TextBox1.Text
                        SysDB.CloseConnection()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                End If
            End If
        Catch ex As Exception
            ' An exception leaves DialogResult unset, so the dialog remains open after the error
            ' form closes.
            Dim ErrFrm As New ErrorForm(ex, "Add/Edit Pain Topic")
            ErrFrm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Each item is enabled from the state of whichever text box opened the menu. Cut, Copy and
    ''' Delete need a selection, and Paste needs text on the clipboard.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim ContextMenu As ContextMenu = CType(sender, ContextMenu)
        Dim CurrentText As TextBox = CType(ContextMenu.SourceControl, TextBox)

        miUndo.Enabled = CurrentText.CanUndo

        miPaste.Enabled = Clipboard.ContainsText()

        miCut.Enabled = CurrentText.SelectionLength > 0
        miCopy.Enabled = CurrentText.SelectionLength > 0
        miDelete.Enabled = CurrentText.SelectionLength > 0

        miSelectAll.Enabled = True
    End Sub

    ''' <summary>
    ''' The item handlers find their text box through the menu's SourceControl, so they work for any
    ''' text box given this menu.
    ''' </summary>
    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim MnuItem As MenuItem = CType(sender, MenuItem)
        Dim CntxMenu As ContextMenu = CType(MnuItem.Parent, ContextMenu)
        Dim CurrentText As TextBox = CType(CntxMenu.SourceControl, TextBox)

        CurrentText.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim MnuItem As MenuItem = CType(sender, MenuItem)
        Dim CntxMenu As ContextMenu = CType(MnuItem.Parent, ContextMenu)
        Dim CurrentText As TextBox = CType(CntxMenu.SourceControl, TextBox)

        CurrentText.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim MnuItem As MenuItem = CType(sender, MenuItem)
        Dim CntxMenu As ContextMenu = CType(MnuItem.Parent, ContextMenu)
        Dim CurrentText As TextBox = CType(CntxMenu.SourceControl, TextBox)

        CurrentText.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim MnuItem As MenuItem = CType(sender, MenuItem)
        Dim CntxMenu As ContextMenu = CType(MnuItem.Parent, ContextMenu)
        Dim CurrentText As TextBox = CType(CntxMenu.SourceControl, TextBox)

        CurrentText.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim MnuItem As MenuItem = CType(sender, MenuItem)
        Dim CntxMenu As ContextMenu = CType(MnuItem.Parent, ContextMenu)
        Dim CurrentText As TextBox = CType(CntxMenu.SourceControl, TextBox)

        CurrentText.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim MnuItem As MenuItem = CType(sender, MenuItem)
        Dim CntxMenu As ContextMenu = CType(MnuItem.Parent, ContextMenu)
        Dim CurrentText As TextBox = CType(CntxMenu.SourceControl, TextBox)

        ' Removes the selection without touching the clipboard, unlike Cut.
        CurrentText.SelectedText = ""
    End Sub

    ''' <summary>
    ''' When focus arrives by mouse, the click would move the caret and drop the selection made on
    ''' Enter. The "enter" tag lets only that first click reselect everything, and later clicks
    ''' place the caret normally.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If Not sender Is Nothing Then
            Dim tBox As TextBox = CType(sender, TextBox)
            If tBox.Tag.ToString() = "enter" Then
                tBox.SelectAll()
                tBox.Tag = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the box as just entered for the Click handler.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If Not sender Is Nothing Then
            Dim tBox As TextBox = CType(sender, TextBox)
            tBox.SelectAll()
            tBox.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        If Not sender Is Nothing Then
            Dim tBox As TextBox = CType(sender, TextBox)
            tBox.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears the flag so a later click does not reselect unless focus has re-entered.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If Not sender Is Nothing Then
            Dim tbox As TextBox = CType(sender, TextBox)
            tbox.Tag = ""
        End If
    End Sub
End Class
