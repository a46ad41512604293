''' <summary>
''' A dialog that records one height reading, given as feet and inches text plus a date, for the
''' user in UserID. The caller sets UserID, and for an edit also Updating and h, before showing the
''' form. On load, an existing HeightClass prefills the fields. On OK, ConvertToInches parses the
''' text, and SysDB runs either an update of that row or an insert, after which the form returns
''' DialogResult.OK. A custom context menu gives TextBox1 undo, cut, copy, paste, delete and
''' select-all, enabled to suit its current state.
''' </summary>
Public Class AddHeight

#Region " Public Methods and Properties "

    ''' <summary>
    ''' Both the insert and the update statements use this value as the owning user, so the caller
    ''' must set it before pressing OK.
    ''' </summary>
    Public UserID As Integer = -1
    ''' <summary>
    ''' When True, the click handler updates the row whose ID comes from h, so h must also be set,
    ''' or h.ID fails.
    ''' </summary>
    Public Updating As Boolean = False
    Public h As HeightClass = Nothing

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Only a positive inch total is written, and only then does the form close. Empty or
    ''' unparseable text shows a warning and returns focus to the text box so the user can retry or
    ''' cancel.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' validate and record adding a height

        Dim inches As Decimal
        If TextBox1.Text <> "" Then
            Dim s As New SysDB
            inches = ConvertToInches(TextBox1.Text)
            ' ConvertToInches returns 0 for every malformed case, and for a zero height, so this
            ' one test rejects them all.
            If inches > 0 Then
                Dim sql As String
                If Updating Then
                    ' Values are formatted with the invariant culture, so a decimal comma or a
                    ' local date order can't reach the statement text.
                    sql = "update hdHeight set height = " & inches.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", datestamp = '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & _
                            "' where userid = " & UserID & " and id = " & h.ID
                Else
                    sql = "insert into hdHeight(height, datestamp, userid) values(" & inches.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", '" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & _
                              "', " & UserID & ")"
                End If
                s.Execute(sql)
                s.CloseConnection()
                ' Setting DialogResult on a modal form closes it and reports OK to the caller.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show("Please enter a valid height format (i.e. 3' 2""), or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TextBox1.Focus()
            End If
        Else
            MessageBox.Show("Please enter your height, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBox1.Focus()
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Typed characters other than digits, period, quote, apostrophe, space, Delete and
        ' Backspace are swallowed by setting Handled. Text pasted through the context menu
        ' bypasses this filter.
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = "." And Not e.KeyChar = """" And Not e.KeyChar = "'" And Not e.KeyChar = " " And Not e.KeyChar = Convert.ToChar(Keys.Delete) And Not e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub AddHeight_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In edit mode, the fields show the stored height via HeightClass.ToString and its date.
        If Not h Is Nothing Then
            TextBox1.Text = h.ToString
            DateTimePicker1.Value = h.CurrentDate
        End If
    End Sub

    ''' <summary>
    ''' Example: for "5' 7""", the apostrophe is at 1 and the quote at 4. Feet "5" gives 60, the
    ''' slice between the marks gives "7", and the total is 67. Text with neither mark, such as
    ''' "67", returns 0.
    ''' </summary>
    Private Function ConvertToInches(ByVal height As String) As Decimal
        If height <> "" Then
            Dim index As Integer
            Dim feet As String
            Dim feetD As Decimal = 0
            Dim inches As String
            Dim inchesD As Decimal = 0
            Dim rtn As Decimal = 0

            index = height.IndexOf("'")
            Dim index2 As Integer = height.IndexOf("""")

            ' Rejects a quote appearing before the apostrophe. The <> -1 check stops a missing
            ' quote from counting as "before".
            If index2 <> -1 And index2 < index Then
                'inches mark before feet mark
                Return 0
            End If

            ' An apostrophe at position 0 has no feet digits, so feet are skipped.
            If index > 0 Then
                feet = height.Substring(0, index).Trim(New Char() {"'", " ", """"})
                Try
                    ' Feet must be a whole number. "5.5'" throws here and counts as 0 feet.
                    feetD = Convert.ToInt32(feet)
                Catch ex As Exception
                    feetD = 0
                End Try

                rtn = feetD * 12 'convert to inches
            End If

            If index2 > 0 Then
                inchesD = 0
                If index > -1 Then
                    ' Takes the text strictly between the two marks, with the surrounding marks
                    ' and spaces trimmed.
                    inches = height.Substring(index + 1, index2 - index - 1).Trim(New Char() {"'", " ", """"})
                Else
                    ' Inches only, such as "7""", gives 7.
                    inches = height.Substring(0, index2).Trim(New Char() {"'", " ", """"})
                End If
                Try
                    inchesD = Convert.ToDecimal(inches)
                Catch ex As Exception
                    inchesD = 0
                End Try

                rtn = rtn + inchesD
            End If

            Return rtn
        End If
        Return 0
    End Function

#End Region

#Region " Constructor and Destructor "

    ''' <summary>
    ''' Replaces the default text box menu with EditContext, whose items are enabled in its Popup
    ''' handler.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TextBox1.ContextMenu = Me.EditContext

    End Sub

#End Region

#Region " Context Menu Functions "

    ''' <summary>
    ''' Each item is enabled from the text box state at the moment the menu opens. Cut, copy and
    ''' delete need a selection, and paste needs clipboard text.
    ''' </summary>
    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim cm As ContextMenu = sender
        Dim tb As TextBox = cm.SourceControl

        ' Enable the Undo menu item:
        miUndo.Enabled = tb.CanUndo

        miPaste.Enabled = Clipboard.ContainsText

        miCut.Enabled = tb.SelectionLength > 0
        miCopy.Enabled = tb.SelectionLength > 0
        miDelete.Enabled = tb.SelectionLength > 0

        miSelectAll.Enabled = True
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim mi As MenuItem = sender
        ' The target text box is found through the menu's SourceControl, so these handlers act on
        ' whichever TextBox opened the menu.
        Dim cm As ContextMenu = mi.Parent
        Dim tb As TextBox = cm.SourceControl

        tb.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim tb As TextBox = cm.SourceControl

        tb.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim tb As TextBox = cm.SourceControl

        tb.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim tb As TextBox = cm.SourceControl

        tb.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim tb As TextBox = cm.SourceControl

        tb.Paste()
    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim mi As MenuItem = sender
        Dim cm As ContextMenu = mi.Parent
        Dim tb As TextBox = cm.SourceControl

        ' Clears the selection without touching the clipboard, unlike Cut.
        tb.SelectedText = ""
    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim tb As TextBox = sender

            ' Together with Enter, this makes the first click after entering select all the text;
            ' later clicks place the caret normally.
            If tb.Tag.ToString = "enter" Then
                tb.SelectAll()
                tb.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim tb As TextBox = sender
            tb.SelectAll()
            tb.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim tb As TextBox = sender
            tb.SelectAll()
        End If
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            Dim tb As TextBox = sender
            tb.Tag = ""
        End If
    End Sub

#End Region

End Class
