' Shared by the tests: a data folder of their own, and answers for the modal windows that the
' program's jobs open while a test drives them.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestEnv

    ''' <summary>
    ''' Points the Jet stand-in at a new empty folder, so the next connection makes data.db there
    ''' anew from data.sql.
    ''' </summary>
    Public Function FreshData() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galsalia-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' The program's own OleDb classes share their names with System.Data's, so the test reaches
        ' them through the program's assembly.
        GetType(GalsaLia.SysDB).Assembly.GetType("System.Data.OleDb.OleDbConnection").GetProperty("DataFolder").SetValue(Nothing, dir)
        Return dir
    End Function

    ''' <summary>
    ''' Runs act; each modal window that opens meanwhile is handed once to answer, which fills it
    ''' in and closes it. Returns the windows seen, in the order they opened.
    ''' </summary>
    Public Function Answering(ByVal answer As Action(Of Form), ByVal act As Action) As List(Of Form)
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso Not seen.Contains(f) Then
                                       seen.Add(f)
                                       ' Answered from the window's queue, not inside this tick, so
                                       ' that the timer goes on ticking for a window the answer opens.
                                       f.BeginInvoke(answer, f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Closes whatever modal window opens, as Cancel would.</summary>
    Public Function Dismissing(ByVal act As Action) As List(Of Form)
        Return Answering(Sub(f) f.DialogResult = DialogResult.Cancel, act)
    End Function

    ''' <summary>
    ''' Creates the main window with these command-line arguments, as Main does, and shows it; fails
    ''' if loading opens any window (an ErrorForm, say).
    ''' </summary>
    Public Function StartMain(ByVal ParamArray args() As String) As GalsaLia.MainForm
        Dim mf As GalsaLia.MainForm = Nothing
        Dim seen As List(Of Form) = Dismissing(Sub()
                                                   mf = New GalsaLia.MainForm(args)
                                                   mf.Show()
                                                   Pump()
                                               End Sub)
        Assert.Empty(seen.Select(Function(f) f.GetType().Name & ": " & f.Text))
        Return mf
    End Function

    ''' <summary>
    ''' Makes a profile through the sign-in panel's &lt;New Profile&gt; entry, as a user does, and
    ''' leaves it selected; fails if any other window opens.
    ''' </summary>
    Public Sub NewProfile(ByVal mf As GalsaLia.MainForm, ByVal name As String)
        Dim seen As List(Of Form) = Answering(
            Sub(f)
                Dim uf As GalsaLia.UserForm = TryCast(f, GalsaLia.UserForm)
                If uf Is Nothing Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    uf.TextBox1.Text = name
                    uf.Button1.PerformClick()
                End If
            End Sub,
            Sub() mf.cbUserName.SelectedIndex = mf.cbUserName.Items.IndexOf("<New Profile>"))
        Assert.Equal({"UserForm"}, seen.Select(Function(f) f.GetType().Name).ToArray())
        Assert.Equal(name, mf.cbUserName.Text)
    End Sub

    ''' <summary>Calls a private method of the program's, as its own events would.</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Reads a private field of the program's.</summary>
    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target)
    End Function

    ''' <summary>The values of one column (named v) of the rows sql selects.</summary>
    Public Function Stored(ByVal sql As String) As String()
        Dim db As New GalsaLia.SysDB
        Dim r As Object = db.GetReader(sql)
        Dim rows As New List(Of String)
        While r.Read()
            rows.Add(r("v").ToString())
        End While
        r.Close()
        db.CloseConnection()
        Return rows.ToArray()
    End Function

    ''' <summary>Adds a food with its calories through the Diet panel's Add dialog, as a user does.</summary>
    Public Sub AddFood(ByVal mf As GalsaLia.MainForm, ByVal food As String, ByVal calories As String)
        Answering(Sub(f)
                      Dim af As GalsaLia.AddFoodItem = f
                      af.ComboBox1.Text = food
                      af.TextBox2.Text = calories
                      af.Button1.PerformClick()
                  End Sub, Sub() mf.btnAddFoodItem.PerformClick())
    End Sub

    ''' <summary>Runs act with the thread's culture set to name, as on a machine set up that way.</summary>
    Public Sub InCulture(ByVal name As String, ByVal act As Action)
        Dim was As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
        Try
            act()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = was
        End Try
    End Sub

    ''' <summary>Lets the window's queued events run.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

End Module
