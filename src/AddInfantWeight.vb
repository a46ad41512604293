''' <summary>
''' Dialog that writes one infant weight with the age in months to hdInfantWeight for UserID. It
''' inserts a new row, or updates the row iw.ID when Updating is True.
''' </summary>
Public Class AddInfantWeight
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    Public iw As InfantWeight = Nothing

    Private Sub AddInfantWeight_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not iw Is Nothing Then
            TextBox1.Text = iw.Weight.ToString(Globalization.CultureInfo.InvariantCulture)
            TextBox2.Text = iw.Age.ToString(Globalization.CultureInfo.InvariantCulture)
            DateTimePicker1.Value = iw.DateStamp
        End If
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = "." And Not e.KeyChar = Convert.ToChar(Keys.Delete) And Not e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Button1 has no DialogResult of its own, so an empty or unparsable box keeps the dialog open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim weight, age As Decimal
        If Not Decimal.TryParse(TextBox1.Text, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, weight) Or Not Decimal.TryParse(TextBox2.Text, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, age) Then
            MessageBox.Show("Please enter the weight and the age in months, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox1.Focus()
            Exit Sub
        End If

        Dim db As New SysDB
        If Updating Then
            db.ExecuteParams("update hdInfantWeight set weight = ?, age = ?, datestamp = ? where userid = ? and id = ?", weight, age, DateTimePicker1.Value, UserID, iw.ID)
        Else
            db.ExecuteParams("insert into hdInfantWeight(weight, age, datestamp, userid) values(?, ?, ?, ?)", weight, age, DateTimePicker1.Value, UserID)
        End If
        db.CloseConnection()
        ' Setting DialogResult closes the dialog; SysDB has already shown any error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
