''' <summary>
''' Builds one SpriteMove command from six text inputs: a unit ID, X/Y/Z coordinates, a movement
''' type and a time. Button1 first checks that each input is well-formed, then checks the numeric
''' ranges, then scales and formats the values. It stores the text in Form1.Generated_Command and
''' then calls Form1.Concatenate_To_Textbox, so the field must be set before that call. Ctrl+E and
''' Ctrl+L trigger the two buttons, and loading the form fills TextBox9 with a help file.
''' </summary>
Public Class Form4
    'SpriteMove Helper.  Allows you to generate properly formatted SpriteMove commands very easily.
    'Normally, SpriteMove commands are kind of cumbersome to generate manually, and I always like making things easier (my original goal for EasyVent).  So, this helper takes 6 inputs and generates a SpriteMove command based off of them.

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Take the inputs first.  If they are invalid, quit right away.
        Dim Target As String
        Dim Point_X As Decimal
        Dim Point_Y As Decimal
        Dim Point_Z As Decimal
        Dim Movement_Type As String
        Dim Time As Integer
        Dim Error_Message As String = ""
        Dim Fatal_Error As Integer = 0

        Target = TextBox1.Text
        Movement_Type = TextBox5.Text
        Time = 0

        ' Replace removes every "x" in the string, not only the leading one, so "x1A" becomes
        ' "1A".
        If (Mid(Target, 1, 1) = "x") Then
            Target = Target.Replace("x", "")
        End If

        ' A single character is padded to two, so "A" becomes "0A". An empty box becomes "0",
        ' which the next check rejects because it has no second character.
        If (Mid(Target, 2, 1) = "") Then
            Target = "0" + Target
        End If

        ' Anything but two hexadecimal digits after stripping and padding is rejected.
        If (Mid(Target, 2, 1) = "") Or (Mid(Target, 3, 1) <> "") Or Not IsNumeric("&H" + Target) Then
            ' Errors add to one message and set a shared flag, so every bad input is reported in a
            ' single box instead of stopping at the first.
            Error_Message = Error_Message + "This Unit ID is invalid.  Please enter a valid two-digit hexadecimal Unit ID." + vbCrLf
            Fatal_Error = 1
        End If

        'Replace is also valid for variable.replace
        If IsNumeric(TextBox2.Text) Then
            ' The text is converted implicitly to Decimal. Any input that fails IsNumeric leaves
            ' its point at 0, and the range checks below are skipped anyway.
            Point_X = TextBox2.Text
        Else
            Error_Message = Error_Message + "X-Axis value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox3.Text) Then
            Point_Y = TextBox3.Text
        Else
            Error_Message = Error_Message + "Y-Axis value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox4.Text) Then
            Point_Z = TextBox4.Text
        Else
            Error_Message = Error_Message + "Z-Axis value is non-numeric!  Please try again!" + vbCrLf
            Fatal_Error = 1
        End If


        If (Mid(Movement_Type, 1, 1) = "x") Then
            Movement_Type = Movement_Type.Replace("x", "")
        End If

        If (Mid(Movement_Type, 2, 1) = "") Then
            Movement_Type = "0" + Movement_Type
        End If

        ' Only 00 to 03 pass, after the same x-stripping and padding used for the unit ID, so "x3"
        ' becomes "03".
        If Movement_Type <> "00" And Movement_Type <> "01" And Movement_Type <> "02" And Movement_Type <> "03" Then

            Error_Message = Error_Message + "This Movement Type is invalid.  Please enter a valid two-digit hexadecimal Movement Type, as described in the Help window." + vbCrLf
            Fatal_Error = 1
        End If

        If IsNumeric(TextBox6.Text) Then
            ' Time is an Integer, so fractional text is rounded on assignment. With the ±327.69
            ' test below, the effective range is -327 to 327.
            Time = TextBox6.Text
        Else
            Error_Message = Error_Message + "Timer value is non-numeric!  Please try again!"
            Fatal_Error = 1
        End If

        ' Range checks run only when every input parsed, so they never compare the default zeros
        ' of bad fields.
        If Fatal_Error = 1 Then
            MsgBox(Error_Message, , "EasyVent Editor Super Perfect v1.7 by PelriLio")
        Else

            'Check to see if the coordinates are out of bounds.
            If Point_X > 1170.24 Or Point_X < -1170.24 Then
                ' The limit ±1170.24 times the scale factor of 28 gives ±32766.72, which rounds to
                ' 32767 and still fits in five digits.
                Error_Message = Error_Message & "X_Coordinate out of bounds. Valid values are " & 1170.24 & " to " & -1170.24 & vbCrLf
                Fatal_Error = 1
            End If

            If Point_Y > 1170.24 Or Point_Y < -1170.24 Then
                Error_Message = Error_Message & "Y_Coordinate out of bounds. Valid values are " & 1170.24 & " to " & -1170.24 & vbCrLf
                Fatal_Error = 1
            End If

            If Point_Z > 1170.24 Or Point_Z < -1170.24 Then
                Error_Message = Error_Message & "Z_Coordinate out of bounds. Valid values are " & 1170.24 & " to " & -1170.24 & vbCrLf
                Fatal_Error = 1
            End If

            If Time > 327.69 Or Time < -327.69 Then
                Error_Message = Error_Message + "Time out of bounds. Valid values are 327.67 to -327.67"
                Fatal_Error = 1
            End If

            If Fatal_Error = 1 Then
                MsgBox(Error_Message, , "EasyVent Editor Super Perfect v1.7 by PelriLio")
            Else
                'Scale the coordinates down to what they need to look like in-game.
                Point_X = Point_X * 112 / 4
                ' 112/4 is 28, so X = 10.5 becomes 294. Time is scaled by 100, so 3 becomes 300.
                Point_Y = Point_Y * 112 / 4
                Point_Z = Point_Z * 112 / 4
                Time = Time * 100

                Dim New_x As Integer
                Dim New_y As Integer
                Dim New_z As Integer

                Dim Coordinate_x As String
                Dim Coordinate_y As String
                Dim Coordinate_z As String
                Dim Time_String As String


                Dim Sign_x As Integer
                Dim Sign_y As Integer
                Dim Sign_z As Integer
                Dim Sign_time As Integer

                'The output
                Dim Command As String

                'Compile the strings into the format in which they will be outputted and evaluated at.
                Command = "SpriteMove("
                New_x = 0
                New_y = 0
                New_z = 0
                Coordinate_x = "+00000"
                Coordinate_y = "+00000"
                Coordinate_z = "+00000"
                Time_String = "+00000"
                Sign_x = 0
                Sign_y = 0
                Sign_z = 0
                Sign_time = 0
                ' Decimal-to-Integer assignment rounds to the nearest whole number, so -3.7 × 28 =
                ' -103.6 becomes -104.
                New_x = Point_X
                New_y = Point_Y
                New_z = Point_Z


                'Convert to decimal
                If New_x < 0 Then
                    ' The sign is split off and kept in a flag (1 = negative), so the zero padding
                    ' below works on the bare magnitude and the sign can be put in front
                    ' afterwards.
                    New_x = New_x * -1
                    Sign_x = 1
                End If


                If New_y < 0 Then
                    New_y = New_y * -1
                    Sign_y = 1
                End If

                If New_z < 0 Then
                    New_z = New_z * -1
                    Sign_z = 1
                End If

                If Time < 0 Then
                    Time = Time * -1
                    Sign_time = 1
                End If

                'Convert to string
                Coordinate_x = New_x
                Coordinate_y = New_y
                Coordinate_z = New_z
                Time_String = Time


                'Pad the string
                While Mid(Coordinate_x, 5, 1) = ""
                    Coordinate_x = "0" & Coordinate_x
                End While

                While Mid(Coordinate_y, 5, 1) = ""
                    Coordinate_y = "0" & Coordinate_y
                End While

                While Mid(Coordinate_z, 5, 1) = ""
                    Coordinate_z = "0" & Coordinate_z
                End While

                While Mid(Time_String, 5, 1) = ""
                    Time_String = "0" & Time_String
                End While

                'Append the + or -.
                If Sign_x = 0 Then
                    ' Every field ends up as a sign followed by five digits, such as "+00294" or
                    ' "-00104".
                    Coordinate_x = "+" & Coordinate_x
                Else
                    Coordinate_x = "-" & Coordinate_x
                End If

                If Sign_y = 0 Then
                    Coordinate_y = "+" & Coordinate_y
                Else
                    Coordinate_y = "-" & Coordinate_y
                End If

                If Sign_z = 0 Then
                    Coordinate_z = "+" & Coordinate_z
                Else
                    Coordinate_z = "-" & Coordinate_z
                End If

                If Sign_time = 0 Then
                    Time_String = "+" & Time_String
                Else
                    Time_String = "-" & Time_String
                End If

                ' The fields go in this order: unit ID, a fixed x00, then Y, Z and X (X comes
                ' after Z), the movement type, a fixed x02, and the time. Target 1A, X 10.5, Y 0,
                ' Z -3.7, type 01 and time 3 give
                ' SpriteMove(x1A,x00,+00000,-00104,+00294,x01,x02,+00300).
                Command = Command & "x" & Target & ",x00," & Coordinate_y & "," & Coordinate_z & "," & Coordinate_x & ",x" & Movement_Type & ",x02," & Time_String & ")"
                ' Form1 reads the command from this field, so it has to be assigned before
                ' Concatenate_To_Textbox runs.
                Form1.Generated_Command = Command

                'Run the concatening function in Form1
                Form1.Concatenate_To_Textbox()
                MsgBox("SpriteMove Command concatenated successfully!", , "EasyVent Editor Super Perfect v1.7 by PelriLio")
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Close button
        Close()
    End Sub

    'Shortcuts for exporting from the editing window
    Private Sub Form4_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The Modifiers test matches Control alone, so Ctrl+Shift+E does not trigger anything.
        If e.Modifiers = Keys.Control Then
            If e.KeyCode.ToString() = "E" OrElse e.KeyCode.ToString() = "e" Then
                ' PerformClick sends the shortcut through the same validation and output path as a
                ' mouse click on the button.
                Button1.PerformClick()
                e.Handled = True
            ElseIf e.KeyCode.ToString() = "L" OrElse e.KeyCode.ToString() = "l" Then
                Button2.PerformClick()
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Help_File As System.IO.StreamReader
        ' The help text is read from a fixed folder under the application's base directory each
        ' time the form loads, and the reader is closed once the whole file has been read into the
        ' box.
        Help_File = New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory() & "Help List\3B SpriteMove.txt")
        TextBox9.Text = Help_File.ReadToEnd
        Help_File.Close()
    End Sub
End Class
