''' <summary>
''' Dialog that writes one pain level, with the action taken, to hdPain for UserID under the pain
''' topic TopicID. It inserts a new row, or updates the row p.ID when Updating is True.
''' </summary>
Public Class AddPain
    Public UserID As Integer = -1
    Public TopicID As Integer = -1
    Public Updating As Boolean = False
    Public p As PainItem = Nothing

    Private Sub AddPain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not p Is Nothing Then
            udLevel.Value = p.Level
            DateTimePicker1.Value = p.CurrentDate
            TextBox1.Text = p.Action
        End If
        udLevel.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.GetDirectoryName(Application.ExecutablePath) & "\data.db;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            cn.Open()
            Dim cmd As OleDb.OleDbCommand
            If Updating Then
                cmd = New OleDb.OleDbCommand("update hdPain set painlevel = ?, datestamp = ?, resolution = ? where topicid = ? and userid = ? and id = ?", cn)
            Else
                cmd = New OleDb.OleDbCommand("insert into hdPain(painlevel, datestamp, resolution, topicid, userid) values(?, ?, ?, ?, ?)", cn)
            End If
            cmd.Parameters.AddWithValue("?", Convert.ToInt32(udLevel.Value))
            cmd.Parameters.AddWithValue("?", DateTimePicker1.Value)
            cmd.Parameters.AddWithValue("?", TextBox1.Text)
            cmd.Parameters.AddWithValue("?", TopicID)
            cmd.Parameters.AddWithValue("?", UserID)
            If Updating Then cmd.Parameters.AddWithValue("?", p.ID)
            cmd.ExecuteNonQuery()
            cn.Close()

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Save Pain Level")
            ef.ShowDialog()
        End Try
    End Sub

End Class
