' The start job, and the scanner stand-in reached through an Attachments button.
Public Class StartTests

    <Fact>
    Public Sub StartsWithNoProfileThenOpensAppointmentsForTheLastProfile()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        ' On a first start with no data, the sign-in panel shows and only the <New Profile> entry
        ' is listed.
        Assert.True(mf.pnlSignin.Visible)
        Assert.Equal({"<New Profile>"}, mf.cbUserName.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        NewProfile(mf, "Ana")
        mf.Close()

        ' On the second start with "/appts", the last profile used is selected and the
        ' Appointments panel opens instead of sign-in.
        mf = StartMain("/appts")
        Assert.Equal("Ana", mf.cbUserName.Text)
        Assert.True(mf.pnlAppointments.Visible)
        Assert.False(mf.pnlSignin.Visible)
        mf.Close()
    End Sub

    <Fact>
    Public Sub AcquiredPageIsStoredAsAScanOfTheProfile()
        Dim dir As String = FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ' WorkingFolder is pointed at the test folder, so the stored page is found under
        ' dir\images further down.
        mf.WorkingFolder = dir
        CallPrivate(mf, "ShowPanel", mf.pnlInsurance)
        Dim listed As Integer = -1
        Dim afterAcquire As String = ""
        ' Button4 opens ScanItem, and its Add button opens Scan from inside that answer; because
        ' answers are queued, the nested Scan window is still seen.
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                If TypeOf f Is GalsaLia.ScanItem Then
                    Dim si As GalsaLia.ScanItem = f
                    si.btnAddScan.PerformClick()
                    listed = si.lvScans.Items.Count
                    si.DialogResult = DialogResult.Cancel
                ElseIf TypeOf f Is GalsaLia.Scan Then
                    Dim s As GalsaLia.Scan = f
                    ' The first click acquires a page and changes the caption to "Done"; the
                    ' second, after a description is entered, stores it.
                    s.Button1.PerformClick()
                    afterAcquire = s.Button1.Text
                    s.TextBox1.Text = "Insurance card"
                    s.Button1.PerformClick()
                Else
                    ' Any other window is cancelled, but the assertion below allows only ScanItem
                    ' followed by Scan.
                    f.DialogResult = DialogResult.Cancel
                End If
            End Sub,
            Sub() mf.Button4.PerformClick())
        Assert.Equal({"ScanItem", "Scan"}, seen.Select(Function(f) f.GetType().Name).ToArray())
        Assert.Equal("Done", afterAcquire)
        Assert.Equal(1, listed)

        Dim db As New GalsaLia.SysDB
        Dim r = db.GetReader("select descr, filename, type from hdScans")
        Assert.True(r.Read())
        Assert.Equal("Insurance card", r("descr").ToString())
        ' The type is "insurance" because the scan was started from the Insurance panel.
        Assert.Equal("insurance", r("type").ToString())
        Dim page As String = Path.Combine(dir, "images", r("filename").ToString())
        r.Close()
        db.CloseConnection()
        Using img As Image = Image.FromFile(page)
            ' The acquired page is expected to be opaque white at (10,10).
            Assert.Equal(Color.FromArgb(255, 255, 255, 255), CType(img, Bitmap).GetPixel(10, 10))
        End Using
        mf.Close()
    End Sub

End Class
