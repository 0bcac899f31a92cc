' Declares the designer-generated half of a partial Windows Forms class: its controls, the
' form-wide state its event code shares, a set of default event-script templates, and Win32 entry
' points for finding, closing and waiting on other windows and processes. Field initializers run
' in declaration order when the form is constructed. Values derived from earlier fields, such as
' Offset and the templates that embed it, therefore capture those earlier fields' starting values.
' The constructor then calls InitializeComponent, and Dispose tears the component container down
' before handing off to the base form.
Imports System
Imports System.Runtime.InteropServices
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' The component container is released only on an explicit Dispose call, not on the
            ' finalizer path where disposing is False, and only if a container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with a Handles clause attach automatically whenever one of
    ''' these control fields is assigned.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button


    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These public fields can be read or set from outside the form. The first starts at 6, and all
    ''' the others start at 0 or an empty string.
    ''' </summary>
    Public Yes_I_Fucking_Saved_Goddamnit As Integer = 6
    Public Stop_Asking_Me_How_To_Compile_My_Shit As Integer = 0
    Public This_Is_How_I_Want_My_Shit_Compiled_Bro As Integer = 0
    Public Generated_Command As String = ""
    Public Fine_Back_Up_My_Damn_Event_Already As Integer = 0
    Public Stop_Asking_If_I_Want_To_Back_Up_My_Shit As Integer = 0

    ''' <summary>
    ''' Private flags and error state start cleared, at 0 or an empty string, when the form is
    ''' built.
    ''' </summary>
    Dim Map_Hidden As Integer = 0

    Dim Map_Toggle As Integer = 0


    Dim Error_Check As Integer = 0

    Dim Error_Message As String = ""

    ''' <summary>
    ''' The Integer 0 is implicitly converted, so this String field starts as "0" rather than as an
    ''' empty string.
    ''' </summary>
    Dim MultiCompile As String = 0

    ''' <summary>
    ''' Programs(4) declares five slots, indices 0 through 4, and every slot starts as Nothing.
    ''' </summary>
    Dim Programs(4) As String
    Dim ProgramCount As Integer = 0
    Dim SearchLoopCheck As Integer = 0
    ''' <summary>
    ''' Compile_Loop starts at 1, unlike the neighbouring counters, which start at 0.
    ''' </summary>
    Dim Compile_Loop As Integer = 1

    Dim Command_Clicked_Once As Integer = 0

    Dim Command_Chosen_Once As String = ""

    ''' <summary>
    ''' As with MultiCompile, the Integer 0 becomes the string "0".
    ''' </summary>
    Dim Last_Clicked_Event_Scroller As String = 0

    Dim Custom_Name As String = "event"


    ''' <summary>
    ''' These are the initial selections. Chosen_Event_With_Script and Chosen_Event_Untouched both
    ''' equal Chosen_Event followed by " 0x" and Event_Script, that is "Event 00004000" with " 0x"
    ''' and "002" gives "Event 00004000 0x002". Nothing here keeps them in step later.
    ''' </summary>
    Dim Directory As String = "Final Fantasy Tactics Event Directory"
    Dim Map As String = "07D - Unknown"
    Dim View As String = "Bird's Eye View"
    Dim Chosen_Event As String = "Event 00004000"
    Dim Chosen_Event_With_Script As String = "Event 00004000 0x002"
    Dim Chosen_Event_Untouched As String = "Event 00004000 0x002"

    ''' <summary>
    ''' Chosen_Event is initialized earlier, so it is already set when this runs. For example,
    ''' "Event 00004000" with "Event " removed gives "00004000", which Default_Event_B, F and G then
    ''' embed.
    ''' </summary>
    Dim Offset As String = Replace(Chosen_Event, "Event ", "")
    Dim Previous_Offset As String = Replace(Chosen_Event, "Event ", "")
    Dim Event_Script As String = "002"
    Dim Previous_Script As String = "002"
    ''' <summary>
    ''' These arrays are declared without a size, so each is Nothing until something assigns it.
    ''' </summary>
    Dim Script_Finder() As String

    Dim Event_Finder() As String

    Dim Name_Finder() As String

    Dim Name_Holster() As String

    ''' <summary>
    ''' Decimal_Script starts with the same text as Event_Script.
    ''' </summary>
    Dim Decimal_Script As String = "002"

    ''' <summary>
    ''' The template keeps the literal placeholder "x00###000" rather than a real offset. Chr(13)
    ''' &amp; Chr(10) produces CRLF line breaks.
    ''' </summary>
    Dim Default_Event_A As String = "Offset(x00###000) //Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & Chr(13) _
                                    & Chr(10) & Chr(13) & Chr(10) & "EventEnd()" & Chr(13) & Chr(10) & "//Place all text for DisplayMessage " & _
                                    "commands below the EventEnd() command."
    ''' <summary>
    ''' Offset is concatenated in once, when the field is initialized, giving "Offset(x00004000)"
    ''' for the default selection. Later changes to Offset do not alter this string.
    ''' </summary>
    Dim Default_Event_B As String = "//This is a Setup Event Currently.  Setup Events are the first Event used in the sequence in order to allow the game to load the map.  Edit only if you no longer need a Setup Event at this Offset." & Chr(13) _
                                    & Chr(10) & "Offset(x" & Offset & ") //Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & Chr(13) _
                                    & Chr(10) & Chr(13) & Chr(10) & "EventEnd()" & Chr(13) & Chr(10) & "//Place all text for DisplayMessage " & _
                                    "commands below the EventEnd() command."
    ''' <summary>
    ''' This has the same setup-event text as Default_Event_B but keeps the "x00###000" placeholder
    ''' instead of the current offset.
    ''' </summary>
    Dim Default_Event_C As String = "//This is a Setup Event Currently.  Setup Events are the first Event used in the sequence in order to allow the game to load the map.  Edit only if you no longer need a Setup Event at this Offset." & Chr(13) _
                                    & Chr(10) & "Offset(x00###000) //Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & Chr(13) _
                                    & Chr(10) & Chr(13) & Chr(10) & "EventEnd()" & Chr(13) & Chr(10) & "//Place all text for DisplayMessage " & _
                                    "commands below the EventEnd() command."
    ''' <summary>
    ''' This is a boxed header followed by a placeholder Offset line and a Text(x00000005) line,
    ''' each with a removal note, then EventEnd and the start of the text section.
    ''' </summary>
    Dim Default_Event_D As String = "// __________________________________________________________________ " _
                                   & Chr(13) _
                                   & Chr(10) & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" _
                                   & Chr(13) & Chr(10) & "// ������������������������������������������������������������������ " & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "Offset(x00###000)" _
                                   & Chr(13) & Chr(10) & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." _
                                   & Chr(13) & Chr(10) & "Text(x00000005)" & Chr(13) & Chr(10) & "//Remove the previous line if you wish text to compile " & _
                                   "directly after instructions." _
                                   & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "EventEnd()" _
                                   & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "//INSTRUCTION SECTION END -  TEXT START" _
                                   & Chr(13) & Chr(10) & "//Message x01"




    ''' <summary>
    ''' This matches Default_Event_D except that the Text(x00000005) line is absent. Its removal
    ''' note stays, preceded by a blank line.
    ''' </summary>
    Dim Default_Event_E As String = "// __________________________________________________________________ " _
                                   & Chr(13) _
                                   & Chr(10) & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" _
                                   & Chr(13) & Chr(10) & "// ������������������������������������������������������������������ " & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "Offset(x00###000)" _
                                   & Chr(13) & Chr(10) & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." _
                                   & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "//Remove the previous line if you wish text to compile " & _
                                   "directly after instructions." _
                                   & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "EventEnd()" _
                                   & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "//INSTRUCTION SECTION END -  TEXT START" _
                                   & Chr(13) & Chr(10) & "//Message x01"

    ''' <summary>
    ''' This matches Default_Event_D but embeds the starting value of Offset instead of the
    ''' placeholder.
    ''' </summary>
    Dim Default_Event_F As String = "// __________________________________________________________________ " _
                                   & Chr(13) _
                                   & Chr(10) & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" _
                                   & Chr(13) & Chr(10) & "// ������������������������������������������������������������������ " & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "Offset(x" & Offset & ")" _
                                   & Chr(13) & Chr(10) & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." _
                                   & Chr(13) & Chr(10) & "Text(x00000005)" & Chr(13) & Chr(10) & "//Remove the previous line if you wish text to compile " & _
                                   "directly after instructions." _
                                   & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "EventEnd()" _
                                   & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "//INSTRUCTION SECTION END -  TEXT START" _
                                   & Chr(13) & Chr(10) & "//Message x01"

    ''' <summary>
    ''' This matches Default_Event_E, with no Text line, but embeds the starting value of Offset.
    ''' </summary>
    Dim Default_Event_G As String = "// __________________________________________________________________ " _
                                   & Chr(13) _
                                   & Chr(10) & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" _
                                   & Chr(13) & Chr(10) & "// ������������������������������������������������������������������ " & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "Offset(x" & Offset & ")" _
                                   & Chr(13) & Chr(10) & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." _
                                   & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "//Remove the previous line if you wish text to compile " & _
                                   "directly after instructions." _
                                   & Chr(13) & Chr(10) _
                                   & Chr(13) & Chr(10) & "EventEnd()" _
                                   & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "//INSTRUCTION SECTION END -  TEXT START" _
                                   & Chr(13) & Chr(10) & "//Message x01"


    ''' <summary>
    ''' Default_Event_A is declared above this field, so Loaded_Event starts with A's full text.
    ''' </summary>
    Dim Loaded_Event As String = Default_Event_A


    ''' <summary>
    ''' Auto lets the runtime choose the ANSI or Unicode variant of FindWindowEx. A zero parent
    ''' handle searches top-level windows.
    ''' </summary>
    Private Declare Auto Function FindWindowEx Lib "user32.dll" (ByVal parentHandle As IntPtr, ByVal childAfter As IntPtr, ByVal lclassName As String, ByVal windowTitle As String) As IntPtr

    ''' <summary>
    ''' This waits on a kernel handle for the given number of milliseconds. INFINITE below is the
    ''' Win32 value meaning no timeout.
    ''' </summary>
    Private Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Long, ByVal dwMilliseconds As Long) As Long

    ''' <summary>
    ''' The names go in as plain ANSI strings, so vbNullString reaches FindWindowA as a null pointer.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpWindowName As String) As Long

    ''' <summary>
    ''' PostMessage queues the message and returns without waiting for the target window to handle
    ''' it.
    ''' </summary>
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long

    ''' <summary>
    ''' IsWindow returns nonzero only while the handle still names an existing window.
    ''' </summary>
    Private Declare Function IsWindow Lib "user32" (ByVal hwnd As Long) As Long

    ''' <summary>
    ''' OpenProcess returns a process handle. The SYNCHRONIZE access right below is the one
    ''' WaitForSingleObject needs on that handle.
    ''' </summary>
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Long, ByVal bInheritHandle As Long, ByVal dwProcessId As Long) As Long

    ''' <summary>
    ''' The return value is the identifier of the thread that created the window.
    ''' </summary>
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Long, ByVal lpdwProcessId As Long) As Long

    ''' <summary>
    ''' WM_CLOSE asks a window to close in the same way as its close button, and the window may
    ''' still decline.
    ''' </summary>
    Private Const WM_CLOSE As Integer = &H10

    ''' <summary>
    ''' -1 as a 32-bit value is 0xFFFFFFFF, the Win32 INFINITE timeout.
    ''' </summary>
    Private Const INFINITE As Integer = -&H1

    ''' <summary>
    ''' SYNCHRONIZE is the standard access right that allows waiting on an object.
    ''' </summary>
    Private Const SYNCHRONIZE As Integer = &H100000


    ''' <summary>
    ''' These public counters and flags start at 0 and can be set from outside the form.
    ''' </summary>
    Public StartSearch As Integer = 0

    Public EndSearch As Integer = 0

    Public Replacing As Integer = 0

    Public Finding As Integer = 0

    ''' <summary>
    ''' Field initializers have already run by the time this body executes, so every template and
    ''' default above is set before InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
