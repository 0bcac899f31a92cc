''' <summary>
''' Checks, through Run, that a new main window starts with its help text and an image in
''' PictureBox1.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub The_main_window_shows_the_help_text_and_the_map()
        Run(Sub(Main_Window)
                Assert.StartsWith("Help files will be displayed here", Main_Window.TextBox2.Text)
                Assert.NotNull(Main_Window.PictureBox1.Image)
            End Sub)
    End Sub

End Class
