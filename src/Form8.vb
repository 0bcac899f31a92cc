Public Class Form8
    ' Shows the README text file beside the program, the one file whose name ends in " README.txt".

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Readme As New System.IO.StreamReader(System.IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory(), "* README.txt")(0))
        TextBox1.Text = Readme.ReadToEnd
        Readme.Close()
    End Sub

End Class
