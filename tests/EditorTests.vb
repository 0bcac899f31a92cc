Imports System.IO
Imports WindowsApplication1.My

''' <summary>
''' The editing window's keys and helpers: the map toggle, the command list, Find/Replace and the
''' README.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Control and Key are ORed into one Keys value, as KeyEventArgs takes key data. They are
    ''' raised as a key-up on the form.
    ''' </summary>
    Shared Sub Ctrl(ByVal Main_Window As WindowsApplication1.Form1, ByVal Key As Keys)
        Raise(Main_Window, "OnKeyUp", New KeyEventArgs(Keys.Control Or Key))
    End Sub

    <Fact>
    Public Sub Ctrl_M_goes_to_the_map_hides_it_and_shows_it_again_and_a_click_in_the_editor_leaves_it()
        Run(Sub(Main_Window)
                ' The first Ctrl+M only moves to the map. The click in the editor leaves it, so
                ' the next Ctrl+M returns to the map and keeps it shown.
                Ctrl(Main_Window, Keys.M)
                Raise(Main_Window.TextBox1, "OnClick", EventArgs.Empty)
                Ctrl(Main_Window, Keys.M)
                Assert.True(Main_Window.PictureBox1.Visible)
                ' Only a Ctrl+M given while already at the map toggles it. The window narrows to
                ' 619 when the map is hidden and widens back to 1050 when it is shown.
                Ctrl(Main_Window, Keys.M)
                Assert.False(Main_Window.PictureBox1.Visible)
                Assert.Equal(619, Main_Window.Width)
                Ctrl(Main_Window, Keys.M)
                Assert.True(Main_Window.PictureBox1.Visible)
                Assert.Equal(1050, Main_Window.Width)
            End Sub)
    End Sub

    <Fact>
    Public Sub A_view_chosen_before_any_map_shows_the_start_map_in_that_view_and_then_in_the_next()
        Run(Sub(Main_Window)
                ' No map has been chosen, yet picking a view loads the start map's image for that
                ' view.
                Main_Window.ComboBox5.SelectedItem = "South Corner View"
                Assert.EndsWith("Map List\125_1.gif", Main_Window.PictureBox1.ImageLocation)
                ' Changing the view swaps to that same map's file for the new view. Both paths use
                ' a backslash, so EndsWith must match it exactly.
                Main_Window.ComboBox5.SelectedItem = "Bird's Eye View"
                Assert.EndsWith("Map List\07D - Unknown.png", Main_Window.PictureBox1.ImageLocation)
            End Sub)
    End Sub

    <Fact>
    Public Sub A_command_shows_its_help_first_and_then_goes_in_before_EventEnd()
        Run(Sub(Main_Window)
                Directory.CreateDirectory(Path.Combine(Folder, "Command List"))
                ' The list entry's name matches the file name, and the file's text is what gets
                ' inserted.
                File.WriteAllText(Path.Combine(Folder, "Command List/3B SpriteMove.txt"), "SpriteMove(x00,x00,+00000,+00000,+00000,x00,x02,+00000)")
                Main_Window.TextBox1.Text = "EventEnd()"
                Main_Window.ComboBox2.SelectedItem = "3B SpriteMove"
                ' Selecting the entry first fills TextBox2 with help that names the fields instead
                ' of the command's values.
                Assert.StartsWith("SpriteMove(xUU,x00,Y,Z,X,xMM,x02,Time)", Main_Window.TextBox2.Text)
                ' Enter in the list puts the command on its own line before EventEnd(), with CrLf
                ' between them.
                Raise(Main_Window.ComboBox2, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.Equal("SpriteMove(x00,x00,+00000,+00000,+00000,x00,x02,+00000)" & vbCrLf & "EventEnd()", Main_Window.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub An_unknown_command_warns_first_and_then_goes_in_as_a_placeholder()
        Run(Sub(Main_Window)
                Main_Window.TextBox1.Text = "EventEnd()"
                ' An unknown entry has no Command List file, only a warning in TextBox2.
                Main_Window.ComboBox2.SelectedItem = "12 Unknown"
                Assert.Equal("This command is currently unknown.  Use at your own risk.", Main_Window.TextBox2.Text)
                Raise(Main_Window.ComboBox2, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                ' The placeholder is built from the entry's leading code in braces.
                Assert.Equal("{12}()" & vbCrLf & "EventEnd()", Main_Window.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Find_Next_selects_each_match_in_turn_and_offers_to_wrap_at_the_end()
        Run(Sub(Main_Window)
                ' Without Match case the search ignores case, so "Due" at 4 is the second match.
                Main_Window.TextBox1.Text = "due Due"
                Ctrl(Main_Window, Keys.F)
                Dim Find = MyProject.Forms.Form7
                Find.TextBox1.Text = "due"
                Find.Button1.PerformClick()
                Assert.Equal(0, Main_Window.TextBox1.SelectionStart)
                Find.Button1.PerformClick()
                Assert.Equal(4, Main_Window.TextBox1.SelectionStart)
                ' A third click runs past the end. Answering Yes starts again from 0 and selects
                ' the three characters of the first match.
                Dim Messages = Answered(Sub() Find.Button1.PerformClick(), "Yes")
                Assert.StartsWith("You reached the end of your Event!", Messages.Single())
                Assert.Equal(0, Main_Window.TextBox1.SelectionStart)
                Assert.Equal(3, Main_Window.TextBox1.SelectionLength)
            End Sub)
    End Sub

    <Fact>
    Public Sub Find_Next_of_a_missing_word_offers_to_wrap_once_then_says_there_is_none()
        Run(Sub(Main_Window)
                Main_Window.TextBox1.Text = "due"
                Ctrl(Main_Window, Keys.F)
                MyProject.Forms.Form7.TextBox1.Text = "fee"
                ' Exactly two messages: after one wrap, a second miss reports no match rather than
                ' asking again.
                Dim Messages = Answered(Sub() MyProject.Forms.Form7.Button1.PerformClick(), "Yes")
                Assert.Equal(2, Messages.Count)
                Assert.StartsWith("You reached the end of your Event!", Messages(0))
                Assert.Equal("No more entries for your Search target in your editing window!", Messages(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub Match_case_finds_only_the_same_case()
        Run(Sub(Main_Window)
                Main_Window.TextBox1.Text = "Due due"
                Ctrl(Main_Window, Keys.F)
                MyProject.Forms.Form7.TextBox1.Text = "due"
                MyProject.Forms.Form7.CheckBox1.Checked = True
                ' With Match case ticked, "Due" at 0 is skipped and the first hit is at 4.
                MyProject.Forms.Form7.Button1.PerformClick()
                Assert.Equal(4, Main_Window.TextBox1.SelectionStart)
            End Sub)
    End Sub

    <Fact>
    Public Sub Replace_replaces_one_match_a_click()
        Run(Sub(Main_Window)
                Main_Window.TextBox1.Text = "due due"
                Ctrl(Main_Window, Keys.F)
                ' Changing the target resets Form1.StartSearch to 0 through Form7's TextChanged
                ' handler, so replacing starts from the beginning.
                MyProject.Forms.Form7.TextBox1.Text = "due"
                MyProject.Forms.Form7.TextBox2.Text = "fee"
                MyProject.Forms.Form7.Button2.PerformClick()
                Assert.Equal("fee due", Main_Window.TextBox1.Text)
                ' Each click replaces only the next match: "due due" becomes "fee due", then "fee
                ' fee".
                MyProject.Forms.Form7.Button2.PerformClick()
                Assert.Equal("fee fee", Main_Window.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub F1_shows_the_README_beside_the_program_or_says_it_is_missing()
        Run(Sub(Main_Window)
                Dim Messages = Answered(Sub() Raise(Main_Window, "OnKeyDown", New KeyEventArgs(Keys.F1)))
                Assert.Equal({"README not found!  Sorry!"}, Messages)

                ' The README is named after the program, as its title bar shows it.
                Dim Readme = Path.Combine(Folder, Main_Window.Text.Remove(Main_Window.Text.IndexOf(" by ")) & " README.txt")
                ' Form8 opens the first file matching "* README.txt" beside the program, so this
                ' name must end in " README.txt".
                File.WriteAllText(Readme, "How to use the editor.")
                Try
                    Answered(Sub() Raise(Main_Window, "OnKeyDown", New KeyEventArgs(Keys.F1)), "Yes")
                    Assert.True(MyProject.Forms.Form8.Visible)
                    Assert.Equal("How to use the editor.", MyProject.Forms.Form8.TextBox1.Text)
                Finally
                    ' Deleting it keeps later runs starting without a README, which the first
                    ' assertion relies on.
                    File.Delete(Readme)
                End Try
            End Sub)
    End Sub

End Class
