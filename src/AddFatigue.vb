''' <summary>
''' Dialog that writes one fatigue level to hdFatigue for UserID. It inserts a new row, or
''' updates the row fl.ID when Updating is True. A fatigue entry has the same shape as an estrogen
''' entry (ID, Level, DateStamp), so it travels as an EstrogenClass.
''' </summary>
Public Class AddFatigue
    Public UserID As Integer = -1
    Public Updating As Boolean = False
    Public fl As EstrogenClass = Nothing

    Private Sub AddFatigue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not fl Is Nothing Then
            udLevel.Value = fl.Level
            DateTimePicker1.Value = fl.DateStamp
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
                cmd = New OleDb.OleDbCommand("update hdFatigue set fatiguelevel = ?, datestamp = ? where userid = ? and id = ?", cn)
            Else
                cmd = New OleDb.OleDbCommand("insert into hdFatigue(fatiguelevel, datestamp, userid) values(?, ?, ?)", cn)
            End If
            cmd.Parameters.AddWithValue("?", Convert.ToInt32(udLevel.Value))
            cmd.Parameters.AddWithValue("?", DateTimePicker1.Value)
            cmd.Parameters.AddWithValue("?", UserID)
            If Updating Then cmd.Parameters.AddWithValue("?", fl.ID)
            cmd.ExecuteNonQuery()
            cn.Close()

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Save Fatigue Level")
            ef.ShowDialog()
        End Try
    End Sub

End Class
