''' <summary>
''' Acts as a three-choice prompt: each button writes its own code (6, 7 or 8) into a shared field
''' on the default Form1 instance, and Ctrl+Y, Ctrl+N and Ctrl+D press those buttons. Buttons 4 and
''' 2 then call Form1.Load_Event_To_Textbox, while Button1 only closes this form.
''' </summary>
Public Class Form2

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The code is set before the call, so Load_Event_To_Textbox can read it.
        Form1.Yes_I_Fucking_Saved_Goddamnit = 6
        Form1.Load_Event_To_Textbox()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.Yes_I_Fucking_Saved_Goddamnit = 7
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.Yes_I_Fucking_Saved_Goddamnit = 8
        Form1.Load_Event_To_Textbox()
    End Sub

    Private Sub Form2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Modifiers must equal Control exactly, so Ctrl+Shift+Y does not trigger any button.
        If e.Modifiers = Keys.Control Then
            If (e.KeyCode.ToString) = "Y" OrElse (e.KeyCode.ToString) = "y" Then
                Button4.PerformClick()
                e.Handled = True
            ElseIf (e.KeyCode.ToString) = "N" OrElse (e.KeyCode.ToString) = "n" Then
                Button1.PerformClick()
                e.Handled = True
            ElseIf (e.KeyCode.ToString) = "D" OrElse (e.KeyCode.ToString) = "d" Then
                Button2.PerformClick()
                e.Handled = True
            End If
        End If
    End Sub
    
End Class
