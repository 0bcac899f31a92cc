Public Class Form5
    ' Asks how Compile Event should compile.  With the check box ticked, the choice is kept and Compile Event stops asking for this session.

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If CheckBox1.Checked Then
            Form1.Stop_Asking_Me_How_To_Compile_My_Shit = 1
            Form1.This_Is_How_I_Want_My_Shit_Compiled_Bro = 0
        End If
        ' Compile_Single_Event closes this form itself.
        Form1.Compile_Single_Event()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If CheckBox1.Checked Then
            Form1.Stop_Asking_Me_How_To_Compile_My_Shit = 1
            Form1.This_Is_How_I_Want_My_Shit_Compiled_Bro = 1
        End If
        Form1.Compile_Directory()
    End Sub

End Class
