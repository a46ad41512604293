' The forms' embedded resources (icons, pictures, image lists) and the navigation pane's icons.
Public Class ResourceTests

    <Fact>
    Public Sub EveryFormThatReadsResourcesOpens()
        FreshData()
        Dim asm As Assembly = GetType(GalsaLia.MainForm).Assembly
        ' A form counts only if the assembly embeds a resource named "GalsaLia." plus its type
        ' name plus ".resources"; forms without one are skipped.
        Dim forms As Type() = asm.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso
            asm.GetManifestResourceInfo("GalsaLia." & t.Name & ".resources") IsNot Nothing).ToArray()
        ' The minimum of 39 keeps an empty selection from passing the loop without testing
        ' anything.
        Assert.True(forms.Length >= 39, forms.Length & " forms")
        For Each t As Type In forms
            ' The constructor runs the designer's InitializeComponent, which reads the resources.
            Dim ctor As ConstructorInfo = t.GetConstructors().OrderBy(Function(c) c.GetParameters().Length).First()
            ' The constructor with the fewest parameters is given "" for strings, empty arrays,
            ' default values for value types and Nothing otherwise; for example, a (String,
            ' Integer) constructor gets ("", 0).
            Dim args As Object() = ctor.GetParameters().Select(Function(p) If(p.ParameterType Is GetType(String), "",
                If(p.ParameterType.IsArray, Array.CreateInstance(p.ParameterType.GetElementType(), 0),
                If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing)))).ToArray()
            Dim f As Form = Nothing
            Dim seen As List(Of Form) = Dismissing(Sub() f = ctor.Invoke(args))
            Assert.Empty(seen.Select(Function(w) t.Name & " opened " & w.GetType().Name))
            Assert.NotNull(f.Icon)
            ' Each toolbar button's picture comes from its list by index.
            For Each tb As ToolBar In AllControls(f).OfType(Of ToolBar)()
                For Each b As ToolBarButton In tb.Buttons
                    ' A ToolBarButton index of -1, meaning no picture, also passes this check.
                    Assert.True(b.ImageIndex < tb.ImageList.Images.Count, t.Name & "." & tb.Name & " image " & b.ImageIndex)
                Next
            Next
            ' The forms are never shown, so each is disposed here.
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub NavigationPaneDrawsTheIconOfEveryEntry()
        FreshData()
        Dim mf As GalsaLia.MainForm = StartMain()
        Assert.True(mf.ImageList1.Images.Count >= 23)
        ' containercolor is the colour the pane's background is painted in, and any pixel still in
        ' that colour counts as undrawn.
        Dim behind As Integer = CType(GetField(mf, "containercolor"), Color).ToArgb()
        ' The icons are drawn at fixed points, down to y 664, whatever size the font scales the box to.
        Using bmp As New Bitmap(mf.PictureBox1.Width, Math.Max(mf.PictureBox1.Height, 680)), g As Graphics = Graphics.FromImage(bmp)
            ' The Paint handler is called directly with a Graphics on the bitmap, so the drawn
            ' pixels can be read back.
            CallPrivate(mf, "PictureBox1_Paint", mf.PictureBox1, New PaintEventArgs(g, mf.PictureBox1.ClientRectangle))
            ' The entries sit 24 pixels apart in groups, with gaps after 188, 404 and 548; each is
            ' sampled at x 28, y + 8 (for example 44 gives 52).
            For Each y As Integer In {44, 68, 92, 116, 140, 164, 188, 260, 284, 308, 332, 356, 380, 404, 476, 500, 524, 548, 624, 648}
                Assert.NotEqual(behind, bmp.GetPixel(28, y + 8).ToArgb())
            Next
        End Using
        mf.Close()
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Each child comes before its own descendants, so every nested toolbar is reached.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

End Class
