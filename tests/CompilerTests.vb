Imports System.IO
Imports System.Text
Imports WindowsApplication1.My

''' <summary>
''' Compile Event with Form5's choice, and Decompile TEST.EVT, through the stand-ins in stubs/.
''' </summary>
Public Class CompilerTests

    Shared ReadOnly Test_Evt As String = Path.Combine(Folder, "TEST.EVT")

    ''' <summary>
    ''' Slot rereads the whole file on every call and decodes Length bytes from Offset as UTF-8.
    ''' Because the compiler zero-fills its slot, reading one byte past the text checks that the
    ''' text ends there. For example, the 29-character event below is checked as 30 bytes ending in
    ''' Chr(0).
    ''' </summary>
    Shared Function Slot(ByVal Offset As Integer, ByVal Length As Integer) As String
        Dim Evt = File.ReadAllBytes(Test_Evt)
        Return Encoding.UTF8.GetString(Evt, Offset, Length)
    End Function

    <Fact>
    Public Sub Compile_asks_once_then_compiles_event_txt_into_its_slot()
        Run(Sub(Main_Window)
                ' 4,096,000 zero bytes is 0x3E6000 plus one 0x2000 slot, so the highest slot fits
                ' exactly. Every slot also starts at zero.
                File.WriteAllBytes(Test_Evt, New Byte(4095999) {})
                Dim Event_Text = "Offset(x00004000)" & vbCrLf & "EventEnd()"
                File.WriteAllText(Path.Combine(Folder, "event.txt"), Event_Text)
                ' The first Compile click shows Form5. Ticking CheckBox1 before Button1 makes Keep
                ' store choice 0 and stop the question for this run.
                Main_Window.Button3.PerformClick()
                MyProject.Forms.Form5.CheckBox1.Checked = True
                Dim Messages = Answered(Sub() MyProject.Forms.Form5.Button1.PerformClick())
                Assert.Equal({"Event Compiled successfully to Offset x00004000!"}, Messages)
                Assert.True(Eventually(Function() Slot(&H4000, Event_Text.Length + 1) = Event_Text & Chr(0)))

                ' Only the offset digits contain "4000", so this retargets the event to slot
                ' 0x6000 and leaves EventEnd() as it is.
                File.WriteAllText(Path.Combine(Folder, "event.txt"), Event_Text.Replace("4000", "6000"))
                ' The kept choice sends Compile straight to a single-event compile, so Form5 stays
                ' hidden.
                Messages = Answered(Sub() Main_Window.Button3.PerformClick())
                Assert.Equal({"Event Compiled successfully to Offset x00006000!"}, Messages)
                Assert.False(MyProject.Forms.Form5.Visible)
                ' 17 is the length of "Offset(x00006000)".
                Assert.True(Eventually(Function() Slot(&H6000, 17) = "Offset(x00006000)"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Compile_of_a_folder_puts_each_of_its_events_into_TEST_EVT()
        Run(Sub(Main_Window)
                File.WriteAllBytes(Test_Evt, New Byte(4095999) {})
                Directory.CreateDirectory(Path.Combine(Folder, "Typed Folder"))
                ' The compiler picks the slot from the text's first Offset(x........), not from
                ' the file name, so this file lands at 0x6000.
                File.WriteAllText(Path.Combine(Folder, "Typed Folder/EVT_003_003.txt"), "Offset(x00006000)")
                File.WriteAllText(Path.Combine(Folder, "Typed Folder/Offset(x00008000).txt"), "Offset(x00008000)")
                Main_Window.ComboBox1.Text = "Event 00004000 0x002"
                Main_Window.ComboBox4.Text = "Typed Folder"
                Main_Window.TextBox1.Text = "Offset(x00004000)"
                Main_Window.Button2.PerformClick()
                ' Answering No, value 7, saves without a backup. Saving leaves a third event, for
                ' 0x4000, in Typed Folder.
                Answered(Sub() MyProject.Forms.Form6.Button2.PerformClick())
                Main_Window.Button3.PerformClick()
                ' Button2 keeps choice 1 only when the box is ticked. It is not ticked here, so
                ' the next Compile shows Form5 again.
                Dim Messages = Answered(Sub() MyProject.Forms.Form5.Button2.PerformClick())
                Assert.Equal({"You successfully Compiled all valid Events at Typed Folder!"}, Messages)
                ' Whole 8192-byte slots are read and Contains is used, because saved files wrap
                ' the text in marker lines and the rest of the slot is zero bytes.
                Assert.Contains("Offset(x00004000)", Slot(&H4000, &H2000))
                Assert.Contains("Offset(x00006000)", Slot(&H6000, &H2000))
                Assert.Contains("Offset(x00008000)", Slot(&H8000, &H2000))

                Main_Window.ComboBox4.Text = "Missing Folder"
                Main_Window.Button3.PerformClick()
                Messages = Answered(Sub() MyProject.Forms.Form5.Button2.PerformClick())
                Assert.Equal({"Invalid Directory chosen!  Please choose or enter a valid Directory and try again!"}, Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub Decompile_writes_each_event_to_PSX_Events_txt_and_its_own_file()
        Run(Sub(Main_Window)
                Dim Evt(4095999) As Byte
                ' Each event starts with a nonzero byte and ends at the first zero byte after it,
                ' so each slot yields exactly this text.
                Encoding.UTF8.GetBytes("Offset(x00004000) A").CopyTo(Evt, &H4000)
                Encoding.UTF8.GetBytes("Offset(x00008000) B").CopyTo(Evt, &H8000)
                File.WriteAllBytes(Test_Evt, Evt)
                Dim Messages = Answered(Sub() Main_Window.Button4.PerformClick(), "Yes")
                Assert.Equal("Your Events were successfully Decompiled from the provided TEST.EVT!", Messages.Last())
                Assert.True(Eventually(Function() Written("PSX Events.txt") = "Offset(x00004000) A" & vbCrLf & "Offset(x00008000) B" & vbCrLf))
                Assert.True(Eventually(Function() Written("PSX Events/Event 00004000.txt") = "Offset(x00004000) A"))
                Assert.True(Eventually(Function() Written("PSX Events/Event 00008000.txt") = "Offset(x00008000) B"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Without_TEST_EVT_compile_and_decompile_ask_for_it()
        Run(Sub(Main_Window)
                ' event.txt is present but Folder has no TEST.EVT.
                File.WriteAllText(Path.Combine(Folder, "event.txt"), "Offset(x00004000)")
                Main_Window.Button3.PerformClick()
                Dim Messages = Answered(Sub() MyProject.Forms.Form5.Button1.PerformClick())
                Messages.AddRange(Answered(Sub() Main_Window.Button4.PerformClick(), "Yes"))
                Assert.StartsWith("You forgot to place your TEST.EVT file into the main Folder!", Messages(0))
                ' The two warnings are worded differently, so each must match its own text
                ' exactly.
                Assert.StartsWith("You forgot to place you TEST.EVT into the main Folder!", Messages(2))
            End Sub)
    End Sub

End Class
