Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds TextToFind in TextBox1 from StartPosition on. With Finding at 1 it selects the match;
    ''' otherwise, with Replacing at 1, it replaces that one match. A match with neither flag at 1
    ''' is handled like a miss. It returns the match index or -1, and StartSearch becomes that index
    ''' plus 1. An empty TextToFind matches at StartPosition with zero length.
    ''' </summary>
    Public Function SearchText(ByVal TextToFind As String, Optional ByVal TextToReplace As String = "", Optional ByVal StartPosition As Integer = 0, Optional ByVal EndPosition As Integer = Nothing, Optional ByVal HighlightText As Boolean = True, Optional ByVal MatchCase As Boolean = False) As Integer
        Map_Toggle = 0
        Dim LocationOfText As Integer
        Dim CurrentText As String

        'The current textbox containing the Event to be searched.
        CurrentText = TextBox1.Text

        ' Any EndPosition passed in is overwritten, so every search runs from StartPosition to the
        ' end of the text. IndexOf throws if StartPosition is negative or past the length. With
        ' 100 characters and StartPosition 40, it scans 60.
        EndPosition = CurrentText.Length

        ' When MatchCase is False, the text and the search term are lowered alike. ToLower maps
        ' one character to one character, so an index in the lowered copy also fits the original
        ' text.
        If EndPosition < 1 Then
            'The Search is not Case Sensitive by Default
            If MatchCase = False Then
                'The Search Target Text is converted to lower case in order to match the Search Findings.  
                'If this is not performed, there is a chance that a word entered with lower case letters will not find a match if it was changed to upper case letters in the Script.
                TextToFind = TextToFind.ToLower
                'The above is performed on the Text.
                'Additionally, if the Search is not Case Sensitive, the text is converted to Lower Case so the Search Target can find anything regardless if it has been changed to lower or upper case in the Script.
                CurrentText = TextBox1.Text.ToLower
                'For example, if the user searches for the word 'due', it will also find the word 'Due'.
                LocationOfText = CurrentText.IndexOf(TextToFind, StartPosition, EndPosition - StartPosition)
            Else
                'If the Search is Case Sensitive, the entry is searched for in its raw form. (This is with the check box enabled in Editor.)
                LocationOfText = TextBox1.Text.IndexOf(TextToFind, StartPosition, EndPosition - StartPosition)
            End If
        Else
            'The Search is not Case Sensitive by Default
            If MatchCase = False Then
                'The Search Target Text is converted to lower case in order to match the Search Findings.  
                'If this is not performed, there is a chance that a word entered with lower case letters will not find a match if it was changed to upper case letters in the Script.
                TextToFind = TextToFind.ToLower
                'The above is performed on the Text.
                'Additionally, if the Search is not Case Sensitive, the text is converted to Lower Case so the Search Target can find anything regardless if it has been changed to lower or upper case in the Script.
                CurrentText = TextBox1.Text.ToLower
                'For example, if the user searches for the word 'due', it will also find the word 'Due'.
                LocationOfText = CurrentText.IndexOf(TextToFind, StartPosition, EndPosition - StartPosition)
            Else
                'If the Search is Case Sensitive, the entry is searched for in its raw form. (This is with the check box enabled in Editor.)
                LocationOfText = TextBox1.Text.IndexOf(TextToFind, StartPosition, EndPosition - StartPosition)
            End If
        End If

        'LocationOfText is the Character at which the word/text Search Target is found at.
        If LocationOfText > -1 And Finding = 1 Then
            'Highlight Text Found
            If HighlightText = True Then
                ' Focus comes first because a TextBox hides its selection while unfocused unless
                ' HideSelection is False.
                TextBox1.Focus()
                TextBox1.SelectionStart = LocationOfText
                TextBox1.SelectionLength = TextToFind.Length
            End If
            'Since Replace comes after the Find is run, Replace will never conflict with Find.
        ElseIf LocationOfText > -1 And Replacing = 1 Then
            ' Rereads the unlowered text so only the matched span is changed and the rest keeps
            ' its case.
            CurrentText = TextBox1.Text
            CurrentText = CurrentText.Remove(LocationOfText, TextToFind.Length)
            CurrentText = CurrentText.Insert(LocationOfText, TextToReplace)
            ' Assigning Text resets the selection, so the replaced span can only be selected after
            ' this line.
            TextBox1.Text = CurrentText
            TextBox1.Select(LocationOfText, 0)
            TextBox1.Focus()
            TextBox1.SelectionStart = LocationOfText
            ' The next search starts one character after the start of the inserted text. A
            ' replacement that contains the search term can therefore match again, e.g. replacing
            ' "a" with "aa".
            TextBox1.SelectionLength = TextToReplace.Length
        Else
            'If Search Hits End of Text
            'Here, a Variable called SearchLoopCheck is used to verify if the Search may Loop.
            'The user is asked if they want to loop the Search once again.
            'If they do and the Search has not looped yet, the Search is ran from the beginning of the text.
            If SearchLoopCheck = 0 AndAlso MsgBox("You reached the end of your Event! Return to the beginning and continue your Find/Replace?", vbYesNo, "EasyVent Editor Super Perfect v1.7 by PelriLio") = vbYes Then

                'If the User Accepts, the Variable is set to a value of 1 (True), in order to prevent infinite looping.
                'Note:  If this is not done, the loop found below will loop forver to the point the feature is useless.
                CurrentText = TextBox1.Text
                ' Set before the inner call so that a miss inside it shows the no-more-results
                ' message instead of asking again. This method never clears it, so a later search
                ' can only wrap after it is reset to 0.
                SearchLoopCheck = 1
                ' The wrap restarts at index 0 and always highlights. It takes match case from
                ' Form7.CheckBox1 rather than from the MatchCase argument. TextToFind is already
                ' lowered here when the search was not case sensitive. The inner call's result is
                ' returned, and it has already set StartSearch.
                Return SearchText(TextToFind, TextToReplace, 0, CurrentText.Length, True, Form7.CheckBox1.Checked)
            Else
                ' Reached when the user declines the wrap or the search already wrapped. Either
                ' way execution falls through, StartSearch becomes 0 and -1 is returned.
                If SearchLoopCheck = 1 Then
                    'We tell the user there is no more search results for their Term in the script.
                    MsgBox("No more entries for your Search target in your editing window!", vbOKOnly, "EasyVent Editor Super Perfect v1.7 by PelriLio")
                End If
            End If
        End If
        'If the Starting Position is equal to where the Search Target has Character count, the Starting position for the next search should be where the Search Target ends, as to not repeat what has already been Searched for.
        StartSearch = LocationOfText + 1

        'The location of the String begins at Zero, so a value of -1 means the search failed.
        Return LocationOfText
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Map_Toggle = 0
        ' Proceeds if either box holds something other than its prompt text. ComboBox1 is read
        ' first, then replaced by ComboBox6 when that was the last one clicked. If both show their
        ' prompts, Chosen_Event keeps its previous value.
        If ComboBox1.Text <> "Choose/Type a Final Fantasy Tactics Ordered Event or Custom Event" Or ComboBox6.Text <> "Choose/Type a Vanilla Plus Ordered Event or Custom Event" Then
            'Converts the ComboBox Text into a String.  
            Chosen_Event = ComboBox1.Text
            Chosen_Event_Untouched = ComboBox1.Text

            'This next line will check which combobox the user selected the event from.
            'Since this code could be run from either the first set of Event, or second, we must check which event the user wants. IT LOADS.
            If Last_Clicked_Event_Scroller = 1 Then
                Chosen_Event = ComboBox6.Text
                Chosen_Event_Untouched = ComboBox6.Text
            End If
        End If

        'This forces the empty characters at the end of the chosen Event to be populated with spaces. 
        Do While Chosen_Event.Length < 14
            ' Pads to at least 14 characters so Insert(14) below never goes past the end.
            Chosen_Event = Chosen_Event & (" ")
        Loop

        'The red line is added after the 14th character of the chosen Event.
        'The value to the left of the red line will be used for the Offset variable in the next portion of the code.
        Chosen_Event = Chosen_Event.Insert(14, "~")

        'The following line locates the red line added in the previous line of code.  The Split function begins at Zero for the first chunk of character located to the left of the red line.
        Event_Finder = Chosen_Event.Split("~")
        ' Piece 0 is the first 14 characters, or fewer if the chosen text has a "~" earlier.
        ' "Event 00012000 Intro" gives "Event 00012000" and an Offset of "00012000". "Event 1A2B"
        ' becomes "Event 1A2B    ", and its Offset keeps the four trailing spaces.
        Chosen_Event = Event_Finder(0)

        'The following replaces the word 'Event ' appearing in the coordinates after the user selects a spot.
        Offset = Replace(Chosen_Event, "Event ", "")

        ' At 8, the load skips the unsaved-change check entirely.
        If Yes_I_Fucking_Saved_Goddamnit = 8 Then
            Load_Event_To_Textbox()
        Else
            ' The templates are rebuilt on every click because B, F and G embed Previous_Offset.
            ' The check below counts the editor as untouched if it equals any template or
            ' Loaded_Event, with or without its CrLf pairs. Or does not short-circuit, so
            ' Loaded_Event.Replace runs every time and needs Loaded_Event to be set.
            Default_Event_A = "Offset(x00###000)" & vbCrLf & "//Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & vbCrLf & vbCrLf & "EventEnd()" & vbCrLf & "//Place all text for DisplayMessage commands below the EventEnd() command."
            Default_Event_B = "//This is a Setup Event Currently.  Setup Events are the first Event used in the sequence in order to allow the game to load the map.  Edit only if you no longer need a Setup Event at this Offset." & vbCrLf & "Offset(x" & Previous_Offset & ") //Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & vbCrLf & vbCrLf & "EventEnd()" & vbCrLf & "//Place all text for DisplayMessage commands below the EventEnd() command."
            Default_Event_C = "//This is a Setup Event Currently.  Setup Events are the first Event used in the sequence in order to allow the game to load the map.  Edit only if you no longer need a Setup Event at this Offset." & vbCrLf & "Offset(x00###000) //Offset to write Event to.  Offsets x00002000 to x003E6000 are valid." & vbCrLf & vbCrLf & "EventEnd()" & vbCrLf & "//Place all text for DisplayMessage commands below the EventEnd() command."
            Default_Event_D = "// __________________________________________________________________ " & vbCrLf & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" & vbCrLf & "// ������������������������������������������������������������������ " & vbCrLf & vbCrLf & "Offset(x00###000)" & vbCrLf & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." & vbCrLf & "Text(x00000005)" & vbCrLf & "//Remove the previous line if you wish text to compile directly after instructions." & vbCrLf & vbCrLf & "EventEnd()" & vbCrLf & vbCrLf & "//INSTRUCTION SECTION END -  TEXT START" & vbCrLf & "//Message x01"
            Default_Event_E = "// __________________________________________________________________ " & vbCrLf & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" & vbCrLf & "// ������������������������������������������������������������������ " & vbCrLf & vbCrLf & "Offset(x00###000)" & vbCrLf & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." & vbCrLf & vbCrLf & "//Remove the previous line if you wish text to compile directly after instructions." & vbCrLf & vbCrLf & "EventEnd()" & vbCrLf & vbCrLf & "//INSTRUCTION SECTION END -  TEXT START" & vbCrLf & "//Message x01"
            Default_Event_F = "// __________________________________________________________________ " & vbCrLf & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" & vbCrLf & "// ������������������������������������������������������������������ " & vbCrLf & vbCrLf & "Offset(x" & Previous_Offset & ")" & vbCrLf & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." & vbCrLf & "Text(x00000005)" & vbCrLf & "//Remove the previous line if you wish text to compile directly after instructions." & vbCrLf & vbCrLf & "EventEnd()" & vbCrLf & vbCrLf & "//INSTRUCTION SECTION END -  TEXT START" & vbCrLf & "//Message x01"
            Default_Event_G = "// __________________________________________________________________ " & vbCrLf & "//| Event Script x030 | Event Offset: x060000 | Text offset: x060005 |" & vbCrLf & "// ������������������������������������������������������������������ " & vbCrLf & vbCrLf & "Offset(x" & Previous_Offset & ")" & vbCrLf & "//Remove the previous line if you wish not to override the offset in CONFIG.INI." & vbCrLf & vbCrLf & "//Remove the previous line if you wish text to compile directly after instructions." & vbCrLf & vbCrLf & "EventEnd()" & vbCrLf & vbCrLf & "//INSTRUCTION SECTION END -  TEXT START" & vbCrLf & "//Message x01"
            'If the editing window still holds a default text or the loaded Event, load the chosen Event without asking the End User about saving.
            If TextBox1.Text = Default_Event_A Or TextBox1.Text = Default_Event_B Or TextBox1.Text = Default_Event_C Or TextBox1.Text = Default_Event_D Or TextBox1.Text = Default_Event_E Or TextBox1.Text = Default_Event_F Or TextBox1.Text = Default_Event_G Or TextBox1.Text = Loaded_Event Or TextBox1.Text = Default_Event_A.Replace(vbCrLf, "") Or TextBox1.Text = Default_Event_B.Replace(vbCrLf, "") Or TextBox1.Text = Default_Event_C.Replace(vbCrLf, "") Or TextBox1.Text = Default_Event_D.Replace(vbCrLf, "") Or TextBox1.Text = Default_Event_E.Replace(vbCrLf, "") Or TextBox1.Text = Default_Event_F.Replace(vbCrLf, "") Or TextBox1.Text = Default_Event_G.Replace(vbCrLf, "") Or TextBox1.Text = Loaded_Event.Replace(vbCrLf, "") Then
                ' Set to 6 before this load, while the path above loads with it at 8.
                Yes_I_Fucking_Saved_Goddamnit = 6
                Load_Event_To_Textbox()
            Else
                'If the user has edited text in at least a way that TextBox1 does not equal, then show a form to ask the End User about saving the Event stored in the Text.
                Form2.Show()
                ' Show is not modal, so this handler ends without loading, and the choice about
                ' saving is left to Form2.
                Form2.Focus()
            End If
        End If
    End Sub

End Class
