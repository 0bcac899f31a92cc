' Loads an event's text into TextBox1. It builds several candidate names from the selected combo
' box entry and checks for matching files under the application folder. The entry supplies a
' three-character script code, which is also converted from hex to a decimal string, and a
' trailing name. These combine with the shared fields Chosen_Event, Chosen_Event_Untouched, Offset
' and Directory to form candidate paths, tried in a fixed order where the first existing file
' wins. One folder value instead reads a section of PSX Events.txt, and when nothing matches a
' Setup Event template is written; the method ends by recording Offset, the script code and the
' loaded text.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Sub Load_Event_To_Textbox()

        ' Resets the map toggle and closes Form2 before any new text is loaded.
        Map_Toggle = 0
        Form2.Close()

        ' For any other flag value, everything down to the closing snapshot is skipped, so the
        ' snapshot then records whatever TextBox1 already held.
        If Yes_I_Fucking_Saved_Goddamnit = 6 Or Yes_I_Fucking_Saved_Goddamnit = 8 Then 'If event being loaded is event-specific script containing or script to script

            Chosen_Event_With_Script = ComboBox1.Text

            ' ComboBox6 takes precedence over ComboBox1 when it was the last event list clicked.
            If Last_Clicked_Event_Scroller = 1 Then

                Chosen_Event_With_Script = ComboBox6.Text

            End If

            ' This takes the three characters at index 17 to 19 of the entry text, which is first
            ' padded with spaces to 20 characters. A "~" already in the text would shift the split
            ' pieces.
            Chosen_Event_With_Script = Chosen_Event_With_Script.PadRight(20)
            Chosen_Event_With_Script = Chosen_Event_With_Script.Insert(17, "~")
            Script_Finder = Chosen_Event_With_Script.Split("~")
            Script_Finder(1) = Script_Finder(1).Insert(3, "~")
            Script_Finder = Script_Finder(1).Split("~")
            Event_Script = Script_Finder(0)
            ' Prefixing "&H" lets Val read the three characters as hex, so the script code 01F
            ' becomes 31; padding below turns it into 031.
            Decimal_Script = "&H" + Event_Script
            Decimal_Script = Val(Decimal_Script)
            ' Chosen_Event_Untouched arrives from outside this method; a colon and its following
            ' space are removed together, so "A: B" becomes "AB".
            Chosen_Event_Untouched = Chosen_Event_Untouched.Replace(": ", "")
            Chosen_Event_With_Script = Chosen_Event_Untouched
            ' Splits at the first space only. Without a space, Name_Holster(1) is Nothing.
            Name_Holster = Split(Chosen_Event_Untouched, " ", 2)
            ' Guarantees two slots so the path checks below can index Name_Holster(1) without an
            ' out-of-range error when there was no space.
            ReDim Preserve Name_Holster(1)

            ' Strips a leading eight-digit hex field plus its separator, so "0001F000 Name" leaves
            ' "Name". Len of Nothing is 0, and AndAlso then skips the Remove call.
            If Len(Name_Holster(1)) > 8 AndAlso IsNumeric("&H" + Name_Holster(1).Remove(8)) Then

                Name_Holster(1) = Name_Holster(1).Remove(0, 9)

            End If

            ' Caps this key at the same 20-character width used when the script code was cut out,
            ' so it differs from Chosen_Event_Untouched only for longer names.
            If Chosen_Event_With_Script.Length > 20 Then

                Chosen_Event_With_Script = Chosen_Event_With_Script.Remove(20)

            End If

            ' Left-pads with zeros until a third character exists, so the code is at least three
            ' characters long.
            While Mid(Event_Script, 3, 1) = ""

                Event_Script = "0" + Event_Script

            End While

            ' Same zero padding for the decimal form, so 31 becomes 031 to match the EVT_ file
            ' naming.
            While Mid(Decimal_Script, 3, 1) = ""

                Decimal_Script = "0" + Decimal_Script

            End While

            ' While the prompt text is still shown, Directory keeps the value it had before this
            ' call.
            If ComboBox4.Text <> "Choose/Type an Event-Containing Folder to Open From or Save To" Then

                Directory = ComboBox4.Text

            End If

            ' Every path below is built from the application base directory plus Directory, and
            ' the first existing file wins, so the order of these branches sets the lookup
            ' priority. Chosen_Event is read as it stands on entry.
            If IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf Chosen_Event = "" Then

                ' Reached only when Directory\.txt is missing. No file is read, so TextBox1 keeps
                ' its current text and the final snapshot records that.
                MsgBox("Please choose an Event from the Event Index List or type in a valid Event for the chosen Directory.", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by ExampleModder")

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf Directory = "Decompiled TEST.EVT (PSX Events.txt Notepad File)" Then

                ' This branch is chosen by the folder text alone, not by a file check, so no later
                ' candidate is tried for it. The file is read from the base directory itself, not
                ' under Directory.
                Dim Psx_Open As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "PSX Events.txt")
                Dim Psx_Text As String = Psx_Open.ReadToEnd
                Psx_Open.Close()
                ' From here on Offset holds the whole marker text, such as Offset(x0001F000), and
                ' that is what Previous_Offset receives at the end.
                Offset = "Offset(x" + Offset + ")"

                If InStr(Psx_Text, Offset) > 0 Then

                    ' Replacing the marker with two tildes makes element 2 of the split the text
                    ' after the first occurrence. Element 1 is the empty piece between the tildes.
                    Psx_Text = Replace(Psx_Text, Offset, "~~")
                    Dim Replace_Array() As String = Psx_Text.Split("~")
                    ' Only the text up to the next underscore is kept as this event's body.
                    Replace_Array = Replace_Array(2).Split("_")
                    ' The marker is put back in front so the loaded text starts with its own
                    ' Offset line.
                    TextBox1.Text = Offset + Replace_Array(0)

                Else

                    ' TextBox1 is left as it was when the marker is absent.
                    MsgBox("Could not find specified Offset in the Decompiled TEST.EVT (PSX Events.txt Notepad File) file.  Either an invalid Offset or Vanilla Setup Event was specified.", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by ExampleModder")

                End If

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & ".txt") Then

                ' With code 01F, the name tried is EVT_031_01F.txt, combining the decimal and hex
                ' forms.
                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & ".txt") Then

                ' The untouched name is tried before the 20-character cut version.
                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & ".txt") Then

                ' Offset here is the value held on entry; this method only changes it in the PSX
                ' branch and the fallback below.
                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & ".txt") Then

                ' The bare hex script code is tried first, then with an x prefix, then with 0x.
                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " " & Name_Holster(1) & ".txt") Then

                ' These branches repeat the keys with a space and the trailing name appended. When
                ' Name_Holster(1) is Nothing it concatenates as an empty string, leaving a name
                ' that ends in a space before the extension.
                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " " & Name_Holster(1) & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & " " & Name_Holster(1) & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & " " & Name_Holster(1) & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\EVT_" & Decimal_Script & "_" & Event_Script & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & " " & Name_Holster(1) & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & " " & Name_Holster(1) & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & " " & Name_Holster(1) & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & " " & Name_Holster(1) & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & " " & Name_Holster(1) & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & " " & Name_Holster(1) & ".txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & " " & Name_Holster(1) & ".txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & "\event.txt") Then

                ' For these keys, event.txt inside a folder is only tried after every flat-file
                ' form, including the named ones. Chosen_Event and the EVT_ keys had their folder
                ' form checked right after their flat file.
                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & " " & Name_Holster(1) & "\event.txt") Then

                ' The last group tries folders named by each key plus the trailing name.
                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_Untouched & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & " " & Name_Holster(1) & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Chosen_Event_With_Script & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & " " & Name_Holster(1) & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Offset & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & " " & Name_Holster(1) & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\" & Event_Script & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & " " & Name_Holster(1) & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\x" & Event_Script & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            ElseIf IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & " " & Name_Holster(1) & "\event.txt") Then

                Dim Process_File As New System.IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & Directory & "\0x" & Event_Script & " " & Name_Holster(1) & "\event.txt")
                TextBox1.Text = Process_File.ReadToEnd()
                Process_File.Close()

            Else

                ' Keeps only the first seven characters of Chosen_Event so the prefix can be
                ' compared with "Event 0".
                Chosen_Event = Chosen_Event.Insert(7, "~")
                Event_Finder = Chosen_Event.Split("~")
                Chosen_Event = Event_Finder(0)

                If Chosen_Event = "Event 0" Then

                    ' Re-reads the full entry from the same combo box choice as at the top,
                    ' because Chosen_Event was just cut to seven characters.
                    Chosen_Event = ComboBox1.Text
                    If Last_Clicked_Event_Scroller = 1 Then

                        Chosen_Event = ComboBox6.Text

                    End If
                    ' The offset is taken from the first 14 characters, so shorter entries cannot
                    ' supply one and TextBox1 is left unchanged.
                    If Chosen_Event.Length < 14 Then

                        MsgBox("Please increase length of file name to 14 characters or more to reference it by Offset.", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by ExampleModder")

                    Else

                        Chosen_Event = Chosen_Event.Insert(14, "~")
                        Event_Finder = Chosen_Event.Split("~")
                        Chosen_Event = Event_Finder(0)
                        ' An entry beginning "Event 0001F000" gives Offset 0001F000, which is
                        ' written into the template's Offset line.
                        Offset = Replace(Chosen_Event, "Event ", "")
                        TextBox1.Text = "//This is a Setup Event Currently.  Setup Events are the first Event used in the sequence in order to allow the game to load the map.  Edit only if you no longer need a Setup Event at this Offset." & vbNewLine & "Offset(x" + Offset + ")" & " //Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & vbNewLine & vbNewLine & "EventEnd()" & vbNewLine & "//Place all text for DisplayMessage commands below the EventEnd() command."

                    End If
                Else
                    ' Entries not starting with "Event 0" get the template with a placeholder
                    ' offset, and Offset itself keeps its entry value.
                    TextBox1.Text = "//This is a Setup Event Currently.  Setup Events are the first Event used in the sequence in order to allow the game to load the map.  Edit only if you no longer need a Setup Event at this Offset." & vbNewLine & "Offset(x00###000)" & " //Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & vbNewLine & vbNewLine & "EventEnd()" & vbNewLine & "//Place all text for DisplayMessage commands below the EventEnd() command."
                End If
            End If

        End If

        ' These three run on every call, so they record the state after whichever branch ran, or
        ' the untouched state when the flag test failed.
        Previous_Offset = Offset
        Previous_Script = Event_Script
        ' Snapshot of the text exactly as loaded, taken before any edits can be made in TextBox1.
        Loaded_Event = TextBox1.Text

    End Sub

End Class
