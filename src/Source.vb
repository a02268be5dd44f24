Public Class Source

    Private Sub Source_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The page source that MoonView saved after the last load; none before the first page.
        If File.Exists("moonviewworkdelok.txt") Then
            TextBox1.Text = File.ReadAllText("moonviewworkdelok.txt")
        End If
    End Sub
End Class
