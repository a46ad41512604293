' The report printed from the Print panel, whose notes go through the rich edit's FormatRange.
Public Class PrintTests

    ''' <summary>True when some pixel of the rows from top to bottom is dark: text was drawn there.</summary>
    Private Shared Function Inked(ByVal page As Bitmap, ByVal top As Integer, ByVal bottom As Integer) As Boolean
        For y As Integer = top To bottom
            For x As Integer = 100 To 749
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Drives the document's own BeginPrint and PrintPage handlers (named handler_...) on bitmaps
    ''' until no more pages are asked for, at most 40, and fails if any window opens meanwhile.
    ''' Each page's bitmap goes to page with the call that draws it. Returns the pages drawn.
    ''' </summary>
    Private Shared Function PrintAll(ByVal mf As GalsaLia.MainForm, ByVal doc As System.Drawing.Printing.PrintDocument, ByVal handler As String, Optional ByVal page As Action(Of Bitmap, Action) = Nothing) As Integer
        Dim pages As Integer = 0
        Dim seen As List(Of Form) = Dismissing(
            Sub()
                CallPrivate(mf, handler & "_BeginPrint", doc, New System.Drawing.Printing.PrintEventArgs())
                Dim more As Boolean = True
                Do While more AndAlso pages < 40
                    Using b As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(b)
                        g.Clear(Color.White)
                        Dim args As New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                        Dim draw As Action = Sub() CallPrivate(mf, handler & "_PrintPage", doc, args)
                        If page Is Nothing Then draw() Else page(b, draw)
                        more = args.HasMorePages
                        pages += 1
                    End Using
                Loop
            End Sub)
        Assert.Empty(seen.Select(Function(f) f.GetType().Name))
        Return pages
    End Function

    ''' <summary>
    ''' Every section ticked: the program's own page handlers, driven on bitmaps, end within a few
    ''' pages, and the insurance notes are drawn below the section's heading.
    ''' </summary>
    <Fact>
    Public Sub ReportEndsAndCarriesTheNotes()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        ' The personal and contact sections print what these panels saved.
        CallPrivate(mf, "ShowPanel", mf.pnlName)
        CallPrivate(mf, "ShowPanel", mf.pnlContacts)
        CallPrivate(mf, "ShowPanel", mf.pnlInsurance)
        mf.rtfInsurance.Text = "Member 4471 of the Blue Plan"
        CallPrivate(mf, "ShowPanel", mf.pnlPrint)

        Dim notesInked As Boolean = False
        Dim pages As Integer = PrintAll(mf, mf.PrintDoc, "PrintDoc",
            Sub(b, draw)
                Dim sections As ArrayList = GetField(mf, "prnarraylist")
                Dim pos As Integer = GetField(mf, "printpos")
                Dim insurance As Boolean = Not GetField(mf, "printcover") AndAlso pos < sections.Count AndAlso CInt(sections(pos)) = 1
                draw()
                ' The heading takes 68 units from the top margin; the notes start below it.
                If insurance Then notesInked = notesInked OrElse Inked(b, 168, 230)
            End Sub)
        Assert.InRange(pages, 2, 20)
        Assert.True(notesInked)
        Dismissing(Sub() mf.Close())
    End Sub

    ''' <summary>The day's diet prints after its cover, food names as they were typed, braces too.</summary>
    <Fact>
    Public Sub DailyDietPrintsTheFoodsAsTyped()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        NewProfile(mf, "Ana")
        CallPrivate(mf, "ShowPanel", mf.pnlDiet)
        AddFood(mf, "Salad {light}", "95")
        mf.PrintTodayDoc.DocumentName = "GalsaLia Daily Diet"
        Assert.Equal(2, PrintAll(mf, mf.PrintTodayDoc, "PrintTodayDoc"))
        Assert.Contains("Salad {light} : 95", mf.rtfPrinter.Text)
        Dismissing(Sub() mf.Close())
    End Sub

End Class
