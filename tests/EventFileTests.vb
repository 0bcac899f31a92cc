Imports System.IO
Imports WindowsApplication1.My

''' <summary>
''' Open Indexed Event and Save As Event.txt, with Form6's backup question.
''' </summary>
Public Class EventFileTests

    ''' <summary>
    ''' A blank line sits inside the event, so an exact comparison also checks that inner line
    ''' endings survive.
    ''' </summary>
    Const Event_Text As String = "Offset(x00004000)" & vbCrLf & vbCrLf & "EventEnd()"
    ''' <summary>
    ''' Save writes this marker on its own line before and after the event text.
    ''' </summary>
    Const Marker As String = "//____Don't Remove This Comment"

    ''' <summary>
    ''' Types an event name, a folder and the event, then saves with Form6's answer and returns the
    ''' messages.
    ''' </summary>
    Shared Function Save(ByVal Main_Window As WindowsApplication1.Form1, ByVal Answer As String, Optional ByVal Typed_Folder As String = "Typed Folder", Optional ByVal Name As String = "Event 00004000 0x002 Test", Optional ByVal Text As String = Event_Text) As List(Of String)
        Directory.CreateDirectory(Path.Combine(Folder, "Typed Folder"))
        Main_Window.ComboBox1.Text = Name
        Main_Window.ComboBox4.Text = Typed_Folder
        Main_Window.TextBox1.Text = Text
        ' Save opens Form6 with its backup question.
        Main_Window.Button2.PerformClick()
        ' Yes is Button1, storing 6. No is Button2, storing 7. Either then runs the save.
        Dim Button = If(Answer = "Yes", MyProject.Forms.Form6.Button1, MyProject.Forms.Form6.Button2)
        Return Answered(Sub() Button.PerformClick())
    End Function

    <Fact>
    Public Sub Save_with_a_backup_writes_event_txt_the_backup_and_the_typed_folder()
        Run(Sub(Main_Window)
                Dim Messages = Save(Main_Window, "Yes")
                ' The expected file is marker, CrLf, event, CrLf, marker.
                Dim Expected = Marker & vbCrLf & Event_Text & vbCrLf & Marker
                Assert.Equal(Expected, Written("event.txt"))
                ' The backup keeps the typed name, plus .txt, in Custom Event Directory.
                Assert.Equal(Expected, Written("Custom Event Directory/Event 00004000 0x002 Test.txt"))
                Assert.Equal(Expected, Written("Typed Folder/Event 00004000 0x002 Test.txt"))
                ' The three destinations are reported in one message, one line each.
                Assert.Equal({"Event written to event.txt, waiting to compile!" & vbCrLf &
                              "Event written to Custom Event Directory, waiting to compile!" & vbCrLf &
                              "Event written to chosen Directory, waiting to compile!"}, Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub Save_without_a_backup_skips_the_backup_and_stops_asking_once_told()
        Run(Sub(Main_Window)
                ' Ticking the box before No keeps answer 7 and stops the question.
                MyProject.Forms.Form6.CheckBox1.Checked = True
                Save(Main_Window, "No")
                Assert.True(File.Exists(Path.Combine(Folder, "event.txt")))
                Assert.True(File.Exists(Path.Combine(Folder, "Typed Folder/Event 00004000 0x002 Test.txt")))
                Assert.Empty(Directory.GetFiles(Path.Combine(Folder, "Custom Event Directory")))

                ' Deleting event.txt proves that the next save writes it again.
                File.Delete(Path.Combine(Folder, "event.txt"))
                Main_Window.ComboBox1.Text = "Intro Scene"
                Dim Messages = Answered(Sub()
                                            Main_Window.Button2.PerformClick()
                                            ' Shown is raised through the message queue, so
                                            ' DoEvents lets Form6_Shown run and save at once with
                                            ' the kept answer.
                                            Application.DoEvents()
                                        End Sub)
                ' Only the save's own message appears; Form6 asks nothing.
                Assert.Single(Messages)
                Assert.True(File.Exists(Path.Combine(Folder, "event.txt")))
                Assert.True(File.Exists(Path.Combine(Folder, "Typed Folder/Intro Scene.txt")))
                Assert.Empty(Directory.GetFiles(Path.Combine(Folder, "Custom Event Directory")))
            End Sub)
    End Sub

    <Fact>
    Public Sub Save_to_the_decompiled_entry_rewrites_an_opened_event_and_adds_a_missing_one_after_the_slot_before()
        Run(Sub(Main_Window)
                Const Decompiled As String = "Decompiled TEST.EVT (PSX Events.txt Notepad File)"
                ' The old event is followed by a marker, the form that saved events take in this
                ' file.
                File.WriteAllText(Path.Combine(Folder, "PSX Events.txt"), "Offset(x00004000) old" & vbCrLf & Marker)
                Main_Window.ComboBox4.Text = Decompiled
                Main_Window.ComboBox1.Text = "Event 00004000 0x002 Test"
                Main_Window.Button1.PerformClick()
                Assert.StartsWith("Offset(x00004000) old", Main_Window.TextBox1.Text)
                Dim Messages = Save(Main_Window, "No", Decompiled)
                Assert.Equal({"Event written to event.txt, waiting to compile!" & vbCrLf & "Event written to PSX Events.txt, waiting to compile!"}, Messages)
                Dim Psx = Written("PSX Events.txt")
                Assert.Contains(Event_Text, Psx)
                ' The saved text replaces the old event instead of being added beside it.
                Assert.DoesNotContain("old", Psx)

                ' 0x6000 is not yet in the file, so the event is added rather than rewritten.
                Messages = Save(Main_Window, "No", Decompiled, "Event 00006000 0x003 Test", "Offset(x00006000) added")
                Assert.EndsWith("Event written to PSX Events.txt, waiting to compile!", Messages.Single())
                Psx = Written("PSX Events.txt")
                ' The added event must come after the 0x4000 event, the slot before it.
                Assert.InRange(Psx.IndexOf("Offset(x00006000) added"), Psx.IndexOf(Event_Text) + 1, Integer.MaxValue)

                ' The first slot goes to the start of the file, and an "EVT_<decimal>_<hex>" name
                ' saves into the slot of its script number.
                Save(Main_Window, "No", Decompiled, "Event 00002000 0x001 Test", "Offset(x00002000) first")
                ' This name has no Offset in it, yet it replaces the 0x4000 event, as the next
                ' assertions show.
                Save(Main_Window, "No", Decompiled, "EVT_002_002", "Offset(x00004000) renamed")
                Psx = Written("PSX Events.txt")
                ' The 0x2000 event comes first, straight after the marker with no line break
                ' between.
                Assert.StartsWith(Marker & "Offset(x00002000) first", Psx)
                Assert.Contains("Offset(x00004000) renamed", Psx)
                Assert.DoesNotContain(Event_Text, Psx)
                Assert.Contains("Offset(x00006000) added", Psx)

                ' A name without an offset is refused for PSX Events.txt.
                Messages = Save(Main_Window, "No", Decompiled, "Intro Scene")
                Assert.EndsWith("PSX Events specified offset is invalid!  Please use a valid offset in your name!", Messages.Single())
                ' A refused name leaves PSX Events.txt exactly as it was.
                Assert.Equal(Psx, Written("PSX Events.txt"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Open_loads_the_typed_event_and_with_both_boxes_on_their_prompts_the_last_one()
        Run(Sub(Main_Window)
                Directory.CreateDirectory(Path.Combine(Folder, "Typed Folder"))
                ' The typed name "Event 00004000 0x002 Test" opens this file, whose name lacks the
                ' " 0x002 Test" tail.
                File.WriteAllText(Path.Combine(Folder, "Typed Folder/Event 00004000.txt"), Event_Text)
                Main_Window.ComboBox4.Text = "Typed Folder"
                Main_Window.ComboBox1.Text = "Event 00004000 0x002 Test"
                Main_Window.Button1.PerformClick()
                Assert.Equal(Event_Text, Main_Window.TextBox1.Text)

                File.WriteAllText(Path.Combine(Folder, "Typed Folder/Event 00004000.txt"), "changed")
                ' With ComboBox1 back on its prompt, Open reloads the last event opened and
                ' rereads its file, so the changed text appears.
                Main_Window.ComboBox1.Text = "Choose/Type a Final Fantasy Tactics Ordered Event or Custom Event"
                Main_Window.Button1.PerformClick()
                Assert.Equal("changed", Main_Window.TextBox1.Text)

                ' A name of exactly 20 characters, the length of the names' cap, opens too.
                File.WriteAllText(Path.Combine(Folder, "Typed Folder/Event 00004000.txt"), "twenty")
                ' Exactly 20 characters: the 14 of "Event 00004000", a space, and "0x002".
                Main_Window.ComboBox1.Text = "Event 00004000 0x002"
                Main_Window.Button1.PerformClick()
                Assert.Equal("twenty", Main_Window.TextBox1.Text)

                ' Short typed names, with and without a space, open the file of that name.
                For Each Typed In {"Intro Scene", "EVT_003_003"}
                    ' Each file holds its own name, so the assertion shows which file was opened.
                    File.WriteAllText(Path.Combine(Folder, "Typed Folder/" & Typed & ".txt"), Typed)
                    Main_Window.ComboBox1.Text = Typed
                    Main_Window.Button1.PerformClick()
                    Assert.Equal(Typed, Main_Window.TextBox1.Text)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Open_after_an_edit_asks_first_and_its_keys_answer()
        Run(Sub(Main_Window)
                Directory.CreateDirectory(Path.Combine(Folder, "Typed Folder"))
                File.WriteAllText(Path.Combine(Folder, "Typed Folder/Event 00004000.txt"), Event_Text)
                Main_Window.ComboBox4.Text = "Typed Folder"
                Main_Window.ComboBox1.Text = "Event 00004000 0x002 Test"
                Main_Window.TextBox1.Text = "edited"
                ' After an edit, Open shows Form2 first and keeps the edit until it is answered.
                Main_Window.Button1.PerformClick()
                Dim Question = MyProject.Forms.Form2
                Assert.True(Question.Visible)
                Assert.Equal("edited", Main_Window.TextBox1.Text)
                ' Ctrl+Y, as the focused button receives it.
                Dim Key_Up = Message.Create(Question.ActiveControl.Handle, &H101, New IntPtr(Keys.Control Or Keys.Y), IntPtr.Zero)
                Dim Arguments As Object() = {Key_Up}
                ' ProcessKeyMessage is non-public, so it is invoked by reflection to hand the key
                ' to that control as if it had been typed.
                GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Question.ActiveControl, Arguments)
                ' After the key, the file's event replaces the edit.
                Assert.Equal(Event_Text, Main_Window.TextBox1.Text)
            End Sub)
    End Sub

End Class
