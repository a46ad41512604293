' A Windows Forms dialog that records one food entry with its calorie amount and timestamp in
' hdCalories, or updates an existing entry when Updating is set and c holds the record. On load it
' fills the combo box with CCalories objects read from hdNutrientInfo. Choosing or leaving an
' exact item looks its row up again, shows a nutrient summary scaled to a serving weight, and
' copies the item's calorie value into TextBox2. Button1 checks the input, builds an INSERT or
' UPDATE with # date literals and sets DialogResult. Callers set the public fields before showing
' the form, and must give it an owner because Load reads Owner.Cursor.
Imports GalsaLia.SysDB
Imports System.Data.OleDb
Imports System.Globalization

Public Class AddFoodItem

    ''' <summary>
    ''' Captured in Load and used to parse the date and time text built in Button1_Click, which
    ''' ToShortDateString and ToShortTimeString produce in the current culture.
    ''' </summary>
    Private _ci As CultureInfo

    ''' <summary>
    ''' Written as-is into both SQL statements, so the caller must set it before OK is clicked.
    ''' </summary>
    Public UserID As Int32 = -1
    ''' <summary>
    ''' True selects the UPDATE branch, which reads c.ID, so c must also be set.
    ''' </summary>
    Public Updating As Boolean = False
    ''' <summary>
    ''' False makes Load hide the date and time pickers and shrink the form.
    ''' </summary>
    Public ShowDateTime As Boolean = True
    ''' <summary>
    ''' Seeds both pickers in Load unless c supplies its own date.
    ''' </summary>
    Public CalDate As Date = Date.Now
    ''' <summary>
    ''' Record being edited; when set, Load prefills the controls from it.
    ''' </summary>
    Public c As CCalories = Nothing

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Calories As Decimal

        ' And evaluates every condition. TryParse allows only a decimal point under the invariant
        ' culture, so "12.5" passes while "12,5", "-3", "1,000" and empty text all reach the
        ' message below.
        If ComboBox1.Text.Trim <> "" And TextBox2.Text <> "" _
           And Decimal.TryParse(TextBox2.Text, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, Calories) Then
            Dim S As New SysDB
            Dim SQL As String
            ' This local CalDate hides the public field of the same name.
            Dim CalDate, CalTime As Date
            Dim dt As String

            ' The date comes only from dtCalorie and the time only from dtTimeStamp. They are
            ' joined as text and parsed back with the culture that formatted them.
            dt = dtCalorie.Value.ToShortDateString
            CalTime = dtTimeStamp.Value
            CalDate = Convert.ToDateTime(dt & " " & CalTime.ToShortTimeString, _ci)

            If Updating Then
                ' Apostrophes in the food name are doubled to keep the string literal intact.
                ' Calories use the invariant culture so the separator is always '.'. The # date is
                ' fixed to MM/dd/yyyy HH:mm:ss whatever the user's culture, and the WHERE clause
                ' matches both user and row id.
                SQL = "update hdCalories set " & _
                    "fooditem = '" & ComboBox1.Text.Replace("'", "''") & "', " & _
                    "calories = " & Calories.ToString(CultureInfo.InvariantCulture) & ", " & _
                    "datestamp = #" & CalDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#" & _
                    " where userid = " & UserID & " and " & _
                    "id = " & c.ID
            Else
                SQL = "insert into hdCalories(fooditem, calories, datestamp, userid) " & _
                    "values('" & ComboBox1.Text.Replace("'", "''") & "', " & _
                    Calories.ToString(CultureInfo.InvariantCulture) & ", #" & CalDate.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "#, " & UserID & ")"
            End If
            ' On success OK closes the modal dialog so the caller can react. Nothing here catches
            ' a failing Execute.
            S.Execute(SQL)
            S.CloseConnection()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' Invalid input writes nothing, and the dialog stays open with focus back on the food
            ' name.
            MessageBox.Show("Please enter a value or click Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Information, Windows.Forms.MessageBoxDefaultButton.Button1)
            ComboBox1.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Keeps digits, '.', backspace and the Delete key's character, and swallows everything
        ' else. A second '.' is not blocked, and text pasted through the context menu bypasses
        ' this filter, so TryParse in Button1_Click remains the final check.
        If Not Char.IsDigit(e.KeyChar) _
           And e.KeyChar <> "."c _
           And e.KeyChar <> Convert.ToChar(Keys.Delete) _
           And e.KeyChar <> Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub AddFoodItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim A As New SysDB
        Dim DR As OleDbDataReader
        Dim GmWt As Decimal = -1
        Dim SQL As String
        Dim HoldCursor As Cursor
        Dim Food As CCalories

        HoldCursor = Owner.Cursor
        _ci = CultureInfo.CurrentCulture

        ' The owner shows a wait cursor while the whole nutrient table is read. It is restored at
        ' the end of Load.
        Owner.Cursor = Cursors.WaitCursor
        SQL = "select NDB_No, long_desc as fooditem, energ_Kcal as calories, " & _
            "GmWt_2, GmWt_1 " & _
            "from hdNutrientInfo order by long_desc"

        DR = A.GetReader(SQL)
        Do While DR.Read
            ' The serving weight prefers GmWt_2, then GmWt_1. -1 marks a food with neither.
            If Not IsDBNull(DR("GmWt_2")) Then
                GmWt = Convert.ToDecimal(DR("GmWt_2"))
            ElseIf Not IsDBNull(DR("GmWt_1")) Then
                GmWt = Convert.ToDecimal(DR("GmWt_1"))
            Else
                GmWt = -1
            End If
            ' NDB_No becomes an Int32, dropping leading zeros, which is why ComboBox1_Leave pads
            ' the id back to five digits.
            Food = New CCalories(Convert.ToInt32(DR("NDB_No")), _
                                DR("fooditem").ToString, _
                                Convert.ToInt32(DR("calories")), GmWt)
            ComboBox1.Items.Add(Food)
        Loop
        DR.Close()
        A.CloseConnection()

        ' The date picker gets only the date part, while the time picker gets the full value.
        dtCalorie.Value = CDate(FormatDateTime(CalDate, DateFormat.ShortDate))
        dtTimeStamp.Value = CalDate

        ' An existing record overrides the CalDate values set just above.
        If Not c Is Nothing Then
            ComboBox1.Text = c.FoodItem
            TextBox2.Text = c.Calories.ToString
            dtCalorie.Value = c.CurrentDate
            dtTimeStamp.Value = c.CurrentDate
        End If
        If Not ShowDateTime Then
            dtCalorie.Visible = False
            dtCalorie.Enabled = False

            dtTimeStamp.Visible = False
            dtTimeStamp.Enabled = False

            Label2.Visible = False
            Label4.Visible = False

            ' Fixed pixel values that must be kept in step with the designer layout if it changes.
            Me.Height = 253

            Button1.Top = 188
            Button2.Top = 188
        End If
        ComboBox1.SelectAll()
        ComboBox1.Focus()

        Owner.Cursor = HoldCursor
    End Sub

    ''' <summary>
    ''' Both editable controls share one context menu, and its handlers tell them apart through
    ''' SourceControl.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ComboBox1.ContextMenu = EditContext
        TextBox2.ContextMenu = EditContext
    End Sub

    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        Dim c As ContextMenu = DirectCast(sender, ContextMenu)
        ' TextBox2 or ComboBox1: both have SelectAll, SelectedText and SelectionLength.
        Dim t As Object = c.SourceControl

        ' t is Object, so these members bind late at run time. AndAlso keeps CanUndo from being
        ' asked of a ComboBox, and miUndo_Click relies on Undo being enabled only for a TextBox.
        miUndo.Enabled = TypeOf t Is TextBox AndAlso t.CanUndo
        miPaste.Enabled = t IsNot Nothing AndAlso Clipboard.ContainsText
        ' Cut, Copy and Delete need a non-empty selection. Clipboard.SetText rejects empty text,
        ' so this also protects the Cut and Copy handlers.
        miCut.Enabled = t IsNot Nothing AndAlso t.SelectionLength > 0
        miCopy.Enabled = miCut.Enabled
        miDelete.Enabled = miCut.Enabled
        miSelectAll.Enabled = t IsNot Nothing
    End Sub

    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim m As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = DirectCast(m.Parent, ContextMenu)
        Dim t As Object = c.SourceControl

        ' A late-bound call that works for either the TextBox or the ComboBox.
        t.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim m As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = DirectCast(m.Parent, ContextMenu)
        ' Popup enables miUndo only when the source is a TextBox, so this cast meets a TextBox.
        Dim t As TextBox = DirectCast(c.SourceControl, TextBox)

        t.Undo()
    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim m As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = DirectCast(m.Parent, ContextMenu)
        Dim t As Object = c.SourceControl

        Clipboard.SetText(t.SelectedText)
        t.SelectedText = ""
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim m As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = DirectCast(m.Parent, ContextMenu)
        Dim t As Object = c.SourceControl

        Clipboard.SetText(t.SelectedText)
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim m As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = DirectCast(m.Parent, ContextMenu)
        Dim t As Object = c.SourceControl

        ' Replaces the current selection, or inserts at the caret when nothing is selected.
        t.SelectedText = Clipboard.GetText()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim m As MenuItem = DirectCast(sender, MenuItem)
        Dim c As ContextMenu = DirectCast(m.Parent, ContextMenu)
        Dim t As Object = c.SourceControl

        t.SelectedText = ""
    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' WARNING: This method fires every time a key is pressed to see if the list needs
        ' to be updated.

        ' Control keys such as Backspace need no search.
        If Char.IsControl(e.KeyChar) Then Exit Sub

        Dim cmbItems As ComboBox = ComboBox1
        Dim typedString As String
        Dim foundAt As Int32

        ' Now the incremental search is as simple as doing a FindString.
        typedString = cmbItems.Text.Substring(0, cmbItems.SelectionStart) & e.KeyChar
        ' Try to use FindStringExact first for real "auto-complete" behavior.
        foundAt = cmbItems.FindStringExact(typedString)
        ' An exact match wins over a longer item sharing the prefix. FindString then falls back to
        ' the first case-insensitive prefix match.
        If foundAt = -1 Then foundAt = cmbItems.FindString(typedString)

        If foundAt > -1 Then
            ' Selecting the item replaces Text with its full name and raises SelectedIndexChanged,
            ' so ComboBox1_Leave runs on each matching keystroke. The untyped remainder is then
            ' selected so the next key overwrites it. Typing "Ap" against "Apple" leaves
            ' SelectionStart 2 and SelectionLength 3.
            cmbItems.SelectedIndex = foundAt
            cmbItems.SelectionStart = typedString.Length
            cmbItems.SelectionLength = cmbItems.Text.Length - cmbItems.SelectionStart
            ' The character is already in the text, so the default insertion is cancelled. With no
            ' match the key is typed normally.
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs on selection changes and on leaving the control. Text that matches no item exactly just
    ''' clears the summary and leaves TextBox2 untouched.
    ''' </summary>
    Private Sub ComboBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox1.Leave
        Dim SearchIndex As Integer = ComboBox1.FindStringExact(ComboBox1.Text)
        Dim Food As CCalories

        TextBox1.Text = ""
        If SearchIndex >= 0 Then
            Food = DirectCast(ComboBox1.Items(SearchIndex), CCalories)
            'Using the ID, key off of the NDB No and get some more info.

            Dim A As New SysDB
            Dim DR As OleDbDataReader
            Dim SQL, LongDesc, GmWt2Desc, s As String
            Dim cal, protein, carbs, fiber, sugar, sodium, cholesterol As Decimal
            Dim GmWt2 As Decimal

            ' ndb_no is compared as quoted text padded to five digits, so id 1001 is queried as
            ' '01001'.
            SQL = "select long_desc, energ_kcal, protein, " & _
                "carbohydrt, fiber_td," & _
                " sugar_tot, sodium, cholestrl, " & _
                "GmWt_1, GmWt_Desc1, GmWt_2, GmWt_Desc2 " & _
                "from hdNutrientInfo where " & _
                "ndb_no = '" & Food.ID.ToString.PadLeft(5, "0"c) & _
                "'"
            DR = A.GetReader(SQL)

            If DR.Read Then
                LongDesc = DR("long_desc").ToString
                ' -1 marks a missing column. Every display test uses >= 0, so a real zero is still
                ' shown.
                GmWt2 = -1
                GmWt2Desc = ""
                sodium = -1
                cal = -1
                protein = -1
                carbs = -1
                fiber = -1
                sugar = -1
                cholesterol = -1

                s = ""
                ' Same serving weight preference as Load, paired with that weight's description.
                If Not IsDBNull(DR("GmWt_2")) Then
                    GmWt2 = Convert.ToDecimal(DR("GmWt_2"))
                    GmWt2Desc = DR("GmWt_Desc2").ToString
                ElseIf Not IsDBNull(DR("GmWt_1")) Then
                    GmWt2 = Convert.ToDecimal(DR("GmWt_1"))
                    GmWt2Desc = DR("GmWt_Desc1").ToString
                End If

                If Not IsDBNull(DR("sodium")) Then
                    sodium = Convert.ToDecimal(DR("sodium"))
                End If
                If Not IsDBNull(DR("energ_kCal")) Then
                    cal = Convert.ToDecimal(DR("energ_kCal"))
                End If
                If Not IsDBNull(DR("Protein")) Then
                    protein = Convert.ToDecimal(DR("Protein"))
                End If
                If Not IsDBNull(DR("carbohydrt")) Then
                    carbs = Convert.ToDecimal(DR("carbohydrt"))
                End If
                If Not IsDBNull(DR("fiber_td")) Then
                    fiber = Convert.ToDecimal(DR("fiber_td"))
                End If
                If Not IsDBNull(DR("sugar_tot")) Then
                    sugar = Convert.ToDecimal(DR("sugar_tot"))
                End If

                If Not IsDBNull(DR("cholestrl")) Then
                    cholesterol = Convert.ToDecimal(DR("cholestrl"))
                End If

                ' Values are per 100 g and scaled by the serving weight in grams. For example, 52
                ' kcal with 182 g gives 52*182/100 = 94.64, and Convert.ToInt32 rounds that to 95,
                ' with halves going to the even neighbour.
                If GmWt2 >= 0 Then
                    s &= "Amount: " & GmWt2Desc & vbCrLf

                    If cal >= 0 Then
                        s &= "Calories: " & Convert.ToString(Convert.ToInt32(cal * GmWt2 / 100)) & vbCrLf
                    End If
                    If sodium >= 0 Then
                        s &= "Sodium: " & Convert.ToString(Convert.ToInt32(sodium * GmWt2 / 100)) & "mg" & vbCrLf
                    End If
                    If protein >= 0 Then
                        s &= "Protein: " & Convert.ToString(Convert.ToInt32(protein * GmWt2 / 100)) & "g" & vbCrLf
                    End If
                    If carbs >= 0 Then
                        s &= "Carbohydrates: " & Convert.ToString(Convert.ToInt32(carbs * GmWt2 / 100)) & "g" & vbCrLf
                    End If
                    If fiber >= 0 Then
                        s &= "Fiber: " & Convert.ToString(Convert.ToInt32(fiber * GmWt2 / 100)) & "g" & vbCrLf
                    End If
                    If sugar >= 0 Then
                        s &= "Sugar: " & Convert.ToString(Convert.ToInt32(sugar * GmWt2 / 100)) & "g" & vbCrLf
                    End If
                    If cholesterol >= 0 Then
                        s &= "Cholesterol: " & Convert.ToString(Convert.ToInt32(cholesterol * GmWt2 / 100)) & "mg" & vbCrLf
                    End If
                Else
                    ' With no serving weight the raw per-100 g values are shown, labelled with
                    ' their units.
                    If cal >= 0 Then
                        s &= "Calories: " & Convert.ToString(Convert.ToInt32(cal)) & " (kcal/100g)" & vbCrLf
                    End If
                    If sodium >= 0 Then
                        s &= "Sodium: " & Convert.ToString(Convert.ToInt32(sodium)) & " (mg/100g)" & vbCrLf
                    End If
                    If protein >= 0 Then
                        s &= "Protein: " & Convert.ToString(Convert.ToInt32(protein)) & " (g/100g)" & vbCrLf
                    End If
                    If carbs >= 0 Then
                        s &= "Carbohydrates: " & Convert.ToString(Convert.ToInt32(carbs)) & " (g/100g)" & vbCrLf
                    End If
                    If fiber >= 0 Then
                        s &= "Fiber: " & Convert.ToString(Convert.ToInt32(fiber)) & " (g/100g)" & vbCrLf
                    End If
                    If sugar >= 0 Then
                        s &= "Sugar: " & Convert.ToString(Convert.ToInt32(sugar)) & " (g/100g)" & vbCrLf
                    End If
                    If cholesterol >= 0 Then
                        s &= "Cholesterol: " & Convert.ToString(Convert.ToInt32(cholesterol)) & " (mg/100g)" & vbCrLf
                    End If
                End If
                ' The summary appears only when the row was found. Otherwise TextBox1 stays empty.
                TextBox1.Text = s
            End If

            ' Reader and connection are closed before TextBox2 is overwritten with the item's
            ' RealCalories. Picking an item therefore replaces any calorie amount typed earlier.
            DR.Close()
            A.CloseConnection()
            ' End keying off the NDB No
            TextBox2.Text = Food.RealCalories
        End If
    End Sub

    Private Sub TextBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Click
        If Not sender Is Nothing Then
            Dim t As TextBox = DirectCast(sender, TextBox)

            ' The click that brought focus would otherwise move the caret and drop the selection
            ' made in Enter. The tag lets exactly one click reselect all, and later clicks place
            ' the caret normally.
            If t.Tag.ToString = "enter" Then
                t.SelectAll()
                t.Tag = ""
            End If
        End If
    End Sub

    Private Sub TextBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Enter
        If Not sender Is Nothing Then
            Dim t As TextBox = DirectCast(sender, TextBox)

            t.SelectAll()
            ' Marks that focus just arrived, for the next Click.
            t.Tag = "enter"
        End If
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        If Not sender Is Nothing Then
            Dim t As TextBox = DirectCast(sender, TextBox)

            ' Also selects all when focus arrives in ways that do not raise Enter's pairing with
            ' Click.
            t.SelectAll()
        End If
    End Sub

    Private Sub TextBox2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Leave
        If Not sender Is Nothing Then
            Dim t As TextBox = DirectCast(sender, TextBox)

            ' Clears the marker so a later click without a fresh Enter does not select all.
            t.Tag = ""
        End If
    End Sub
End Class
