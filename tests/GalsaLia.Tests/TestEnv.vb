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
        System.Data.OleDb.OleDbConnection.DataFolder = dir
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
                                       answer(f)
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

    ''' <summary>Lets the window's queued events run.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

End Module
