' Each test runs in a temporary current directory, where the program keeps its files.
Public MustInherit Class BrowserTest
    Implements IDisposable

    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly home As String = Directory.GetCurrentDirectory()
    Private ReadOnly forms As New List(Of Form)
    Private ReadOnly listeners As New List(Of HttpListener)

    Protected Sub New()
        Directory.CreateDirectory(Dir)
        Directory.SetCurrentDirectory(Dir)
    End Sub

    ' Shows a new main window and, unless told not to, waits for its home page.
    Protected Function Open(Optional ByVal loaded As Boolean = True) As MoonView
        Dim view As New MoonView
        forms.Add(view)
        view.Show()
        If loaded Then WaitLoad(view)
        Return view
    End Function

    Protected Shared Sub WaitLoad(ByVal view As MoonView)
        Dim limit As Date = Date.Now.AddSeconds(20)
        Do
            Application.DoEvents()
        Loop Until view.gob.Enabled OrElse Date.Now > limit
        Application.DoEvents()
    End Sub

    Protected Shared Sub Go(ByVal view As MoonView, ByVal address As String)
        view.urlcb.Text = address
        view.gob.PerformClick()
        WaitLoad(view)
    End Sub

    ' Raises a protected event method, as the toolkit does for a key or a drop.
    Protected Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    ' Runs act on the next modal dialog once it is shown, then closes it.
    Protected Shared Sub OnDialog(ByVal act As Action(Of Form))
        Dim handler As EventHandler = Nothing
        handler = Sub(s, e)
                      Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                      If dialog Is Nothing Then Return
                      RemoveHandler Application.Idle, handler
                      act(dialog)
                      If Not dialog.IsDisposed Then dialog.Close()
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    Protected Function PageFile(ByVal name As String, ByVal html As String) As String
        Dim file As String = Path.Combine(Dir, name)
        System.IO.File.WriteAllText(file, html)
        Return file
    End Function

    ' Serves body at the returned address from 127.0.0.1 until the test ends.
    Protected Function Serve(ByVal body As Byte(), ByVal contentType As String) As String
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim address As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Dim listener As New HttpListener
        listener.Prefixes.Add(address)
        listener.Start()
        listeners.Add(listener)
        Task.Run(Sub()
                     Do
                         Dim context As HttpListenerContext = listener.GetContext()
                         context.Response.ContentType = contentType
                         context.Response.OutputStream.Write(body, 0, body.Length)
                         context.Response.Close()
                     Loop
                 End Sub)
        Return address & "page.html"
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In forms
            f.Dispose()
        Next
        For Each listener As HttpListener In listeners
            listener.Close()
        Next
        Directory.SetCurrentDirectory(home)
        Directory.Delete(Dir, True)
    End Sub
End Class
