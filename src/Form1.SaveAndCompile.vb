' Saves the editor text as an event file and runs an external event compiler on it. Button2_Click
' parses the chosen event name into shared fields (Chosen_Event, Offset, Event_Script,
' Decimal_Script, Custom_Name) and then opens Form6. Save_Event_From_Textbox later uses
' Custom_Name and Offset to decide where the text goes. event.txt is written on every save, and
' Compile_Single_Event reads its offset back from that file. Button3_Click either asks through
' Form5 or goes straight to a single or directory compile. CloseCompilerWindow closes the external
' tool's windows, waits for each process to exit, and collects errors in Error_Message and
' Error_Check.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the offset and script number from the selected event name and stores them in
    ''' form-level fields, which Save_Event_From_Textbox and Form6 read afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Map_Toggle = 0
        ' The expression parses as (Text = "...") = False, so Directory is assigned only when the
        ' combo box shows something other than its placeholder.
        If ComboBox4.Text = "Choose/Type an Event-Containing Folder to Open From or Save To" = False Then Directory = ComboBox4.Text
        ' The Or lets this run when either box holds a real entry. Last_Clicked_Event_Scroller = 1
        ' then picks ComboBox6 over ComboBox1.
        If ComboBox1.Text = "Choose/Type a Final Fantasy Tactics Ordered Event or Custom Event" = False Or ComboBox6.Text = "Choose/Type a Vanilla Plus Ordered Event or Custom Event" = False Then
            Chosen_Event = ComboBox1.Text
            If Last_Clicked_Event_Scroller = 1 Then Chosen_Event = ComboBox6.Text
        End If

        Dim Event_With_Script(2) As String
        ' Appending "__" guarantees at least three split parts, so index 2 always exists. For
        ' example, "abc_def_01A" splits into "abc", "def", "01A", "", "".
        Chosen_Event = Chosen_Event & "__"
        Event_With_Script = Chosen_Event.Split("_")
        If Event_With_Script(2) <> "" Then
            If Event_With_Script(0).Length = 3 And Event_With_Script(1).Length = 3 And Event_With_Script(2).Length = 3 Then
                Event_Script = "&H" & Event_With_Script(2)

                Dim Dec_script As Integer
                Dec_script = Val(Event_Script) * 8192
                Offset = Hex(Dec_script)
                ' Keeps only the first 11 characters, which is the three-part "aaa_bbb_ccc" name.
                Chosen_Event = Chosen_Event.Insert(11, "~")
                Event_Finder = Chosen_Event.Split("~")
                Chosen_Event = Event_Finder(0)

                Decimal_Script = Val(Event_Script)

                While Mid(Event_Script, 3, 1) = ""
                    Event_Script = "0" & Event_Script
                End While

                ' Each pad loop stops once the string has at least three characters. Event_Script
                ' already has five with its "&H" prefix, while a Decimal_Script of 26 becomes
                ' "026".
                While Mid(Decimal_Script, 3, 1) = ""
                    Decimal_Script = "0" & Decimal_Script
                End While

                While Mid(Offset, 8, 1) = ""
                    Offset = "0" & Offset
                End While
            End If
        Else
            ' Names without the three-part pattern are read as "Event " plus an 8-digit offset.
            ' Padding keeps Insert(14) in range. For example, "Event 00034000: Town" gives Offset
            ' "00034000".
            If Chosen_Event.Length < 14 Then Chosen_Event = Chosen_Event & "PADDINGPADDING"
            Chosen_Event = Chosen_Event.Insert(14, "~")
            Event_Finder = Chosen_Event.Split("~")
            Chosen_Event = Event_Finder(0)
            Offset = Replace(Chosen_Event, "Event ", "")

            Chosen_Event_With_Script = ComboBox1.Text
            If Last_Clicked_Event_Scroller = 1 Then Chosen_Event_With_Script = ComboBox6.Text
            ' The three characters starting at index 17 are taken as the script number in hex;
            ' shorter names are padded with spaces to reach them.
            Chosen_Event_With_Script = Chosen_Event_With_Script.PadRight(20)
            Chosen_Event_With_Script = Chosen_Event_With_Script.Insert(17, "~")
            Script_Finder = Chosen_Event_With_Script.Split("~")
            Custom_Name = Script_Finder(0)
            Script_Finder(1) = Script_Finder(1).Insert(3, "~")
            Script_Finder = Script_Finder(1).Split("~")

            Event_Script = Script_Finder(0)
            ' Converted from hex only when numeric; otherwise Decimal_Script keeps the "&H" text.
            Decimal_Script = "&H" & Event_Script
            If IsNumeric(Decimal_Script) Then Decimal_Script = Val(Decimal_Script)

            While Mid(Event_Script, 3, 1) = ""
                Event_Script = "0" & Event_Script
            End While

            While Mid(Decimal_Script, 3, 1) = ""
                Decimal_Script = "0" & Decimal_Script
            End While
        End If
        Form6.Show()
        Form6.Focus()
    End Sub
    ''' <summary>
    ''' Wraps TextBox1 between two marker lines and writes it to event.txt, plus up to three other
    ''' targets. The file name is the part of Custom_Name before the first ": ".
    ''' </summary>
    Public Sub Save_Event_From_Textbox()
        Map_Toggle = 0
        Form6.Close()
        Dim Custom_Check As Integer = 0

        Custom_Name = ComboBox1.Text
        If Last_Clicked_Event_Scroller = 1 Then Custom_Name = ComboBox6.Text
        Name_Finder = Split(Custom_Name, ": ")
        ' The backup copy in Custom Event Directory is written only when this setting equals 6.
        If Fine_Back_Up_My_Damn_Event_Already = 6 Then
            Dim Event_Writer_3 As New StreamWriter(AppDomain.CurrentDomain.BaseDirectory() & "Custom Event Directory\" & Name_Finder(0) & ".txt")
            Event_Writer_3.Write("//____Don't Remove This Comment" & vbCrLf & TextBox1.Text & vbCrLf & "//____Don't Remove This Comment")
            Event_Writer_3.Close()
            Custom_Check = 1
        End If
        Dim Event_Writer As New StreamWriter(AppDomain.CurrentDomain.BaseDirectory() & "event.txt")
        Event_Writer.Write("//____Don't Remove This Comment" & vbCrLf & TextBox1.Text & vbCrLf & "//____Don't Remove This Comment")
        Event_Writer.Close()

        Dim Dir_Check As Integer = 0
        ' Any Directory outside the built-in names and the PSX entry is treated as a user folder
        ' under the program folder. If that folder is missing, it is reported rather than created.
        If Directory <> "Final Fantasy Tactics Event Directory" And Directory <> "Vanilla Plus Event Directory" And Directory <> "Final Fantasy Tactics [Complete] Event Directory" And Directory <> "Vanilla Plus [Complete] Event Directory" And Directory <> "PSX Events" And Directory = "Decompiled TEST.EVT (PSX Events.txt Notepad File)" = False Then
            If System.IO.Directory.Exists(AppDomain.CurrentDomain.BaseDirectory() & Directory) = True Then
                Dim Event_Writer_2 As StreamWriter
                Event_Writer_2 = New StreamWriter(AppDomain.CurrentDomain.BaseDirectory() & Directory & "\" & Name_Finder(0) & ".txt")
                Event_Writer_2.Write("//____Don't Remove This Comment" & vbCrLf & TextBox1.Text & vbCrLf & "//____Don't Remove This Comment")
                Event_Writer_2.Close()
                Dir_Check = 1
            Else
                Dir_Check = 2
            End If
        End If

        Dim PSX_Check As Integer = 0
        If Directory = "Decompiled TEST.EVT (PSX Events.txt Notepad File)" = True And File.Exists(AppDomain.CurrentDomain.BaseDirectory() & "PSX Events.txt") = True Then

            Dim Psx_Text As String

            Dim Psx_Open As New StreamReader(AppDomain.CurrentDomain.BaseDirectory() & "\PSX Events.txt")

            Psx_Text = Psx_Open.ReadToEnd
            Psx_Open.Close()

            Dim Offset_Finder() As String
            Dim Offset_Finder_2() As String

            ' The header is replaced with "~~", so the split gives the text before it, an empty
            ' part, and the text after it.
            If InStr(Psx_Text, "Offset(x" & Offset & ")") > 0 Then
                Psx_Text = Replace(Psx_Text, "Offset(x" & Offset & ")", "~~")
                Offset_Finder = Psx_Text.Split("~")
                Offset_Finder_2 = Offset_Finder
                Offset_Finder_2(0) = Offset_Finder(0)
                Offset_Finder_2(0) = Offset_Finder_2(0).Replace("~", "")
                Offset_Finder = Split(Offset_Finder(2), "_", 2)
                Offset_Finder_2(1) = Offset_Finder(1)
                ' Everything from the header up to the first underscore after it is dropped and
                ' replaced by the marked text.
                Offset_Finder(0) = Offset_Finder_2(0) & vbCrLf & "//____Don't Remove This Comment" & vbCrLf & TextBox1.Text & "//____Don't Remove This Comment" & Offset_Finder_2(1)
                Dim Psx_Overwrite As New StreamWriter(AppDomain.CurrentDomain.BaseDirectory() & "\PSX Events.txt")
                Psx_Overwrite.Write(Offset_Finder(0))
                Psx_Overwrite.Close()
                PSX_Check = 1
            ElseIf IsNumeric("&H" & Offset) = True And Val("&H" & Offset) <= Val("&H003E6000") = True And Offset = "00002000" = False Then
                ' For example, "00034000" becomes &H32000, written "32000" because Hex adds no
                ' leading zeros. The new text goes in at the first underscore after the first
                ' occurrence of that string.
                Offset = Hex(Val("&H" & Offset) - Val("&H" & "2000"))
                Psx_Text = Replace(Psx_Text, Offset, Offset & "~~")
                Offset_Finder = Psx_Text.Split("~")
                Offset_Finder_2 = Offset_Finder
                Offset_Finder_2(0) = Offset_Finder(0)
                Offset_Finder_2(0) = Offset_Finder_2(0).Replace("~", "")
                Offset_Finder = Split(Offset_Finder(2), "_", 2)
                Offset_Finder_2(1) = Offset_Finder(0)
                Offset_Finder_2(2) = Offset_Finder(1)
                Offset_Finder(0) = Offset_Finder_2(0) & Offset_Finder_2(1) & vbCrLf & "//____Don't Remove This Comment" & vbCrLf & TextBox1.Text & vbCrLf & "//____Don't Remove This Comment" & Offset_Finder_2(2)
                Dim Psx_Overwrite As New StreamWriter(AppDomain.CurrentDomain.BaseDirectory() & "\PSX Events.txt")
                Psx_Overwrite.Write(Offset_Finder(0))
                Psx_Overwrite.Close()
                PSX_Check = 1
            ElseIf Offset = "00002000" = True Then
                Psx_Text = "//____Don't Remove This Comment" & TextBox1.Text & "//____Don't Remove This Comment" & Psx_Text

                Dim Psx_Add As New StreamWriter(AppDomain.CurrentDomain.BaseDirectory() & "\PSX Events.txt")
                Psx_Add.Write(Psx_Text)
                Psx_Add.Close()

                PSX_Check = 1
            Else
                ' Neither the header nor a usable offset was found, so the message asks for a
                ' valid offset.
                PSX_Check = 2
            End If
        End If
        Dim Message As String
        Message = "Event written to event.txt, waiting to compile!"
        If Custom_Check = 1 Then Message = Message & vbCrLf & "Event written to Custom Event Directory, waiting to compile!"
        If Dir_Check = 1 Then
            Message = Message & vbCrLf & "Event written to chosen Directory, waiting to compile!"
        ElseIf Dir_Check = 2 Then
            Message = Message & vbCrLf & "Chosen Directory not found!  Couldn't write the event there!"
        End If
        If PSX_Check = 1 Then
            Message = Message & vbCrLf & "Event written to PSX Events.txt, waiting to compile!"
        ElseIf PSX_Check = 2 Then
            Message = Message & vbCrLf & "PSX Events specified offset is invalid!  Please use a valid offset in your name!"
        End If
        MsgBox(Message, , "EasyVent Editor Super Perfect v1.7 by SampleModder")
        ' Records the text that was just saved.
        Loaded_Event = TextBox1.Text
    End Sub
    ''' <summary>
    ''' Form5 asks which kind of compile to run until a preference is stored. After that, the stored
    ''' choice selects a single or directory compile directly.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Map_Toggle = 0
        If Stop_Asking_Me_How_To_Compile_My_Shit = 0 Then
            Form5.Show()
            Form5.Focus()
        Else
            If This_Is_How_I_Want_My_Shit_Compiled_Bro = 0 Then
                Compile_Single_Event()
            Else
                Compile_Directory()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks Programs from the current ProgramCount up to index 3. For each title it finds the
    ''' window, posts WM_CLOSE and waits for its process, so each title is tried twice.
    ''' </summary>
    Private Sub CloseCompilerWindow(ByVal MultiOffset As String)
        Map_Toggle = 0
        Dim Process_Handle As Long
        Dim Window_Handle As Long
        Dim Process_Id As Long
        Programs(0) = "Event_decompiler_2"
        Programs(1) = "Event_decompiler_2"
        Programs(2) = "Event_compiler_2"
        Programs(3) = "Event_compiler_2"
        Programs(4) = ""
        While ProgramCount < 4
            Window_Handle = FindWindow(vbNullString, Programs(ProgramCount))
            ' During a compile run, a window with the third title still open counts as an error in
            ' the event at MultiOffset. Error_Check is set only with the first message; later
            ' messages are appended.
            If ProgramCount = 2 And Window_Handle <> 0 And MultiCompile = 1 Then
                If Error_Message = "" Then
                    Error_Message = "Error found in Event written to Offset " & MultiOffset & "."
                    Error_Check = 1
                Else
                    Error_Message = Error_Message & vbCrLf & "Error found in Event written to Offset " & MultiOffset & "."
                End If
            End If
            GetWindowThreadProcessId(Window_Handle, Process_Id)
            ' SYNCHRONIZE is enough for the wait below.
            Process_Handle = OpenProcess(SYNCHRONIZE, 0, Process_Id)
            ' Posting WM_CLOSE asks the window to close and returns without waiting.
            PostMessage(Window_Handle, WM_CLOSE, 0, 0)
            ' INFINITE waits without limit, so the form stays busy until that process exits.
            WaitForSingleObject(Process_Handle, INFINITE)
            Window_Handle = FindWindow(vbNullString, Programs(ProgramCount))
            ProgramCount += 1
        End While
        ' Resets the counter to zero so the next call starts again at index 0.
        ProgramCount = Nothing
    End Sub
    Public Sub Compile_Single_Event()
        Map_Toggle = 0
        Form5.Close()
        MultiCompile = 0
        If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory() & "TEST.EVT") = True Then
            If File.Exists(AppDomain.CurrentDomain.BaseDirectory() & "event.txt") = True Then
                ' MultiCompile is 0 here, so this call only closes leftover windows and records
                ' nothing.
                CloseCompilerWindow("")

                Dim Open_Event As New StreamReader(AppDomain.CurrentDomain.BaseDirectory() & "event.txt")
                Offset = Open_Event.ReadToEnd
                Open_Event.Close()
                ' Trace: for text starting "Offset(x00034000)", InStr returns 1 and seven
                ' characters are removed. Remove(8) leaves "x0003400", and adding "0" gives
                ' "x00034000".
                Offset = Offset.Remove(0, InStr(Offset, "Offset(x") + 6)
                Offset = Offset.Remove(8)
                Offset = Offset & "0"

                ' The compiler starts hidden and Shell returns at once; the waiting happens in
                ' CloseCompilerWindow.
                Shell("Event_Compiler_2.01b.exe", vbHide, False, -1)
                ' Setting MultiCompile to 1 only around this call limits error logging to the
                ' compiler's own run.
                MultiCompile = 1
                Call CloseCompilerWindow(Offset)
                MultiCompile = 0
                If Error_Check = 0 Then
                    MsgBox("Event Compiled successfully to Offset " & Offset & "!", , "EasyVent Editor Super Perfect v1.7 by SampleModder")
                Else
                    MsgBox(Error_Message & vbCrLf & "Please proofread your Event and try again!", , "EasyVent Editor Super Perfect v1.7 by SampleModder")
                    ' Clears the flag and message so the next compile reports only its own errors.
                    Error_Check = 0
                    Error_Message = ""
                End If
            Else
                MsgBox("You forgot to Save an event.txt file!  You can't compile what doesn't exist!  Save one and try again!", , "EasyVent Editor Super Perfect v1.7 by SampleModder")
            End If
        Else
            MsgBox("You forgot to place your TEST.EVT file into the main Folder!  Can't Compile without anything to Compile to!  Add it in and try again!", , "EasyVent Editor Super Perfect v1.7 by SampleModder")
        End If

    End Sub
End Class
