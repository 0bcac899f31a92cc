Imports WindowsApplication1.My

''' <summary>
''' The Camera and SpriteMove generators, which put their command before EventEnd().
''' </summary>
Public Class GeneratorTests

    ''' <summary>
    ''' Types each value into TextBox1, TextBox2 and onward, clicks the export button, and returns
    ''' the texts of the message boxes that click raised.
    ''' </summary>
    Shared Function Export(ByVal Generator As Form, ByVal Export_Button As Button, ByVal ParamArray Values() As String) As List(Of String)
        ' Boxes are numbered from TextBox1 but Values from 0, so eight values fill TextBox1 to
        ' TextBox8.
        For Field = 1 To Values.Length
            Generator.Controls("TextBox" & Field).Text = Values(Field - 1)
        Next
        ' Answered clicks OK on each box, so no modal box stalls the test thread.
        Return Answered(Sub() Export_Button.PerformClick())
    End Function

    <Fact>
    Public Sub The_Camera_generator_puts_its_command_before_EventEnd()
        Run(Sub(Main_Window)
                ' EventEnd() alone in the main text shows where the command is inserted.
                Main_Window.TextBox1.Text = "EventEnd()"
                Main_Window.Button5.PerformClick()
                Dim Messages = Export(MyProject.Forms.Form3, MyProject.Forms.Form3.Button1, "2", "1", "0", "0", "0", "0", "100", "2")
                Assert.Equal({"Camera Command concatenated successfully!"}, Messages)
                ' Zoom 100 comes out as +10000 and the eighth field's 2 as +00200, each signed
                ' with five digits.
                Assert.Equal("Camera(+00028,+00000,+00056,+00000,+00000,+00000,+10000,+00200)" & vbCrLf & "EventEnd()", Main_Window.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub The_Camera_generator_refuses_a_non_numeric_field_and_an_out_of_bounds_zoom()
        Run(Sub(Main_Window)
                Main_Window.TextBox1.Text = "EventEnd()"
                Main_Window.Button5.PerformClick()
                Dim Camera = MyProject.Forms.Form3
                Dim Messages = Export(Camera, Camera.Button1, "two", "1", "0", "0", "0", "0", "400", "2")
                ' The second try fixes the X-Axis but keeps zoom 400, above 327.67.
                Messages.AddRange(Export(Camera, Camera.Button1, "2", "1", "0", "0", "0", "0", "400", "2"))
                Assert.Equal({"X-Axis value is non-numeric!  Please try again!" & vbCrLf,
                              "Zoom Percent out of bounds. Valid values are 327.67 to -327.67" & vbCrLf}, Messages)
                ' Neither rejected export touched the main text.
                Assert.Equal("EventEnd()", Main_Window.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub The_SpriteMove_generator_shows_its_help_and_puts_its_command_before_EventEnd()
        Run(Sub(Main_Window)
                Main_Window.TextBox1.Text = "EventEnd()"
                Main_Window.Button6.PerformClick()
                Assert.StartsWith("SpriteMove(xUU,x00,Y,Z,X,xMM,x02,Time)", MyProject.Forms.Form4.TextBox9.Text)
                ' Its message texts go unchecked here.
                Export(MyProject.Forms.Form4, MyProject.Forms.Form4.Button1, "x1F", "1", "0", "0", "01", "2")
                ' x1F stays as typed, 01 gains an x, and 2 becomes +00200.
                Assert.Equal("SpriteMove(x1F,x00,+00000,+00000,+00028,x01,x02,+00200)" & vbCrLf & "EventEnd()", Main_Window.TextBox1.Text)
            End Sub)
    End Sub

End Class
