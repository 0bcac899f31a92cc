' Handles the main editor window's keyboard shortcuts, command insertion and map preview.
' Ctrl+letter combinations click one of the form's buttons, move focus, or open other forms.
' Ctrl+M cycles the map panel through shown, focused and hidden states using the shared Map_Hidden
' and Map_Toggle flags, which many other handlers set. Selecting a command in ComboBox2 first
' shows its help text in TextBox2 and records it in Command_Chosen_Once and Command_Clicked_Once.
' A repeat selection or Enter then inserts the command file's text, or a braced placeholder for
' unknown commands, just before the first EventEnd() in TextBox1. The map and view combo boxes
' pick a preview image from the Map List folder beside the executable; for the corner views, the
' file name is a decimal number derived from the map's leading hex digits.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when Ctrl is the sole modifier, so Ctrl+Shift+letter falls through untouched.
    ''' Letters are matched by the Keys enum member name of the key, not by the character typed.
    ''' </summary>
    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.Modifiers = Keys.Control Then
            If e.KeyCode.ToString = "A" OrElse e.KeyCode.ToString = "a" Then
                TextBox1.SelectAll()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "F" OrElse e.KeyCode.ToString = "f" Then
                ' Ctrl+F shows Form7's default instance and brings it forward.
                Form7.Show()
                Form7.Focus()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "O" OrElse e.KeyCode.ToString = "o" Then
                ' These shortcuts run the buttons' own Click handlers through PerformClick, so any
                ' change to those handlers changes the shortcut too.
                Button1.PerformClick()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "S" OrElse e.KeyCode.ToString = "s" Then
                Button2.PerformClick()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "D" OrElse e.KeyCode.ToString = "d" Then
                Button4.PerformClick()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "E" OrElse e.KeyCode.ToString = "e" Then
                Button3.PerformClick()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "R" OrElse e.KeyCode.ToString = "r" Then
                Button5.PerformClick()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "P" OrElse e.KeyCode.ToString = "p" Then
                Button6.PerformClick()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "I" OrElse e.KeyCode.ToString = "i" Then
                ComboBox1.Focus()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "M" OrElse e.KeyCode.ToString = "m" Then
                ' Ctrl+M is a three-step cycle. A hidden map is shown and focused. A shown map
                ' with Map_Toggle 0 gets focus on ComboBox3. A shown map with Map_Toggle 1 is
                ' hidden. Example: hidden, press, shown with toggle 1; clicking TextBox1 sets
                ' toggle 0; press, map focused with toggle 1; press, hidden.
                If Map_Hidden = 1 Then
                    Map_Show()
                    Map_Toggle = 1
                    Map_Hidden = 0
                    e.Handled = True
                ElseIf Map_Toggle = 0 Then
                    ComboBox3.Focus()
                    Map_Toggle = 1
                    e.Handled = True
                ElseIf Map_Toggle = 1 Then
                    Map_Hide()
                    Map_Toggle = 0
                    Map_Hidden = 1
                    e.Handled = True
                End If
            ElseIf e.KeyCode.ToString = "T" OrElse e.KeyCode.ToString = "t" Then
                ComboBox2.Focus()
                e.Handled = True
            ElseIf e.KeyCode.ToString = "L" OrElse e.KeyCode.ToString = "l" Then
                ' The window closes only on a Yes answer; the shortcut is marked handled either
                ' way.
                If MsgBox("Are you sure you want to close EasyVent Editor Super Perfect v1.7?", MsgBoxStyle.YesNo, "EasyVent Editor Super Perfect v1.7 by SampleAuthor") = MsgBoxResult.Yes Then
                    Me.Close()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting with the map treated as unfocused means the first Ctrl+M on a visible map
        ' focuses it rather than hiding it.
        Map_Toggle = 0
        ' This is the same default image the map handlers fall back to when no map is chosen.
        PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & "07D - Unknown.png"
        PictureBox1.Load()
        ' Keeps a snapshot of the editor text as it stands at load in the shared Loaded_Event
        ' field.
        Loaded_Event = TextBox1.Text
        TextBox2.Text = "Help files will be displayed here when chosen from the Listbox above.  Click once to view help, click twice to insert the command above the EventEnd() command in your Event."
    End Sub

    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        ' Enter inserts only when the current text equals Command_Chosen_Once, meaning it was
        ' already selected and its help shown. Otherwise only Command_Clicked_Once is set.
        If e.KeyCode = Keys.Enter Then
            Command_Clicked_Once = 1
            If Command_Chosen_Once = ComboBox2.Text Then
                ' Only the command file is checked here, while the selection handler also needs
                ' the help file. So a command with no help file is inserted from its file on Enter
                ' but as a braced placeholder on a repeat selection.
                If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "Command List\" & ComboBox2.Text & ".txt") Then
                    'Read Commmand file in as String
                    Dim FILE_NAME As String = System.AppDomain.CurrentDomain.BaseDirectory & "Command List\" & ComboBox2.Text & ".txt"
                    Dim objReader As New System.IO.StreamReader(FILE_NAME)
                    Dim TextLine As String
                    'Store Current String for Textbox1 for future concatenation
                    Dim Concatenate_Textbox As String = TextBox1.Text
                    'Add Newline to end of String
                    TextLine = objReader.ReadToEnd() & vbCrLf
                    ' The insert position is InStr's 1-based match minus one, which is the 0-based
                    ' index that String.Insert expects. For "A()" plus CRLF plus "EventEnd()",
                    ' InStr gives 6, so the command goes in at index 5, right before EventEnd().
                    objReader.Close()
                    'Concatenate Text behind EventEnd() command in Textbox1
                    TextBox1.Text = Concatenate_Textbox.Insert(InStr(Concatenate_Textbox, "EventEnd()") - 1, TextLine)
                    'Place cursor in Textbox1, right before EventEnd() command
                    TextBox1.Focus()
                    ' The caret lands at the start of EventEnd(), just after the line break that
                    ' ends the inserted text.
                    TextBox1.Select(InStr(TextBox1.Text, "EventEnd()") - 1, 0)
                    'Move cursor up one line in Textbox1 then delete one character.  Destroy Focus
                    SendKeys.Send("Y")
                    ' Queued keystrokes go to whichever control is active when they are processed.
                    ' With TextBox1 focused, they type one character at the caret and erase it
                    ' again, leaving the text as it was.
                    SendKeys.Send("{BS}")
                Else
                    'Concatenate Text for Unknown Commands Behind EventEnd() Command in Textbox1
                    Dim Concatenate_String As String
                    Dim Concatenate_Final As String
                    Dim Concatenate_Textbox As String = TextBox1.Text
                    ' Removes the " Unknown" marker and wraps the rest in braces, so an entry "1F
                    ' Unknown" becomes "{1F}()" plus a line break.
                    Concatenate_String = Replace(ComboBox2.Text, " Unknown", "")
                    Concatenate_Final = "{" & Concatenate_String & "}()" & vbCrLf
                    ' Every insertion in this file needs TextBox1 to contain EventEnd(). Without
                    ' it, InStr returns 0 and Insert is called with -1, which throws.
                    TextBox1.Text = Concatenate_Textbox.Insert(InStr(Concatenate_Textbox, "EventEnd()") - 1, Concatenate_Final)
                    'Place cursor in Textbox1, right before EventEnd() command
                    TextBox1.Focus()
                    TextBox1.Select(InStr(TextBox1.Text, "EventEnd()") - 1, 0)
                    'Move cursor up one line in Textbox1 then delete one character.  Destroy Focus
                    SendKeys.Send("Y")
                    SendKeys.Send("{BS}")
                End If
            End If
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Choosing a command counts as leaving the map, so the next Ctrl+M focuses the map rather
        ' than hiding it.
        Map_Toggle = 0
        'Store Command into Temporary Variable before clicking.  Do no remove.
        Dim Variable_Command_Selected As String = ComboBox2.Text
        ' Picking a command other than the recorded one restarts the two-step protocol, so a new
        ' selection always shows help or the unknown warning first.
        If Command_Chosen_Once <> ComboBox2.Text Then
            Command_Clicked_Once = 0
            Command_Chosen_Once = ""
        End If
        'If file exists for both commands and help, show help information first before concatenation.  Click twice to concatenate.
        If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "Command List\" & Variable_Command_Selected & ".txt") And System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "Help List\" & Variable_Command_Selected & ".txt") Then
            ' First step for a known command: show its help file and remember it, so a repeat
            ' selection or Enter inserts it.
            If Command_Clicked_Once = 0 Then
                Command_Clicked_Once = 1
                Command_Chosen_Once = ComboBox2.Text
                Dim FILE_NAME As String = System.AppDomain.CurrentDomain.BaseDirectory & "Help List\" & Variable_Command_Selected & ".txt"
                Dim objReader As New System.IO.StreamReader(FILE_NAME)
                TextBox2.Text = objReader.ReadToEnd()
                objReader.Close()
            ElseIf Command_Clicked_Once = 1 Then
                'Build and Display Command into Textbox, click again to return to Normal
                If Command_Chosen_Once = Variable_Command_Selected Then
                    ' Second step for a known command, reached only while the recorded command
                    ' matches the selection. It inserts the file's contents before EventEnd() just
                    ' as the Enter handler does.
                    Dim FILE_NAME As String = System.AppDomain.CurrentDomain.BaseDirectory & "Command List\" & Variable_Command_Selected & ".txt"
                    Dim objReader As New System.IO.StreamReader(FILE_NAME)
                    Dim TextLine As String
                    'Store Current String for Textbox1 for future concatenation
                    Dim Concatenate_Textbox As String = TextBox1.Text
                    'Add Newline to end of String
                    TextLine = objReader.ReadToEnd() & vbCrLf
                    objReader.Close()
                    'Concatenate Text behind EventEnd() command in Textbox1
                    TextBox1.Text = Concatenate_Textbox.Insert(InStr(Concatenate_Textbox, "EventEnd()") - 1, TextLine)
                    'Place cursor in Textbox1, right before EventEnd() command
                    TextBox1.Focus()
                    TextBox1.Select(InStr(TextBox1.Text, "EventEnd()") - 1, 0)
                    'Move cursor up one line in Textbox1 then delete one character.  Destroy Focus
                    SendKeys.Send("Y")
                    SendKeys.Send("{BS}")
                End If
            End If
            'If Files don't exist, show Problem and Concatenate for anyway.  Click once to show problem.  Click twice to concatenate.
        Else
            'Show Problem
            If Command_Clicked_Once = 0 Then
                ' First step for an unknown command: put a warning in the help box and remember
                ' the command.
                Command_Clicked_Once = 1
                Command_Chosen_Once = ComboBox2.Text
                TextBox2.Text = "This command is currently unknown.  Use at your own risk."
            ElseIf Command_Clicked_Once = 1 Then
                'Build and Display Command into Textbox, click again to return to Normal
                If Command_Chosen_Once = ComboBox2.Text Then
                    'Concatenate Text for Unknown Commands Behind EventEnd() Command in Textbox1
                    Dim Concatenate_String As String
                    Dim Concatenate_Final As String
                    Dim Concatenate_Textbox As String = TextBox1.Text
                    ' Second step for an unknown command: insert a braced placeholder built from
                    ' the entry with " Unknown" removed.
                    Concatenate_String = Replace(ComboBox2.Text, " Unknown", "")
                    Concatenate_Final = "{" & Concatenate_String & "}()" & vbCrLf
                    TextBox1.Text = Concatenate_Textbox.Insert(InStr(Concatenate_Textbox, "EventEnd()") - 1, Concatenate_Final)
                    'Place cursor in Textbox1, right before EventEnd() command
                    TextBox1.Focus()
                    TextBox1.Select(InStr(TextBox1.Text, "EventEnd()") - 1, 0)
                    'Move cursor up one line in Textbox1 then delete one character.  Destroy Focus
                    SendKeys.Send("Y")
                    SendKeys.Send("{BS}")
                End If
            Else
                ' Reached only when Command_Clicked_Once holds neither 0 nor 1; the known-command
                ' branch has no such fallback.
                MsgBox("Problem with Command Request.  Please Try Again.", MsgBoxStyle.OkOnly, "EasyVent Editor Super Perfect v1.7 by SampleAuthor")
            End If
        End If
    End Sub

    Private Sub ComboBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.Click
        ' Clicking a map combo box marks the map as focused, so the next Ctrl+M hides it.
        Map_Toggle = 1
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Map_Toggle = 1
        'Store chosen Map for Later Use
        If ComboBox3.Text <> "Choose a Map" Then
            ' Map and View are shared fields, so a placeholder selection keeps whatever value the
            ' previous call resolved.
            Map = ComboBox3.Text
        End If
        'Store chosen View for Later Use
        If ComboBox5.Text <> "Choose a View" Then
            View = ComboBox5.Text
        End If
        ' Fallbacks apply only while a field still holds a placeholder; they give the bird's-eye
        ' view and the map loaded at startup.
        If View = "Choose a View" Then
            View = "Bird's Eye View"
        End If
        If Map = "Choose a Map" Then
            Map = "07D - Unknown"
        End If
        'Check if File Exists before Attempting to Load It.
        If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & Map & ".png") Then
            'Load Currently Selected File for Preview
            If View = "Bird's Eye View" Then
                ' The map's .png must exist for every view, including the corner views; if it is
                ' missing, nothing loads and no message appears.
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & Map & ".png"
                PictureBox1.Load()
            ElseIf View = "South Corner View" Then
                ' Corner views use decimal-numbered GIFs. A tilde goes after the third character
                ' and the first piece is read as hex: "07D - Unknown" gives "07D", and
                ' Val("&H07D") is 125, so the file is "125_1.gif". A name shorter than three
                ' characters makes Insert throw. This handler writes the tilde back into the
                ' shared Map field.
                Map = Map.Insert(3, "~")
                Dim Find_Actual_Map As String() = Map.Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                ' The file suffix picks the corner: _1 south, _2 east, _3 north, _4 west.
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_1.gif"
                PictureBox1.Load()
            ElseIf View = "East Corner View" Then
                Map = Map.Insert(3, "~")
                Dim Find_Actual_Map As String() = Map.Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_2.gif"
                PictureBox1.Load()
            ElseIf View = "North Corner View" Then
                Map = Map.Insert(3, "~")
                Dim Find_Actual_Map As String() = Map.Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_3.gif"
                PictureBox1.Load()
            ElseIf View = "West Corner View" Then
                Map = Map.Insert(3, "~")
                Dim Find_Actual_Map As String() = Map.Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_4.gif"
                PictureBox1.Load()
            Else
                ' Shown only for a View text other than the five listed here.
                MsgBox("Image File not Found.  Please check Map and View settings and try again.", MsgBoxStyle.OkOnly, "EasyVent Editor Super Perfect v1.7 by SampleAuthor")
            End If
        End If
    End Sub

    Private Sub ComboBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.Click
        ' Same as clicking the map list: the map counts as focused for Ctrl+M.
        Map_Toggle = 1
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        ' Resolves the map and view and loads the preview exactly as the ComboBox3 handler does,
        ' so changing either the map or the view refreshes it.
        Map_Toggle = 1
        'Store chosen Map for Later Use
        If ComboBox3.Text <> "Choose a Map" Then
            Map = ComboBox3.Text
        End If
        'Store chosen View for Later Use
        If ComboBox5.Text <> "Choose a View" Then
            View = ComboBox5.Text
        End If
        If View = "Choose a View" Then
            View = "Bird's Eye View"
        End If
        If Map = "Choose a Map" Then
            Map = "07D - Unknown"
        End If
        If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & Map & ".png") Then
            'Load Currently Selected File for Preview
            If View = "Bird's Eye View" Then
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & Map & ".png"
                PictureBox1.Load()
            ElseIf View = "South Corner View" Then
                ' The tilde is inserted into a copy here, so the shared Map field keeps the
                ' selected name.
                Dim Find_Actual_Map As String() = Map.Insert(3, "~").Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_1.gif"
                PictureBox1.Load()
            ElseIf View = "East Corner View" Then
                Dim Find_Actual_Map As String() = Map.Insert(3, "~").Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_2.gif"
                PictureBox1.Load()
            ElseIf View = "North Corner View" Then
                Dim Find_Actual_Map As String() = Map.Insert(3, "~").Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_3.gif"
                PictureBox1.Load()
            ElseIf View = "West Corner View" Then
                Dim Find_Actual_Map As String() = Map.Insert(3, "~").Split("~")
                Find_Actual_Map(0) = "&H" + Find_Actual_Map(0)
                Dim HexToLong As Long = Val(Find_Actual_Map(0))
                PictureBox1.ImageLocation = System.AppDomain.CurrentDomain.BaseDirectory & "Map List\" & HexToLong & "_4.gif"
                PictureBox1.Load()
            Else
                MsgBox("Image File not Found.  Please check Map and View settings and try again.", MsgBoxStyle.OkOnly, "EasyVent Editor Super Perfect v1.7 by SampleAuthor")
            End If
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Map_Toggle = 0
        ' Records that ComboBox1 was changed last; ComboBox6 sets Last_Clicked_Event_Scroller to 1
        ' instead.
        Last_Clicked_Event_Scroller = 0
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        Map_Toggle = 0
        Last_Clicked_Event_Scroller = 1
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Map_Toggle = 0
        ' Shows Form3's default instance and brings it forward; Ctrl+R reaches this handler too.
        Form3.Show()
        Form3.Focus()
    End Sub

    ''' <summary>
    ''' Inserts the shared Generated_Command, which must be set before the call, above the first
    ''' EventEnd(). It then places the caret and sends the same two keystrokes as the other
    ''' insertions.
    ''' </summary>
    Public Sub Concatenate_To_Textbox()
        Map_Toggle = 0
        'Store Current String for Textbox1 for future concatenation
        Dim Concatenate_Textbox As String = TextBox1.Text
        'Concatenate Text behind EventEnd() command in Textbox1
        TextBox1.Text = Concatenate_Textbox.Insert(InStr(Concatenate_Textbox, "EventEnd()") - 1, Generated_Command & vbCrLf)
        'Place cursor in Textbox1, right before EventEnd() command
        TextBox1.Focus()
        TextBox1.Select(InStr(TextBox1.Text, "EventEnd()") - 1, 0)
        'Move cursor up one line in Textbox1 then delete one character.  Destroy Focus
        SendKeys.Send("Y")
        SendKeys.Send("{BS}")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Map_Toggle = 0
        ' Shows Form4's default instance and brings it forward; Ctrl+P reaches this handler too.
        Form4.Show()
        Form4.Focus()
    End Sub

    Private Sub Map_Hide()
        ' Shrinking the width to 619 cuts off the map column; Map_Show restores a width of 1050,
        ' and both keep the height of 687.
        Me.Size = New System.Drawing.Size(New System.Drawing.Point(619, 687))
        ComboBox3.Visible = False
        ComboBox5.Visible = False
        PictureBox1.Visible = False
        ' Focus returns to the editor so keystrokes don't go to the hidden combo box.
        TextBox1.Focus()
        Map_Hidden = 1
        Map_Toggle = 0
    End Sub

    Private Sub Map_Show()
        ComboBox3.Visible = True
        ComboBox5.Visible = True
        PictureBox1.Visible = True
        Me.Size = New System.Drawing.Size(New System.Drawing.Point(1050, 687))
        ' Focus on the map list matches the Map_Toggle value of 1 set below, so the next Ctrl+M
        ' hides the map.
        ComboBox3.Focus()
        Map_Toggle = 1
        Map_Hidden = 0
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        ' Map_Hide leaves Map_Toggle at 0 and Map_Hidden at 1, so the next Ctrl+M shows the map
        ' again.
        Map_Toggle = 1
        Map_Hide()
        Map_Toggle = 0
    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        ' Clicking either text box marks the map as unfocused, so a following Ctrl+M focuses the
        ' map instead of hiding it.
        Map_Toggle = 0
    End Sub

    Private Sub TextBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Click
        Map_Toggle = 0
    End Sub

End Class
