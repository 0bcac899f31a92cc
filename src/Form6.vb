Public Class Form6
    ' Asks whether Save also backs the Event up.  Yes and No keep 6 and 7, the values Form2 uses for them.

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.Fine_Back_Up_My_Damn_Event_Already = 6
        Save()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Fine_Back_Up_My_Damn_Event_Already = 7
        Save()
    End Sub

    Private Sub Save()
        If CheckBox1.Checked Then Form1.Stop_Asking_If_I_Want_To_Back_Up_My_Shit = 1
        ' Save_Event_From_Textbox closes this form itself.
        Form1.Save_Event_From_Textbox()
    End Sub

    Private Sub Form6_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Once the user stopped the question, Save writes at once with the kept answer.
        If Form1.Stop_Asking_If_I_Want_To_Back_Up_My_Shit = 1 Then Form1.Save_Event_From_Textbox()
    End Sub

End Class
