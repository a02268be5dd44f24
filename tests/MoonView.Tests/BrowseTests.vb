''' <summary>
''' Drives a shown MoonView through its own controls and checks what each load leaves behind: the
''' caption, the source saved to moonviewworkdelok.txt, the urlcb history and the favourites file.
''' The BrowserTest helpers set an address, click a button or raise a protected handler by
''' reflection. They then pump messages until gob is enabled again, so each check after WaitLoad
''' sees either a finished load or the 20 second timeout. Pages come from files in the per-test
''' directory or from a loopback HttpListener, apart from the fixed site and search addresses.
''' </summary>
Public Class BrowseTests
    Inherits BrowserTest

    ''' <summary>
    ''' State that every finished load must leave: the caption from the page title, saved source
    ''' equal to the page text, all five buttons enabled again, and the keyword and favourites boxes
    ''' emptied.
    ''' </summary>
    Private Shared Sub AssertLoaded(ByVal view As MoonView, ByVal title As String, ByVal source As String)
        Assert.Equal(title, view.Text)
        Assert.Equal(source, File.ReadAllText("moonviewworkdelok.txt"))
        Assert.True(view.gob.Enabled AndAlso view.ksb.Enabled AndAlso view.fvb.Enabled AndAlso view.fileb.Enabled AndAlso view.scb.Enabled)
        Assert.Equal("", view.kstb.Text)
        Assert.Equal("", view.fvcb.Text)
    End Sub

    <Fact>
    Public Sub GoAndEnterLoadThePageAndItsTitle()
        Dim view As MoonView = Open()
        ' Filled in beforehand so that AssertLoaded proves a load clears the keyword box.
        view.kstb.Text = "moon"
        Go(view, PageFile("a.html", "<html><title>Moon</title>月</html>"))
        AssertLoaded(view, "Moon", "<html><title>Moon</title>月</html>")

        ' Served from loopback with the charset only in the Content-Type header, not in the
        ' markup.
        view.urlcb.Text = Serve(Encoding.UTF8.GetBytes("<title>Sun</title>日"), "text/html; charset=utf-8")
        ' Enter in the address box starts a load as gob does; OnKeyPress is protected, so Raise
        ' calls it to fire KeyPress as typing would.
        Raise(view.urlcb, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
        WaitLoad(view)
        AssertLoaded(view, "Sun", "<title>Sun</title>日")
    End Sub

    <Fact>
    Public Sub TitleRules()
        Dim view As MoonView = Open()
        Go(view, PageFile("upper.html", "<TITLE>Upper</TITLE>"))
        Assert.Equal("Upper", view.Text)
        Go(view, PageFile("none.html", "<p>none</p>"))
        Assert.Equal("The Moon View", view.Text)
        ' Loads a titled page first, so the next check shows that an empty title resets the
        ' caption rather than leaving the previous one.
        Go(view, PageFile("upper.html", "<TITLE>Upper</TITLE>"))
        Go(view, PageFile("empty.html", "<title></title>"))
        Assert.Equal("The Moon View", view.Text)

        Dim sjis As String = Path.Combine(Dir, "sjis.html")
        ' Shift_JIS bytes with the charset named only in a meta tag, since a local file has no
        ' Content-Type header to give it.
        File.WriteAllBytes(sjis, Encoding.GetEncoding("shift_jis").GetBytes("<meta http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS""><title>月の見える丘</title>"))
        Go(view, sjis)
        Assert.Equal("月の見える丘", view.Text)
        ' ReadAllText decodes the saved file as UTF-8 here, so the title is found only if the
        ' source was converted from Shift_JIS rather than copied as raw bytes.
        Assert.Contains("月の見える丘", File.ReadAllText("moonviewworkdelok.txt"))
    End Sub

    <Fact>
    Public Sub GoErrors()
        Dim view As MoonView = Open()
        ' Neither an empty address nor a bare scheme may reach the history, which keeps only the
        ' home page entry added at start-up.
        For Each address As String In {"", "http://"}
            view.urlcb.Text = address
            view.gob.PerformClick()
            Assert.Equal(1, view.urlcb.Items.Count)
        Next

        Dim caption As String = Nothing
        OnDialog(Sub(d) caption = d.Text)
        ' A bare word is not a loadable address; the expected error dialog is captioned エラー,
        ' Japanese for error, and OnDialog closes it.
        Go(view, "moon")
        Assert.Equal("エラー", caption)
        Assert.True(view.gob.Enabled AndAlso view.scb.Enabled)

        Go(view, Path.Combine(Dir, "missing.html"))
        Assert.True(view.gob.Enabled AndAlso view.scb.Enabled)
    End Sub

    <Fact>
    Public Sub HistoryIsNewestFirstAndPickingLoads()
        Dim view As MoonView = Open()
        Dim older As String = PageFile("older.html", "<title>Older</title>")
        Dim newer As String = PageFile("newer.html", "<title>Newer</title>")
        Go(view, older)
        Go(view, newer)
        Assert.Equal({newer, older, "http://moonpage.example/yozora.html"}, view.urlcb.Items.Cast(Of String)())
        view.urlcb.SelectedIndex = 1
        WaitLoad(view)
        Assert.Equal("Older", view.Text)
    End Sub

    <Fact>
    Public Sub FavouritesAreAddedAndOpened()
        Dim view As MoonView = Open()
        Dim titled As String = PageFile("titled.html", "<title>Moon, full</title>")
        Dim untitled As String = PageFile("untitled.html", "<p>moon</p>")
        Go(view, titled)
        view.fvb.PerformClick()
        Go(view, untitled)
        view.fvb.PerformClick()
        ' Each line is title, comma, address; a page without a title uses its address as its
        ' title.
        Assert.Equal({"Moon, full," & titled, untitled & "," & untitled}, File.ReadAllLines("favorittmb.txt"))
        Assert.Equal({"Moon, full," & titled, untitled & "," & untitled}, view.fvcb.Items.Cast(Of String)())

        view.fvcb.SelectedIndex = 0
        WaitLoad(view)
        ' Even with a comma inside the title, picking the entry puts only the address at the head
        ' of the history.
        Assert.Equal(titled, view.urlcb.Items(0))
        Assert.Equal("Moon, full", view.Text)
    End Sub

    <Fact>
    Public Sub SearchLoadsTheEncodedKeyword()
        Dim view As MoonView = Open()
        ' The keyword is sent in the Shift-JIS that ie=SJIS declares.
        view.kstb.Text = "月 phase"
        view.ksb.PerformClick()
        WaitLoad(view)
        ' 月 becomes its two Shift_JIS bytes in lowercase percent form, and the space becomes +.
        Assert.Equal("http://www.google.com/search?q=%8c%8e+phase&hl=jp&ie=SJIS", view.urlcb.Items(0))

        view.kstb.Text = "月 phase"
        Raise(view.kstb, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
        WaitLoad(view)
        Assert.Equal("http://www.google.com/search?q=%8c%8e+phase&hl=jp&ie=SJIS", view.urlcb.Items(0))
        ' Repeating a search adds a second identical entry rather than moving the first one.
        Assert.Equal("http://www.google.com/search?q=%8c%8e+phase&hl=jp&ie=SJIS", view.urlcb.Items(1))
    End Sub

    <Fact>
    Public Sub FileDialogLoadsTheChosenFile()
        Dim view As MoonView = Open()
        Dim page As String = PageFile("chosen.html", "<title>Chosen</title>")
        ' The dialog is modal, so the choice is made from the Idle handler: set the path, then
        ' raise FileOk as the OK button would.
        OnDialog(Sub(d)
                     view.OpenFileDialog1.FileName = page
                     Raise(view.OpenFileDialog1, "OnFileOk", New ComponentModel.CancelEventArgs())
                 End Sub)
        view.fileb.PerformClick()
        WaitLoad(view)
        Assert.Equal("Chosen", view.Text)
        ' The program keeps its files in the current directory, and an open-file dialog may move
        ' that directory to the chosen file's folder.
        Assert.Equal(Dir, Directory.GetCurrentDirectory())
    End Sub

    <Fact>
    Public Sub DroppedFileGoesToTheAddressBox()
        Dim view As MoonView = Open()
        Dim data As New DataObject(DataFormats.FileDrop, New String() {"/tmp/moon.html"})
        Raise(view, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("/tmp/moon.html", view.urlcb.Text)
    End Sub

    <Fact>
    Public Sub NewStartsAnotherWindow()
        ' Copies the program's assembly in as moonview.exe, so the new-window button has a program
        ' to start from the current directory.
        File.Copy(GetType(MoonView).Assembly.Location, Path.Combine(Dir, "moonview.exe"))
        Dim view As MoonView = Open()
        File.Delete("moonviewworkdelok.txt")
        Dim before As Integer() = Process.GetProcesses().Select(Function(p) p.Id).ToArray()
        view.ToolStripButton10.PerformClick()
        Dim started As Process() = Process.GetProcesses().Where(Function(p) Not before.Contains(p.Id)).ToArray()
        ' The new window saves its home page's source in this directory.
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do Until File.Exists("moonviewworkdelok.txt") OrElse Date.Now > limit
            Threading.Thread.Sleep(100)
        Loop
        ' Killed before the assertion, so a failed check still leaves no stray window behind.
        For Each p As Process In started
            p.Kill()
            p.WaitForExit()
        Next
        Assert.True(File.Exists("moonviewworkdelok.txt"))
    End Sub

    <Fact>
    Public Sub SiteButtonsLoadTheirSites()
        Dim view As MoonView = Open()
        Dim sites As New Dictionary(Of ToolStripButton, String) From {
            {view.ToolStripButton4, "http://yahoo.co.jp/"}, {view.ToolStripButton3, "http://www.google.co.jp/"},
            {view.ToolStripButton8, "http://jp.msn.com/"}, {view.ToolStripButton2, "https://www.facebook.com/"},
            {view.ToolStripButton5, "https://twitter.com/"}, {view.ToolStripButton6, "https://www.ameba.jp/"},
            {view.ToolStripButton7, "http://www.excite.co.jp/world/"}, {view.ToolStripButton11, "http://www.youtube.com/?gl=JP&hl=ja"}}
        For Each site As KeyValuePair(Of ToolStripButton, String) In sites
            site.Key.PerformClick()
            WaitLoad(view)
            ' Only the head of the history is checked, so the result does not depend on what each
            ' site returns.
            Assert.Equal(site.Value, view.urlcb.Items(0))
        Next
    End Sub

    <Fact>
    Public Sub ResizeFillsTheClientAreaBelowTheToolbar()
        Dim view As MoonView = Open()
        view.Size = New Drawing.Size(640, 480)
        Application.DoEvents()
        Assert.True(view.WebBrowser1.Top >= view.ToolStrip1.Bottom)
        Assert.Equal(view.ClientSize.Width, view.WebBrowser1.Width)
        Assert.Equal(view.ClientSize.Height, view.WebBrowser1.Bottom)
    End Sub
End Class
