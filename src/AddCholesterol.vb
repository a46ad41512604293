''' <summary>
''' Dialog that writes one lipid panel to hdCholesterol for UserID. It inserts a new row, or
''' updates the row ch.ID when Updating is True.
''' </summary>
Public Class AddCholesterol
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    Public ch As CCholesterol = Nothing

    Private Sub AddCholesterol_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not ch Is Nothing Then
            TextBox1.Text = ch.Total.ToString
            TextBox2.Text = ch.LDL.ToString
            TextBox3.Text = ch.HDL.ToString
            TextBox4.Text = ch.Triglycerides.ToString
            udFasting.Value = ch.FastingPeriod
            DateTimePicker1.Value = ch.CurrentDate
        End If
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = Convert.ToChar(Keys.Delete) And Not e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Button1 has no DialogResult of its own, so an empty or unparsable box keeps the dialog open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim total, ldl, hdl, trig As Integer
        If Not Integer.TryParse(TextBox1.Text, total) Or Not Integer.TryParse(TextBox2.Text, ldl) Or Not Integer.TryParse(TextBox3.Text, hdl) Or Not Integer.TryParse(TextBox4.Text, trig) Then
            MessageBox.Show("Please enter your total, LDL, HDL and triglyceride levels, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox1.Focus()
            Exit Sub
        End If

        Dim db As New SysDB
        If Updating Then
            db.ExecuteParams("update hdCholesterol set total = ?, ldl = ?, hdl = ?, triglycerides = ?, fasting = ?, datestamp = ? where userid = ? and id = ?", total, ldl, hdl, trig, Convert.ToInt32(udFasting.Value), DateTimePicker1.Value, UserID, ch.ID)
        Else
            db.ExecuteParams("insert into hdCholesterol(total, ldl, hdl, triglycerides, fasting, datestamp, userid) values(?, ?, ?, ?, ?, ?, ?)", total, ldl, hdl, trig, Convert.ToInt32(udFasting.Value), DateTimePicker1.Value, UserID)
        End If
        db.CloseConnection()
        ' Setting DialogResult closes the dialog; SysDB has already shown any error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
