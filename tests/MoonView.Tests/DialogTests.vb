<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DialogTests
    Inherits BrowserTest

    <Fact>
    Public Sub StartReadsFavouritesDeletesStaleSourceAndRequestsHomePage()
        ' The blank line and the bare scheme are there to be dropped when favourites are read at
        ' start-up.
        File.WriteAllLines("favorittmb.txt", {"Moon,http://moon.example/", "", "http://", "Sun,http://sun.example/"})
        File.WriteAllText("moonviewworkdelok.txt", "stale")
        ' Open(False) checks start-up before the home page finishes: the stale source is already
        ' gone and the history holds only the home address.
        Dim view As MoonView = Open(False)
        Assert.False(File.Exists("moonviewworkdelok.txt"))
        Assert.Equal({"Moon,http://moon.example/", "Sun,http://sun.example/"}, view.fvcb.Items.Cast(Of String)())
        Assert.Equal({"http://moonpage.example/yozora.html"}, view.urlcb.Items.Cast(Of String)())
        WaitLoad(view)

        File.Delete("favorittmb.txt")
        ' With no favourites file present, start-up creates it empty.
        Open()
        Assert.Equal("", File.ReadAllText("favorittmb.txt"))
    End Sub

    <Fact>
    Public Sub SourceShowsTheSavedPageSource()
        Dim view As MoonView = Open()
        ' Written after the home page has loaded, so the dialog must show this text instead of
        ' that page's source.
        File.WriteAllText("moonviewworkdelok.txt", "<html><title>月</title>月の見える丘</html>")
        Dim shown As String = Nothing
        OnDialog(Sub(d) shown = CType(d, Source).TextBox1.Text)
        view.scb.PerformClick()
        Assert.Equal("<html><title>月</title>月の見える丘</html>", shown)

        File.Delete("moonviewworkdelok.txt")
        ' With the file gone, Source_Load skips the read and the box keeps its empty starting
        ' text.
        OnDialog(Sub(d) shown = CType(d, Source).TextBox1.Text)
        view.scb.PerformClick()
        Assert.Equal("", shown)
    End Sub

    <Fact>
    Public Sub HelpNamesEveryToolbarButton()
        Dim view As MoonView = Open()
        Dim shown As String = Nothing
        OnDialog(Sub(d) shown = CType(d, Help).TextBox1.Text)
        view.ToolStripButton1.PerformClick()
        ' Each toolbar button's Text must appear somewhere in the help text.
        For Each button As ToolStripButton In view.ToolStrip1.Items.OfType(Of ToolStripButton)()
            Assert.Contains(button.Text, shown)
        Next
    End Sub

    <Fact>
    Public Sub FavoritEditSavesTheFavourites()
        File.WriteAllLines("favorittmb.txt", {"Moon,http://moon.example/", "Sun,http://sun.example/"})
        Dim view As MoonView = Open()
        Dim shown As String = Nothing
        OnDialog(Sub(d)
                     Dim edit As FavoritEdit = CType(d, FavoritEdit)
                     shown = edit.TextBox1.Text
                     edit.TextBox1.Text = shown.Replace("Sun,http://sun.example/", "Star,http://star.example/")
                     edit.Button1.PerformClick()
                 End Sub)
        ' OnDialog edits the text and presses Button1, which saves the text and closes the dialog.
        view.ToolStripButton9.PerformClick()
        Assert.Contains("Moon,http://moon.example/", shown)
        Assert.Contains("Sun,http://sun.example/", shown)
        Assert.Contains("Star,http://star.example/", File.ReadAllText("favorittmb.txt"))
        ' A fresh window reads the saved file, so the edit reaches its favourites list.
        Assert.Contains("Star,http://star.example/", Open().fvcb.Items.Cast(Of String)())
    End Sub
End Class
