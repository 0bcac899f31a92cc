Public Class Form7
    ' Find/Replace for the editing window.  Each click finds or replaces the next match from Form1.StartSearch on.

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.Finding = 1
        Form1.Replacing = 0
        Form1.SearchText(TextBox1.Text, TextBox2.Text, Form1.StartSearch, , True, CheckBox1.Checked)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Finding = 0
        Form1.Replacing = 1
        Form1.SearchText(TextBox1.Text, TextBox2.Text, Form1.StartSearch, , True, CheckBox1.Checked)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' A new search target is searched for from the beginning of the Event.
        Form1.StartSearch = 0
    End Sub

End Class
