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
        Dim db As New SysDB
        If Updating Then
            db.ExecuteParams("update hdFatigue set fatiguelevel = ?, datestamp = ? where userid = ? and id = ?", Convert.ToInt32(udLevel.Value), DateTimePicker1.Value, UserID, fl.ID)
        Else
            db.ExecuteParams("insert into hdFatigue(fatiguelevel, datestamp, userid) values(?, ?, ?)", Convert.ToInt32(udLevel.Value), DateTimePicker1.Value, UserID)
        End If
        db.CloseConnection()
        ' Setting DialogResult closes the dialog; SysDB has already shown any error.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
