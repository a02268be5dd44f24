''' <summary>
''' Lets the favourites file be edited as raw text: loading shows favorittmb.txt whole, and Button1
''' overwrites the file with the box's contents and closes.
''' </summary>
Public Class FavoritEdit

    Private Sub FavoritEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = File.ReadAllText("favorittmb.txt")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        File.WriteAllText("favorittmb.txt", TextBox1.Text)
        Me.Close()
    End Sub
End Class
