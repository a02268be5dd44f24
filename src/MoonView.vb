' Runs a browser window that opens typed, dropped, chosen, favourite or searched addresses, and
' keeps a history list and a favourites list. Every navigation goes through godisp, which turns
' off the action buttons, pushes the address onto the newest-first history and sets navFlag.
' DocumentCompleted then turns the buttons back on, saves the page text to a work file and sets
' the window caption from the page title. Favourites live in favorittmb.txt in the startup
' directory; they are loaded into fvhr and fvcb at load time, and fvb_Click appends to them. The
' caption "The Moon View" marks a page without a title, and fvb_Click relies on that.
Imports System.IO
Imports System.Text
Imports System.Web
Public Class MoonView
    ''' <summary>
    ''' Set in godisp before navigating. DocumentCompleted does its work only while this is True,
    ''' and it is cleared only when navigation fails to start.
    ''' </summary>
    Dim navFlag As Boolean = False
    ''' <summary>
    ''' Number of favourites held in fvhr, which is also the index where the next one is stored.
    ''' </summary>
    Dim fvi As Integer
    ''' <summary>
    ''' Number of history entries in urlhr, with the newest at index 0.
    ''' </summary>
    Dim urli As Integer
    ''' <summary>
    ''' Directory that was current at load time; the favourites file and the file dialog are based
    ''' on it.
    ''' </summary>
    Dim curdir As String
    ''' <summary>
    ''' Both arrays have 10001 slots, indexed 0 to 10000.
    ''' </summary>
    Dim fvhr(10000) As String
    Dim urlhr(10000) As String

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim wrk As String = "moonviewworkdelok.txt"
        Dim titlepos As Integer
        Dim endtitlepos As Integer
        Dim length As Integer
        If navFlag Then
            ' The buttons are turned back on before the Try, so a failure while reading or
            ' decoding the page still leaves them usable.
            gob.Enabled = True
            ksb.Enabled = True
            fvb.Enabled = True
            fileb.Enabled = True
            scb.Enabled = True

            Try
                ' Upper bound of the array, so bytes holds exactly Length bytes.
                length = (WebBrowser1.DocumentStream.Length) - 1
                Dim bytes(length) As Byte
                WebBrowser1.DocumentStream.Read(bytes, 0, WebBrowser1.DocumentStream.Length)
                ' Decodes with the page's own declared encoding, so titles in non-ASCII charsets
                ' come out as readable text.
                Dim str As String = Encoding.GetEncoding(WebBrowser1.Document.Encoding).GetString(bytes)
                ' The path is relative, so the file lands in the current directory; Load deletes
                ' the same name at startup.
                Dim sw1 As New System.IO.StreamWriter(wrk)
                sw1.Write(str)
                sw1.Close()

                ' Only three spellings are tried; a mixed spelling such as <tItle> is not found
                ' and falls back to the default caption.
                titlepos = str.IndexOf("<title>")
                If titlepos = -1 Then titlepos = str.IndexOf("<TITLE>")
                If titlepos = -1 Then titlepos = str.IndexOf("<Title>")
                endtitlepos = str.IndexOf("</title>")
                If endtitlepos = -1 Then endtitlepos = str.IndexOf("</TITLE>")
                If endtitlepos = -1 Then endtitlepos = str.IndexOf("</Title>")
                If (titlepos <> -1) And (endtitlepos <> -1) Then
                    ' Mid is 1-based while IndexOf is 0-based, so titlepos + 8 points to the first
                    ' character after the 7-character "<title>". For example,
                    ' "<title>Moon</title>" gives titlepos 0 and endtitlepos 11, so Mid(str, 8, 4)
                    ' returns "Moon".
                    Me.Text = Mid(str, titlepos + 8, (endtitlepos - titlepos - 7))
                    If (Me.Text = "") Then
                        Me.Text = "The Moon View"
                    End If
                Else
                    Me.Text = "The Moon View"
                End If
            Catch ex As Exception
            End Try
        End If
        ' Cleared after every completed document, whether or not navFlag is set.
        fvcb.Text = ""
        kstb.Text = ""

    End Sub
    Private Sub MoonView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Only the first dropped file is used, and it fills the address box without navigating; Go
        ' or Enter must follow.
        Me.urlcb.Text = e.Data.GetData(DataFormats.FileDrop)(0)

    End Sub
    Private Sub MoonView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file drops are accepted; any other data keeps the default no-drop effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            e.Effect = DragDropEffects.Copy
        End If
    End Sub


    Private Sub MoonView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim s1 As Size

        s1.Width = Me.ClientSize.Width
        ' The browser keeps its top position and fills the rest of the client area.
        s1.Height = Me.ClientSize.Height - WebBrowser1.Location.Y
        WebBrowser1.Size = s1
    End Sub

    Private Sub gob_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gob.Click
        If (urlcb.Text = "") Or (urlcb.Text = "http://") Then

        Else
            godisp()

        End If
    End Sub

    Private Sub godisp()
        Dim urlk As Integer
        ' These buttons stay off until DocumentCompleted turns them back on, or until Navigate
        ' throws below.
        gob.Enabled = False
        ksb.Enabled = False
        fvb.Enabled = False
        fileb.Enabled = False
        scb.Enabled = False

        urlk = urli
        urlcb.Items.Clear()
        ' Shifts every entry up one slot, working from the end down so nothing is overwritten
        ' before it is copied; afterwards urlk is 0.
        While urlk >= 1
            urlhr(urlk) = urlhr(urlk - 1)
            urlk -= 1
        End While
        urlhr(0) = urlcb.Text
        urli += 1
        ' Rebuilds the dropdown newest first. For example, history B, A with urli 2, then adding
        ' C, gives urlhr C, B, A and urli 3. Repeated visits are added again each time.
        While urlk <= urli - 1
            urlcb.Items.Add(urlhr(urlk))
            urlk += 1
        End While
        Try
            navFlag = True
            ' The Uri constructor throws on text that is not an absolute address; absolute local
            ' paths from dropping or from the file dialog become file URIs.
            WebBrowser1.Navigate(New System.Uri(urlcb.Text))
        Catch
            ' Nothing loads on failure, so DocumentCompleted will not turn the buttons back on; it
            ' is done here instead.
            navFlag = False
            gob.Enabled = True
            ksb.Enabled = True
            fvb.Enabled = True
            fileb.Enabled = True
            scb.Enabled = True
            MessageBox.Show("表示できません", "エラー")
        End Try
        WebBrowser1.Focus()
    End Sub

    Private Sub MoonView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Computer.Audio.Stop()
        Dim fvfile As String
        Dim wrk As String
        Dim fvline As String
        Dim sw As StreamWriter
        curdir = System.IO.Directory.GetCurrentDirectory()
        fvfile = curdir & "\" & "favorittmb.txt"
        ' Creating an empty file ensures the reader below always has a file to open.
        If Not File.Exists(fvfile) Then
            'ファイルが存在しないときはファイルを作成する
            sw = File.CreateText(fvfile)
            sw.Close()
        End If

        wrk = "moonviewworkdelok.txt"
        ' The relative name resolves against the startup directory, so a work file left from a
        ' previous run is removed.
        If File.Exists(wrk) Then
            'ファイルが存在するときは削除する
            File.Delete(wrk)
        End If
        Array.Clear(fvhr, 0, 10000)
        Array.Clear(urlhr, 0, 10000)
        fvi = 0
        Dim sr As StreamReader
        sr = New StreamReader(fvfile)
        Do
            fvline = sr.ReadLine()
            ' Reading stops once fvi passes 9999, that is, after 10000 stored favourites.
            If (fvline Is Nothing) Or (fvi > 9999) Then Exit Do
            If (fvline = "") Or (fvline = "http://") Then

            Else
                fvhr(fvi) = fvline
                fvcb.Items.Add(fvline)
                fvi += 1
            End If
        Loop
        sr.Close()


        ' History starts empty, and the start page becomes its first entry through godisp.
        urli = 0
        urlcb.Text = "http://moonpage.example/yozora.html"
        godisp()

    End Sub


    Private Sub urlcb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles urlcb.SelectedIndexChanged
        ' Picking a history entry navigates at once, and godisp records it again as the newest
        ' entry.
        urlcb.Text = urlcb.SelectedItem
        godisp()
    End Sub

    Private Sub fvcb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fvcb.SelectedIndexChanged
        Dim pc() As String
        ' Each favourite is "title,url"; the title may hold commas, so the address is the text
        ' after the last comma.
        pc = fvcb.SelectedItem.split(",")
        urlcb.Text = pc(UBound(pc))
        godisp()
    End Sub

    Private Sub fvb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fvb.Click
        If (urlcb.Text = "") Or (urlcb.Text = "http://") Then

        Else
            Dim fvfile As String
            Dim sw As StreamWriter
            Dim fvline As String
            ' When the page had no title, the URL doubles as the title, so every line keeps the
            ' "title,url" form that fvcb_SelectedIndexChanged expects.
            If (Me.Text = "The Moon View") Or (Me.Text = "") Then
                fvline = urlcb.Text & "," & urlcb.Text
            Else
                fvline = Me.Text & "," & urlcb.Text
            End If
            ' The favourite is kept in three places at once: the list, the array and the file.
            ' Appending to the file makes the new line persist without rewriting the file.
            fvcb.Items.Add(fvline)
            fvhr(fvi) = fvline
            fvi += 1
            fvfile = curdir & "\" & "favorittmb.txt"
            sw = File.AppendText(fvfile)
            sw.WriteLine(fvline)
            sw.Close()

        End If
    End Sub

    Private Sub ksb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ksb.Click
        Dim search As String
        Dim encoded As String

        'ターゲットに検索文字列を設定
        search = kstb.Text
        ' The keyword is URL-encoded in the Shift-JIS that ie=SJIS declares, so spaces and symbols
        ' stay inside the q parameter. Empty text is still searched.
        encoded = HttpUtility.UrlEncode(search, Encoding.GetEncoding("shift_jis"))
        search = "http://www.google.com/search?q=" + encoded + "&hl=jp&ie=SJIS"
        urlcb.Text = search
        godisp()
    End Sub

    Private Sub fileb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fileb.Click

        ' The dialog opens in the startup directory.
        OpenFileDialog1.InitialDirectory = curdir & "\"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = _
            "ＨＴＭＬファイル(*.html)|*.html|ＨＴＭＬファイル(*.htm)|*.htm|すべてのファイル(*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        ' OpenFileDialog can change the process's current directory when the user browses.
        ' Restoring it keeps relative names such as the work file and moonview.exe resolving in
        ' the startup folder.
        Directory.SetCurrentDirectory(curdir)

    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' FileOk fires only when a file is accepted, before ShowDialog returns, so cancelling
        ' navigates nowhere.
        urlcb.Text = OpenFileDialog1.FileName
        godisp()

    End Sub

    Private Sub scb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scb.Click
        ' Modal, so the main window waits until this form closes.
        Dim childForm As New Source
        childForm.ShowDialog()

    End Sub

    Private Sub urlcb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles urlcb.KeyPress
        'Enterキーが押されたか調べる
        If e.KeyChar = ChrW(Keys.Return) Then
            'Enterキーをすねる
            e.Handled = True
            godisp()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim childForm As New Help
        childForm.ShowDialog()

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

        ' Each site button puts a fixed address in the box and goes through godisp, so it enters
        ' history just like a typed address.
        urlcb.Text = "http://yahoo.co.jp/"
        godisp()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        urlcb.Text = "http://www.google.co.jp/"
        godisp()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        urlcb.Text = "https://www.facebook.com/"
        godisp()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        urlcb.Text = "https://twitter.com/"
        godisp()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        urlcb.Text = "https://www.ameba.jp/"
        godisp()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        urlcb.Text = "http://www.excite.co.jp/world/"
        godisp()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        urlcb.Text = "http://jp.msn.com/"
        godisp()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' Modal; this handler does not reload fvcb or fvhr after the form closes.
        Dim childForm As New FavoritEdit
        childForm.ShowDialog()

    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click

        Dim p As New System.Diagnostics.Process()
        ' The name has no folder, so where it is found depends on the current directory that
        ' fileb_Click restores.
        p.StartInfo.FileName = "moonview.exe"

        ' The process is not waited on and runs independently.
        p.Start()
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click

        urlcb.Text = "http://www.youtube.com/?gl=JP&hl=ja"
        godisp()
    End Sub

    Private Sub kstb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles kstb.KeyPress
        'Enterキーが押されたか調べる
        If e.KeyChar = ChrW(Keys.Return) Then
            'Enterキーをすねる
            e.Handled = True
            Dim search As String
            Dim encoded As String
            'ターゲットに検索文字列を設定
            search = kstb.Text
            ' Uses the same encoding and query as ksb_Click, so the two should be changed
            ' together.
            encoded = HttpUtility.UrlEncode(search, Encoding.GetEncoding("shift_jis"))
            search = "http://www.google.com/search?q=" + encoded + "&hl=jp&ie=SJIS"
            urlcb.Text = search
            godisp()
        End If
    End Sub
End Class
