' Stand-in for the outside event compiler that the program runs as Event_Compiler_2.01b.exe. It does
' not compile the game's event language: it writes the text of event.txt, as it stands, into the
' 0x2000-byte slot of TEST.EVT that the first Offset(x........) of the text names, zero-filled.
Imports System.IO

Module EventCompiler

    Function Main() As Integer
        Dim Event_Text As Byte() = File.ReadAllBytes("event.txt")
        Dim Script As String = Text.Encoding.UTF8.GetString(Event_Text)
        Dim At As Integer = Script.IndexOf("Offset(x")
        Dim Digits As String = If(At < 0, "", Mid(Script, At + 9, 8))
        If Not Text.RegularExpressions.Regex.IsMatch(Digits, "^[0-9A-Fa-f]{8}$") Then
            Console.WriteLine("event.txt has no Offset(x........) with eight hex digits.")
            Return 1
        End If
        Dim Offset As Long = Convert.ToInt64(Digits, 16)
        If Offset Mod &H2000 <> 0 Or Offset < &H2000 Or Offset > &H3E6000 Then
            Console.WriteLine("Offset x" & Digits & " is not a multiple of x2000 from x00002000 to x003E6000.")
            Return 1
        End If
        If Event_Text.Length > &H2000 Then
            Console.WriteLine("event.txt is " & Event_Text.Length & " bytes long; an event slot holds 8192.")
            Return 1
        End If
        Dim Slot(&H1FFF) As Byte
        Event_Text.CopyTo(Slot, 0)
        Using Evt As New FileStream("TEST.EVT", FileMode.Open, FileAccess.Write)
            Evt.Seek(Offset, SeekOrigin.Begin)
            Evt.Write(Slot, 0, Slot.Length)
        End Using
        Return 0
    End Function

End Module
