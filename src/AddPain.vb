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
        Dim db As New SysDB
        If Updating Then
            db.ExecuteParams("update hdPain set painlevel = ?, datestamp = ?, resolution = ? where topicid = ? and userid = ? and id = ?", Convert.ToInt32(udLevel.Value), DateTimePicker1.Value, TextBox1.Text, TopicID, UserID, p.ID)
        Else
            db.ExecuteParams("insert into hdPain(painlevel, datestamp, resolution, topicid, userid) values(?, ?, ?, ?, ?)", Convert.ToInt32(udLevel.Value), DateTimePicker1.Value, TextBox1.Text, TopicID, UserID)
        End If
        db.CloseConnection()
        ' Setting DialogResult closes the dialog; SysDB has already shown any error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
