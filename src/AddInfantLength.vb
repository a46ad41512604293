''' <summary>
''' Dialog that writes one infant length with the age in months to hdInfantLength for UserID. It
''' inserts a new row, or updates the row il.ID when Updating is True.
''' </summary>
Public Class AddInfantLength
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    Public il As InfantLength = Nothing

    Private Sub AddInfantLength_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not il Is Nothing Then
            TextBox1.Text = il.Length.ToString(Globalization.CultureInfo.InvariantCulture)
            TextBox2.Text = il.Age.ToString(Globalization.CultureInfo.InvariantCulture)
            DateTimePicker1.Value = il.DateStamp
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
        Dim length, age As Decimal
        If Not Decimal.TryParse(TextBox1.Text, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, length) Or Not Decimal.TryParse(TextBox2.Text, Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, age) Then
            MessageBox.Show("Please enter the length and the age in months, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox1.Focus()
            Exit Sub
        End If

        Dim db As New SysDB
        If Updating Then
            db.ExecuteParams("update hdInfantLength set length = ?, age = ?, datestamp = ? where userid = ? and id = ?", length, age, DateTimePicker1.Value, UserID, il.ID)
        Else
            db.ExecuteParams("insert into hdInfantLength(length, age, datestamp, userid) values(?, ?, ?, ?)", length, age, DateTimePicker1.Value, UserID)
        End If
        db.CloseConnection()
        ' Setting DialogResult closes the dialog; SysDB has already shown any error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
