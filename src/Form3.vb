Public Class Form3
    'Camera Helper.  Generates a properly formatted Camera command from 8 inputs, the way Form4 generates SpriteMove commands.

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Take the inputs first.  If they are invalid, quit right away.
        Dim Point_X As Decimal
        Dim Point_Y As Decimal
        Dim Point_Z As Decimal
        Dim Angle As Decimal
        Dim Map_Rotation As Decimal
        Dim Camera_Rotation As Decimal
        Dim Zoom As Decimal
        Dim Time As Integer
        Dim Error_Message As String = ""
        Dim Fatal_Error As Integer = 0

        If IsNumeric(TextBox1.Text) Then
            Point_X = TextBox1.Text
        Else
            Error_Message = Error_Message + "X-Axis value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox2.Text) Then
            Point_Y = TextBox2.Text
        Else
            Error_Message = Error_Message + "Y-Axis value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox3.Text) Then
            Point_Z = TextBox3.Text
        Else
            Error_Message = Error_Message + "Z-Axis value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox4.Text) Then
            Angle = TextBox4.Text
        Else
            Error_Message = Error_Message + "Angle value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox5.Text) Then
            Map_Rotation = TextBox5.Text
        Else
            Error_Message = Error_Message + "Map Rotation value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox6.Text) Then
            Camera_Rotation = TextBox6.Text
        Else
            Error_Message = Error_Message + "Camera Rotation value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox7.Text) Then
            Zoom = TextBox7.Text
        Else
            Error_Message = Error_Message + "Zoom value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox8.Text) Then
            Time = TextBox8.Text
        Else
            Error_Message = Error_Message + "Timer value is non-numeric!  Please try again!"
            Fatal_Error = 1
        End If

        ' All parse errors are collected and shown together. Range checks run only once every
        ' field has parsed.
        If Fatal_Error = 1 Then
            MsgBox(Error_Message, , "Camera Generator")
            Exit Sub
        End If

        'Check to see if the values are out of bounds.
        If Point_X > 1170.24 Or Point_X < -1170.24 Then
            Error_Message = Error_Message & "X_Coordinate out of bounds. Valid values are " & 1170.24 & " to " & -1170.24 & vbCrLf
        End If

        If Point_Y > 1170.24 Or Point_Y < -1170.24 Then
            Error_Message = Error_Message & "Y_Coordinate out of bounds. Valid values are " & 1170.24 & " to " & -1170.24 & vbCrLf
        End If

        If Point_Z > 1170.24 Or Point_Z < -1170.24 Then
            Error_Message = Error_Message & "Z_Coordinate out of bounds. Valid values are " & 1170.24 & " to " & -1170.24 & vbCrLf
        End If

        If Angle > 32767 Or Angle < -32767 Then
            Error_Message = Error_Message & "Angle out of bounds. Valid values are 32767 to -32767" & vbCrLf
        End If

        If Map_Rotation > 32767 Or Map_Rotation < -32767 Then
            Error_Message = Error_Message & "Map Rotation out of bounds. Valid values are 32767 to -32767" & vbCrLf
        End If

        If Camera_Rotation > 32767 Or Camera_Rotation < -32767 Then
            Error_Message = Error_Message & "Camera Rotation out of bounds. Valid values are 32767 to -32767" & vbCrLf
        End If

        If Zoom > 327.67 Or Zoom < -327.67 Then
            Error_Message = Error_Message & "Zoom Percent out of bounds. Valid values are 327.67 to -327.67" & vbCrLf
        End If

        ' Time is whole seconds, so the scaled value stays within five digits.
        If Time > 327 Or Time < -327 Then
            Error_Message = Error_Message & "Timer value out of bounds. Valid values are 327 to -327"
        End If

        If Error_Message <> "" Then
            MsgBox(Error_Message, , "Camera Generator")
            Exit Sub
        End If

        'Scale the coordinates, zoom and time to what they need to look like in-game, then write
        'them out in Y, Z, X order as Form4 does.
        Form1.Generated_Command = "Camera(" & Field(Point_Y * 112 / 4) & "," & Field(Point_Z * 112 / 4) & "," & Field(Point_X * 112 / 4) & "," _
                                  & Field(Angle) & "," & Field(Map_Rotation) & "," & Field(Camera_Rotation) & "," & Field(Zoom * 100) & "," & Field(Time * 100) & ")"

        'Run the concatening function in Form1
        Form1.Concatenate_To_Textbox()
        MsgBox("Camera Command concatenated successfully!", , "Camera Generator")
    End Sub

    ''' <summary>
    ''' Writes a value the way Form4 writes its fields: its sign and five digits, so -28 becomes
    ''' -00028. Passing a Decimal rounds it to the nearest whole number, halves to even.
    ''' </summary>
    Private Function Field(ByVal Value As Integer) As String
        Field = Math.Abs(Value)
        While Mid(Field, 5, 1) = ""
            Field = "0" & Field
        End While
        If Value < 0 Then Return "-" & Field
        Return "+" & Field
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Close button
        Close()
    End Sub

End Class
