''' <summary>
''' Dialog that writes one temperature reading to hdFever for UserID. It inserts a new row, or
''' updates the row f.ID when Updating is True.
''' </summary>
Public Class AddFever
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    Public f As CFever = Nothing

    Private Sub AddFever_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not f Is Nothing Then
            TextBox1.Text = f.Fever.ToString(Globalization.CultureInfo.InvariantCulture)
            DateTimePicker1.Value = f.CurrentDate
        End If
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = "." And Not e.KeyChar = Convert.ToChar(Keys.Delete) And Not e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Button1 has no DialogResult of its own, so empty or unparsable text keeps the dialog open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fever As Decimal
        If Not Decimal.TryParse(TextBox1.Text, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, fever) Then
            MessageBox.Show("Please enter your temperature, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox1.Focus()
            Exit Sub
        End If

        Dim db As New SysDB
        If Updating Then
            db.ExecuteParams("update hdFever set fever = ?, datestamp = ? where userid = ? and id = ?", fever, DateTimePicker1.Value, UserID, f.ID)
        Else
            db.ExecuteParams("insert into hdFever(fever, datestamp, userid) values(?, ?, ?)", fever, DateTimePicker1.Value, UserID)
        End If
        db.CloseConnection()
        ' Setting DialogResult closes the dialog; SysDB has already shown any error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
