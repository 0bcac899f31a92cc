Public Class Form5
    ' Asks how Compile Event should compile.  With the check box ticked, the choice is kept and Compile Event stops asking for this session.

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Keep(0)
        ' Compile_Single_Event closes this form itself.
        Form1.Compile_Single_Event()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Keep(1)
        Form1.Compile_Directory()
    End Sub

    Private Sub Keep(ByVal Choice As Integer)
        If CheckBox1.Checked Then
            Form1.Stop_Asking_Me_How_To_Compile_My_Shit = 1
            Form1.This_Is_How_I_Want_My_Shit_Compiled_Bro = Choice
        End If
    End Sub

End Class
