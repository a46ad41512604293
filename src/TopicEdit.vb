''' <summary>
''' Dialog for entering a research topic title and checking it against hdResearch, so that one user
''' cannot hold two topics with the same title. Before showing it, the caller sets Topic, TopicID,
''' TopicNew and UserID. When OK is pressed and the title passes the check, Topic holds the new text
''' and DialogResult becomes OK. A context menu gives the text box undo, cut, copy, paste, delete
''' and select all, and the focus handlers keep the whole text selected when the box is entered.
''' </summary>
Public Class TopicEdit
    Public Topic As String
    Public TopicID As Integer
    Public TopicNew As Boolean
    ''' <summary>
    ''' The value goes into the queries as it stands, so the caller must set the owning user for the
    ''' duplicate check to find that user's rows.
    ''' </summary>
    Public UserID As Integer = -1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        TextBox1.ContextMenu = EditContext

    End Sub

    Private Sub TopicEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The current title is shown fully selected, so typing replaces it.
        TextBox1.Text = Topic
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Only an empty string is rejected; text made only of spaces passes this test.
            If TextBox1.Text = "" Then
                MessageBox.Show("The topic cannot be blank.", "Topic", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim sys As New SysDB
                Dim ss As OleDb.OleDbDataReader
                Dim sql As String
                If TopicNew = True Then
                    ' Quotes are doubled for the SQL literal, so it's becomes 'it''s'. For a new
                    ' topic, any row with this title for this user is a clash.
                    sql = "select * from hdResearch where title = '" & TextBox1.Text.Replace("'", "''") & "' and userid = " & CType(UserID, String)
                    ss = sys.GetReader(sql)
                    ' If GetReader failed it returned Nothing, and Read then throws into the Catch
                    ' below.
                    If ss.Read Then
                        ss.Close()
                        sys.CloseConnection()
                        MessageBox.Show("That topic already exists. Please use another topic.", "Topic", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ss.Close()
                        Topic = TextBox1.Text
                        sys.CloseConnection()
                        ' Setting DialogResult closes the form when it was opened with ShowDialog.
                        Me.DialogResult = DialogResult.OK
                    End If
                Else
                    sql = "select id from hdResearch where title = '" & TextBox1.Text.Replace("'", "''") & "' and userid = " & CType(UserID, String)
                    ss = sys.GetReader(sql)
                    If ss.Read Then
                        ' When editing, a matching row is a clash only if it is a different topic.
                        ' Editing topic 7 and keeping its title finds id 7, which equals TopicID,
                        ' so the title is accepted.
                        If TopicID <> Convert.ToInt32(ss("id")) Then
                            ss.Close()
                            sys.CloseConnection()
                            MessageBox.Show("That topic already exists. Please use another topic.", "Topic", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            ss.Close()
                            Topic = TextBox1.Text
                            sys.CloseConnection()
                            Me.DialogResult = DialogResult.OK
                        End If
                    Else
                        ss.Close()
                        Topic = TextBox1.Text
                        sys.CloseConnection()
                        Me.DialogResult = DialogResult.OK
                    End If
                End If

            End If
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Add/Edit Research Topic")
            ef.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Enables items for the box that opened the menu: undo when it can undo, paste when the
    ''' clipboard holds text, and cut, copy and delete only when something is selected.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim Editmenu As ContextMenu = sender
        Dim sourceControl As System.Windows.Forms.TextBox = Editmenu.SourceControl
        miUndo.Enabled = sourceControl.CanUndo

        miPaste.Enabled = Clipboard.ContainsText

        miCut.Enabled = sourceControl.SelectionLength > 0
        miCopy.Enabled = sourceControl.SelectionLength > 0
        miDelete.Enabled = sourceControl.SelectionLength > 0

        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = sender
        Dim parent As ContextMenu = mi.Parent
        Dim sourceControl As System.Windows.Forms.TextBox = parent.SourceControl
        sourceControl.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = sender
        Dim parent As ContextMenu = mi.Parent
        Dim sourceControl As System.Windows.Forms.TextBox = parent.SourceControl
        sourceControl.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = sender
        Dim parent As ContextMenu = mi.Parent
        Dim sourceControl As System.Windows.Forms.TextBox = parent.SourceControl
        sourceControl.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = sender
        Dim parent As ContextMenu = mi.Parent
        Dim sourceControl As System.Windows.Forms.TextBox = parent.SourceControl
        sourceControl.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = sender
        Dim parent As ContextMenu = mi.Parent
        Dim sourceControl As System.Windows.Forms.TextBox = parent.SourceControl
        sourceControl.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = sender
        Dim parent As ContextMenu = mi.Parent
        Dim sourceControl As System.Windows.Forms.TextBox = parent.SourceControl
        ' Removes the selection without touching the clipboard, unlike Cut.
        sourceControl.SelectedText = ""
    End Sub

    ''' <summary>
    ''' A click that gives the box focus would place the caret and drop the selection made in Enter.
    ''' The enter tag lets this first click select everything again once, and later clicks then
    ''' place the caret normally.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        If Not sender Is Nothing Then
            Dim temp As TextBox = sender
            If temp.Tag.ToString = "enter" Then
                temp.SelectAll()
                temp.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If Not sender Is Nothing Then
            Dim temp As TextBox = sender
            temp.SelectAll()
            ' Marks that focus has just arrived, so the next Click keeps the text selected.
            temp.Tag = "enter"
        End If
    End Sub

    ''' <summary>
    ''' Also selects everything when focus arrives without Enter firing first, such as the Focus
    ''' call in Load.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        If Not sender Is Nothing Then
            Dim temp As TextBox = sender
            temp.SelectAll()
        End If
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If Not sender Is Nothing Then
            Dim temp As TextBox = sender
            ' Clears the mark, so a click does not select everything again after focus has left
            ' the box.
            temp.Tag = ""
        End If
    End Sub

End Class
