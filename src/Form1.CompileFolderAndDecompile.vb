Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compiles the event scripts found under Directory one index at a time. Each matching script
    ''' is copied to event.txt in the program folder, and then the external compiler is run.
    ''' </summary>
    Public Sub Compile_Directory()
        Map_Toggle = 0
        Form5.Close()
        MultiCompile = 1
        ' The combo box text names the folder, unless it still shows the prompt.
        If ComboBox4.Text <> "Choose/Type an Event-Containing Folder to Open From or Save To" Then Directory = ComboBox4.Text
        If (IO.Directory.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory)) Or (Directory = "Decompiled TEST.EVT (PSX Events.txt Notepad File)") Then
            ' Nothing in this method reads TEST.EVT. Its presence only decides whether the loop
            ' runs or the missing-file message is shown.
            If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "\TEST.EVT") Then
                ' The step strings are hex and are read with base 16 on every pass, so Low_Step is
                ' 8192 per index and High_Step is 1 per index.
                Dim Low_Step As String = "2000"
                Dim High_Step As String = "1"
                Dim Low As String = "4000"
                Dim High As String = "2"
                ' Low_Value, High_Value and Event_Text are all assigned before they are read on
                ' every pass, so their starting values never reach a file name or event.txt.
                Dim Low_Value As Integer = 8192
                Dim High_Value As Integer = 1
                Dim Previous_Low As String = "2000"
                Dim Event_Text As String = ""
                ' Indices run up to 498. The counter is left at 1 after a run, so the first run
                ' starts at 0 and later runs start at 1.
                Do While Compile_Loop < 499
                    ' Previous_Low holds the offset from the previous pass, or "4000" before the
                    ' first pass. CloseCompilerWindow is therefore given the prior index's value,
                    ' not the current one.
                    Previous_Low = Low
                    ' Each index gives two keys: an offset of index × 0x2000 and a short id equal
                    ' to the index. Index 5 gives Low_Value 40960 and High_Value 5. The last
                    ' index, 498, gives 4079616 (0x3E4000) and 498 (0x1F2).
                    Low_Value = Convert.ToInt32(Low_Step, 16) * Compile_Loop
                    High_Value = Convert.ToInt32(High_Step, 16) * Compile_Loop
                    ' Hex returns uppercase digits with no prefix and no leading zeros, so index 0
                    ' gives "0" for both. The padding loops below turn that into "00000000" and
                    ' "000".
                    Low = Hex(Low_Value)
                    High = Hex(High_Value)
                    ' Pads the offset to eight hex digits, so index 5 gives "0000A000" and index
                    ' 498 gives "003E4000".
                    Do Until (Mid(Low, 8, 1) = "") = False
                        ' Mid returns an empty string when position 8 is past the end, so the loop
                        ' stops once Low reaches eight characters. A longer value would pass
                        ' through unchanged.
                        Low = "0" & Low
                    Loop
                    ' Pads the short id to three hex digits, so index 26 gives "01A".
                    Do Until (Mid(High, 3, 1) = "") = False
                        ' This uses the same end-of-string test at position 3. The largest id
                        ' reached is 1F2, so High never needs more than three digits.
                        High = "0" & High
                    Loop
                    Decimal_Script = "&H" & High
                    ' Val reads the "&H" prefix as hexadecimal and the Double result is stored
                    ' back as text. So "01A" becomes "26", which the loop below pads to "026".
                    ' Names such as EVT_026_01A.txt need both forms.
                    Decimal_Script = Val(Decimal_Script)
                    ' The decimal form is padded to three characters the same way, so index 5
                    ' gives "005" and index 498 stays "498".
                    Do Until (Mid(Decimal_Script, 3, 1) = "") = False
                        Decimal_Script = "0" & Decimal_Script
                    Loop
                    ' Chosen_Event and Offset are the same fields that Button1_Click fills. After
                    ' a run they keep the values of index 498, and Offset then holds the full
                    ' "Offset(x...)" header, not the bare offset that Button1_Click stores.
                    Chosen_Event = "Event " & Low
                    ' This exact text is both the header searched for in PSX Events.txt and one of
                    ' the file names tried below, for example "Offset(x0000A000).txt" for index 5.
                    Offset = "Offset(x" & Low & ")"
                    ' The call runs at the start of every pass, whether or not anything was
                    ' compiled for the previous index.
                    CloseCompilerWindow(Previous_Low)
                    ' Only the first existing name is compiled for an index. The order is Event
                    ' <offset>.txt, Event <offset>\event.txt, the PSX Events.txt section,
                    ' EVT_<decimal>_<id>.txt, EVT_<decimal>_<id>\event.txt, Event <offset>
                    ' 0x<id>.txt, the Offset(x...) name, <id>.txt, x<id>.txt, 0x<id>.txt, and then
                    ' the folder forms. Moving a name ahead of another changes which file wins
                    ' when both exist.
                    If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & ".txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & ".txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        ' The marker is added here and again in the written string, so event.txt
                        ' holds two marker lines at each end of the script.
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        ' Creating the writer from a path truncates any existing event.txt, so
                        ' only the current script reaches the compiler.
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        ' Close flushes the writer. It must come before Shell, or the compiler
                        ' could read a partly written event.txt.
                        Write.Close()
                        ' Shell waits for the compiler to end before the loop moves on and the next
                        ' match rewrites event.txt.
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & "\event.txt") Then
                        ' This is the folder form of the first name, for example "Event
                        ' 0000A000\event.txt" for index 5.
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & "\event.txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf (Directory = "Decompiled TEST.EVT (PSX Events.txt Notepad File)") And IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "\PSX Events.txt") Then
                        ' The whole of PSX Events.txt is reread for each index that reaches this
                        ' branch.
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "\PSX Events.txt")
                        Dim Psx_Text As String = Sr.ReadToEnd
                        Sr.Close()
                        ' If this offset header is absent, nothing is compiled for this index. The
                        ' file names below are not tried either, because this ElseIf already
                        ' matched.
                        If InStr(Psx_Text, Offset) <> 0 Then
                            ' Replacing the header with "~~" and splitting on "~" leaves the text
                            ' after the header in Cut(2). Cut(1) is the empty piece between the
                            ' two tildes.
                            Psx_Text = Replace(Psx_Text, Offset, "~~")
                            ' Cut(2) is the text after the header only when no "~" appears earlier
                            ' in the file. Each earlier tilde shifts the pieces by one.
                            Dim Cut = Psx_Text.Split("~")
                            ' The section ends at the first underscore after the header. The
                            ' header is put back in front before writing.
                            Dim Cut2 = Cut(2).Split("_")
                            ' Offset is joined directly to the text that followed it, so the
                            ' header is restored with that text's original line break.
                            Cut2(0) = "//____Don't Remove This Comment" & vbNewLine & Offset & Cut2(0) & vbNewLine & "//____Don't Remove This Comment"
                            Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                            Write.Write("//____Don't Remove This Comment" & vbNewLine & Cut2(0) & vbNewLine & "//____Don't Remove This Comment")
                            Write.Close()
                            Shell("Event_Compiler_2.01b.exe", vbHide, True)
                        End If
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & High & ".txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & High & ".txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & High & "\event.txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & High & "\event.txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " 0x" & High & ".txt") Then
                        ' For index 5, the name tried here is "Event 0000A000 0x005.txt".
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " 0x" & High & ".txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & ".txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & ".txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & High & ".txt") Then
                        ' This and the next two branches try the bare id with no prefix, with "x"
                        ' and with "0x". Index 5 gives "005.txt", "x005.txt" and "0x005.txt".
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & High & ".txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & High & ".txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & High & ".txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & High & ".txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & High & ".txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " 0x" & High & "\event.txt") Then
                        ' These are the folder forms. Index 5 gives "Event 0000A000
                        ' 0x005\event.txt", then "0000A000\event.txt", "005\event.txt",
                        ' "x005\event.txt" and "0x005\event.txt".
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " 0x" & High & "\event.txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Low & "\event.txt") Then
                        ' This is the only name that uses the padded offset on its own, without
                        ' the "Event " prefix.
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Low & "\event.txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & High & "\event.txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & High & "\event.txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & High & "\event.txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & High & "\event.txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & High & "\event.txt") Then
                        Dim Sr As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & High & "\event.txt")
                        Event_Text = Sr.ReadToEnd
                        Sr.Close()
                        Event_Text = "//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment"
                        Dim Write As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "\event.txt")
                        Write.Write("//____Don't Remove This Comment" & vbNewLine & Event_Text & vbNewLine & "//____Don't Remove This Comment")
                        Write.Close()
                        Shell("Event_Compiler_2.01b.exe", vbHide, True)
                    End If
                    ' Compile_Loop is not a local, so its value stays in place between calls. This
                    ' is why the reset at the end of the method matters.
                    Compile_Loop = Compile_Loop + 1
                Loop
                ' CloseCompilerWindow sets Error_Check and Error_Message for each event that
                ' stopped on an error. Both are cleared after a failure report.
                If Error_Check = 0 Then
                    ' The last call to CloseCompilerWindow in this run was at the start of the
                    ' pass for index 498. The check therefore covers what that call and the
                    ' earlier ones recorded.
                    MsgBox("You successfully Compiled all valid Events at " & Directory & "!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by SampleModder")
                Else
                    MsgBox(Error_Message & vbNewLine & "Please error-check these events and try again!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by SampleModder")
                    Error_Check = 0
                    Error_Message = ""
                End If
            Else
                MsgBox("You forgot to place your TEST.EVT file into the main Folder!  Can't Compile without anything to Compile to!  Add it in and try again!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by SampleModder")
            End If
        Else
            MsgBox("Invalid Directory chosen!  Please choose or enter a valid Directory and try again!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by SampleModder")
        End If
        ' The reset also runs when the folder or TEST.EVT check failed and the loop never started.
        Compile_Loop = 1
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Map_Toggle = 0
        If MsgBox("If you're editing your PSX Events Folder or PSX Events.txt Notepad File, Decompiling TEST.EVT will overwrite them, so make sure they're backed up first.  Are you sure you want to continue with Decompiling TEST.EVT?", vbYesNo, "EasyVent Editor Super Perfect v1.7 by SampleModder") = vbYes Then
            ' The path here has no backslash before TEST.EVT, while Compile_Directory adds one.
            ' Both rely on BaseDirectory ending in a separator.
            If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "TEST.EVT") Then
                CloseCompilerWindow("")
                Shell("Event Decompiler 2\Event_Decompiler_2.04.exe", vbHide)
                Shell("Event_Decompiler_2.04.exe", vbHide)
                MsgBox("Your Events were successfully Decompiled from the provided TEST.EVT!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by SampleModder")
            Else
                MsgBox("You forgot to place you TEST.EVT into the main Folder!  Can't Decompile without something to Decompile!  Add it in and try again!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by SampleModder")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the helper forms together with the main window.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' When Form1 closes, every numbered helper form from Form2 to Form8 is closed with it.
        Form2.Close()
        Form3.Close()
        Form4.Close()
        Form5.Close()
        Form6.Close()
        Form7.Close()
        Form8.Close()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The form receives F1 while a child control has focus only if its KeyPreview property is
        ' True.
        If e.KeyCode = Keys.F1 Then
            Map_Toggle = 0
            ' F1 shows the README through Form8 only when the file exists and the user agrees.
            If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "EasyVent Editor Super Perfect v1.7 README.txt") Then
                ' On this single-line If, the two statements joined by the colon both run only
                ' when the user answers Yes. Focus brings Form8 forward if it was already open.
                If MsgBox("Would you like to open the README file for help?", vbYesNo, "EasyVent Editor Super Perfect v1.7 by SampleModder") = vbYes Then Form8.Show() : Form8.Focus()
            Else
                MsgBox("README not found!  Sorry!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by SampleModder")
            End If
        End If
    End Sub
End Class
