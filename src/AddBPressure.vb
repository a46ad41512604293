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

        Try
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.GetDirectoryName(Application.ExecutablePath) & "\data.db;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            cn.Open()
            Dim cmd As OleDb.OleDbCommand
            If Updating Then
                cmd = New OleDb.OleDbCommand("update hdBloodPressure set systolic = ?, diastolic = ?, pulse = ?, datestamp = ? where userid = ? and id = ?", cn)
            Else
                cmd = New OleDb.OleDbCommand("insert into hdBloodPressure(systolic, diastolic, pulse, datestamp, userid) values(?, ?, ?, ?, ?)", cn)
            End If
            cmd.Parameters.AddWithValue("?", systolic)
            cmd.Parameters.AddWithValue("?", diastolic)
            cmd.Parameters.AddWithValue("?", pulse)
            cmd.Parameters.AddWithValue("?", DateTimePicker1.Value)
            cmd.Parameters.AddWithValue("?", UserID)
            If Updating Then cmd.Parameters.AddWithValue("?", bp.ID)
            cmd.ExecuteNonQuery()
            cn.Close()

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Save Blood Pressure")
            ef.ShowDialog()
        End Try
    End Sub

End Class
