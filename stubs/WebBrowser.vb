' Stand-in for the browser engine that Mono lacks here: it loads a page and raises
' DocumentCompleted, and shows the page's text unrendered. Compiled in only off Windows.
Namespace Global.System.Windows.Forms
    Public Class WebBrowser
        Inherits Control

        Public Class WebDocument
            Public Encoding As String
        End Class

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler
        Public ReadOnly Document As New WebDocument
        Dim page() As Byte
        Dim view As New TextBox

        Public Sub New()
            view.Multiline = True
            view.ReadOnly = True
            view.ScrollBars = ScrollBars.Both
            view.Dock = DockStyle.Fill
            Controls.Add(view)
        End Sub

        Public ReadOnly Property DocumentStream() As Stream
            Get
                If page Is Nothing Then Return Nothing
                Return New MemoryStream(page, False)
            End Get
        End Property

        Public Sub Navigate(ByVal url As Uri)
            Dim charset As Match = Match.Empty
            Try
                Using client As New System.Net.WebClient
                    ' Downloads synchronously on the calling thread, unlike the real control,
                    ' whose Navigate returns at once and loads in the background; only
                    ' DocumentCompleted is deferred here, through BeginInvoke.
                    page = client.DownloadData(url)
                    charset = Regex.Match("" & client.ResponseHeaders("Content-Type"), "charset=[""']?([\w.:-]+)", RegexOptions.IgnoreCase)
                End Using
            Catch ex As Exception
                page = Encoding.UTF8.GetBytes(ex.Message)
            End Try
            If Not charset.Success Then
                charset = Regex.Match(Encoding.ASCII.GetString(page), "<meta[^>]*charset=[""']?([\w.:-]+)", RegexOptions.IgnoreCase)
            End If
            Document.Encoding = If(charset.Success, charset.Groups(1).Value, "utf-8")
            view.Text = Encoding.GetEncoding(Document.Encoding).GetString(page)
            BeginInvoke(New MethodInvoker(Sub() RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(url))))
        End Sub
    End Class
End Namespace
