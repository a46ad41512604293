' Backup and restore on the Options panel, and the backup on exit, through BRProgress.
Public Class BackupTests

    ''' <summary>
    ''' Runs act and answers Yes (or as reply answers) to each window it opens, but Scan, which
    ''' scans, and BRProgress, which works and closes by itself once activated: Xvfb has no window
    ''' manager to activate it, so this does. Returns the windows seen.
    ''' </summary>
    Private Shared Function Run(ByVal act As Action, Optional ByVal reply As Action(Of Form) = Nothing) As String()
        Return Answering(Sub(f)
                             If TypeOf f Is GalsaLia.BRProgress Then
                                 CallPrivate(f, "OnActivated", EventArgs.Empty)
                             ElseIf TypeOf f Is GalsaLia.Scan Then
                                 ' Acquire, then Done.
                                 DirectCast(f, GalsaLia.Scan).Button1.PerformClick()
                                 DirectCast(f, GalsaLia.Scan).Button1.PerformClick()
                             ElseIf reply IsNot Nothing Then
                                 reply(f)
                             Else
                                 f.DialogResult = DialogResult.Yes
                             End If
                         End Sub, act).Select(Function(f) f.GetType().Name & ": " & f.Text).ToArray()
    End Function

    Private Shared Sub ShowPanel(ByVal mf As GalsaLia.MainForm, ByVal panel As Panel)
        Assert.Empty(Run(Sub() CallPrivate(mf, "ShowPanel", panel)))
    End Sub

    <Fact>
    Public Sub RestoreBringsBackTheBackedUpProfilesAndPhoto()
        Dim dir As String = FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        ' The program works in its exe folder, which the data folder stands for here.
        mf.WorkingFolder = dir
        Environment.CurrentDirectory = dir
        NewProfile(mf, "Ana")
        Assert.Equal({"Scan: Attachments"}, Run(Sub() mf.btnScanPhotoSignin.PerformClick()))
        ShowPanel(mf, mf.pnlInsurance)
        mf.rtfInsurance.Text = "Plan 42"
        ShowPanel(mf, mf.pnlOptions)
        Dim bak As String = Directory.CreateDirectory(Path.Combine(dir, "bak")).FullName
        mf.txtBackup.Text = bak
        mf.chkBackupExit.Checked = True
        ' The backup finds the photo in the program's folder from wherever it was started.
        Environment.CurrentDirectory = bak
        Assert.Equal({"BRProgress: Backing up . . .", "MessageBoxForm: GalsaLia!™"}, Run(Sub() mf.btnBackupNow.PerformClick()))
        Environment.CurrentDirectory = dir
        ' Cancel, clicked as the next backup starts copying, leaves this one as it was. The click
        ' waits until the question whether to overwrite it is answered.
        Dim bakData As String = Path.Combine(bak, "data.db")
        File.SetLastWriteTime(bakData, New Date(2000, 1, 1))
        Run(Sub() mf.btnBackupNow.PerformClick(), Sub(f)
                                                      For Each p In Application.OpenForms.OfType(Of GalsaLia.BRProgress)().ToList()
                                                          p.BeginInvoke(New MethodInvoker(AddressOf p.Button1.PerformClick))
                                                      Next
                                                      f.DialogResult = DialogResult.Yes
                                                  End Sub)
        Assert.Equal(New Date(2000, 1, 1), File.GetLastWriteTime(bakData))

        ' The photo lost, a second profile, and Ana's notes changed and stored by leaving the panel.
        File.Delete(Path.Combine(dir, "UID1.png"))
        NewProfile(mf, "Bo")
        Assert.Empty(Run(Sub() mf.cbUserName.SelectedIndex = mf.cbUserName.Items.IndexOf("Ana")))
        ShowPanel(mf, mf.pnlInsurance)
        mf.rtfInsurance.Text = "Plan 7"
        ShowPanel(mf, mf.pnlOptions)

        mf.txtRestore.Text = bak
        ' BRProgress asks before it overwrites the data, then the restore is reported done.
        Assert.Equal({"BRProgress: Restoring . . .", "MessageBoxForm: GalsaLia!™", "MessageBoxForm: GalsaLia!™"}, Run(Sub() mf.btnRestoreNow.PerformClick()))
        Assert.Equal({"<New Profile>", "Ana"}, mf.cbUserName.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        Assert.Equal("Ana", mf.cbUserName.Text)
        Assert.Equal("Plan 42", mf.rtfInsurance.Text.Trim())
        ShowPanel(mf, mf.pnlName)
        Assert.True(mf.btnNoPhoto.Enabled) ' the photo is shown

        ' The restored options back up again on exit; answered No to overwriting, that backup is not
        ' reported complete.
        Assert.Equal({"BRProgress: Backing up . . .", "MessageBoxForm: GalsaLia!™"}, Run(Sub() mf.Close(), Sub(f) f.DialogResult = DialogResult.No))
        mf = StartMain()
        mf.WorkingFolder = dir
        File.Delete(Path.Combine(bak, "data.db"))
        Assert.Equal({"BRProgress: Backing up . . .", "MessageBoxForm: GalsaLia!™"}, Run(Sub() mf.Close()))
        Assert.True(File.Exists(Path.Combine(bak, "data.db")))
    End Sub

End Class
