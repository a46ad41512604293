''' <summary>
''' Dialog that writes one blood pressure reading (systolic, diastolic, pulse) to hdBloodPressure
''' for UserID. It inserts a new row, or updates the row bp.ID when Updating is True.
''' </summary>
Public Class AddBPressure
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    Public bp As CBloodPressure = Nothing

    Private Sub AddBPressure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not bp Is Nothing Then
            TextBox1.Text = bp.Systolic.ToString
            TextBox2.Text = bp.Diastolic.ToString
            TextBox3.Text = bp.Pulse.ToString
            DateTimePicker1.Value = bp.CurrentDate
        End If
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not e.KeyChar = Convert.ToChar(Keys.Delete) And Not e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Button1 has no DialogResult of its own, so an empty or unparsable box keeps the dialog open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim systolic, diastolic, pulse As Integer
        If Not Integer.TryParse(TextBox1.Text, systolic) Or Not Integer.TryParse(TextBox2.Text, diastolic) Or Not Integer.TryParse(TextBox3.Text, pulse) Then
            MessageBox.Show("Please enter your systolic, diastolic and pulse readings, or press Cancel", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox1.Focus()
            Exit Sub
        End If

        Dim db As New SysDB
        If Updating Then
            db.ExecuteParams("update hdBloodPressure set systolic = ?, diastolic = ?, pulse = ?, datestamp = ? where userid = ? and id = ?", systolic, diastolic, pulse, DateTimePicker1.Value, UserID, bp.ID)
        Else
            db.ExecuteParams("insert into hdBloodPressure(systolic, diastolic, pulse, datestamp, userid) values(?, ?, ?, ?, ?)", systolic, diastolic, pulse, DateTimePicker1.Value, UserID)
        End If
        db.CloseConnection()
        ' Setting DialogResult closes the dialog; SysDB has already shown any error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
