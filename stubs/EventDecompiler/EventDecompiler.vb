' Stand-in for the outside event decompiler that the program runs as Event_Decompiler_2.04.exe. It does
' not decompile the game's event language: each 0x2000-byte slot of TEST.EVT from 0x2000 to 0x3E6000
' that does not start with a zero byte holds an event whose text runs to its first zero byte. The copy
' beside the program writes them all, in offset order, into PSX Events.txt; the copy in the Event
' Decompiler 2 folder writes each into PSX Events\Event XXXXXXXX.txt, so the two never write one file.
Imports System.IO

Module EventDecompiler

    Sub Main()
        Dim Evt As Byte() = File.ReadAllBytes("TEST.EVT")
        Dim One_File_Each As Boolean = Reflection.Assembly.GetEntryAssembly().Location.Contains("Event Decompiler 2")
        Dim All_Events As New MemoryStream()
        If One_File_Each Then Directory.CreateDirectory("PSX Events")
        For Offset As Integer = &H2000 To Math.Min(&H3E6000, Evt.Length - 1) Step &H2000
            If Evt(Offset) = 0 Then Continue For
            Dim Slot_Length As Integer = Math.Min(&H2000, Evt.Length - Offset)
            Dim Length As Integer = Array.IndexOf(Evt, CByte(0), Offset, Slot_Length) - Offset
            If Length < 0 Then Length = Slot_Length
            If One_File_Each Then
                Using Event_File As New FileStream(Path.Combine("PSX Events", "Event " & Offset.ToString("X8") & ".txt"), FileMode.Create)
                    Event_File.Write(Evt, Offset, Length)
                End Using
            Else
                All_Events.Write(Evt, Offset, Length)
                All_Events.Write({13, 10}, 0, 2)
            End If
        Next
        If Not One_File_Each Then File.WriteAllBytes("PSX Events.txt", All_Events.ToArray())
    End Sub

End Module
