Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports WindowsApplication1.My

''' <summary>
''' Drives the program as a user does, in the program's output folder.
''' </summary>
Module Ui

    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Runs a test on a thread of its own. My.Forms keeps its default instances per thread, so each
    ''' test starts with a new main window, shown as the program shows it, and with none of the
    ''' files that an earlier test left.
    ''' </summary>
    Sub Run(ByVal Test As Action(Of WindowsApplication1.Form1))
        For Each Left_Over In {"TEST.EVT", "event.txt", "PSX Events.txt"}
            File.Delete(Path.Combine(Folder, Left_Over))
        Next
        For Each Left_Over In {"PSX Events", "Custom Event Directory", "Typed Folder"}
            If Directory.Exists(Path.Combine(Folder, Left_Over)) Then Directory.Delete(Path.Combine(Folder, Left_Over), True)
        Next
        Directory.CreateDirectory(Path.Combine(Folder, "Custom Event Directory"))
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(Sub()
                                     Dim Main_Window = MyProject.Forms.Form1
                                     Try
                                         Main_Window.Show()
                                         Test(Main_Window)
                                     Catch Ex As Exception
                                         Failure = Ex
                                     Finally
                                         Main_Window.Close()
                                     End Try
                                 End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        Worker.Join()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Does what shows message boxes, answers each with the button named Answer (or its only
    ''' button) and returns their texts.
    ''' </summary>
    Function Answered(ByVal Action As Action, Optional ByVal Answer As String = "OK") As List(Of String)
        Dim Texts As New List(Of String)
        Dim Seen As New List(Of Form)
        Dim Clicker As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Clicker.Tick, Sub()
                                     For Each Box In Application.OpenForms.Cast(Of Form).ToList()
                                         If Box.GetType.Name <> "MessageBoxForm" OrElse Seen.Contains(Box) Then Continue For
                                         Seen.Add(Box)
                                         Texts.Add(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
                                         Dim Buttons = Box.Controls.OfType(Of Button)().ToList()
                                         Dim Chosen = Buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = Answer)
                                         If Chosen Is Nothing Then Chosen = Buttons.Single()
                                         Chosen.PerformClick()
                                     Next
                                 End Sub
        Clicker.Start()
        Try
            Action()
        Finally
            Clicker.Stop()
        End Try
        Return Texts
    End Function

    ''' <summary>
    ''' The text of a file in the program's folder, or "" while there is none.
    ''' </summary>
    Function Written(ByVal Name As String) As String
        Return If(File.Exists(Path.Combine(Folder, Name)), File.ReadAllText(Path.Combine(Folder, Name)), "")
    End Function

    ''' <summary>
    ''' Raises a control's event as Windows Forms does for the user's click or key, e.g. OnKeyUp.
    ''' </summary>
    Sub Raise(ByVal Target As Control, ByVal Handler As String, ByVal Args As EventArgs)
        GetType(Control).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Waits up to ten seconds for an outside program to bring a condition about.
    ''' </summary>
    Function Eventually(ByVal Condition As Func(Of Boolean)) As Boolean
        For Tries = 1 To 100
            If Condition() Then Return True
            Thread.Sleep(100)
        Next
        Return Condition()
    End Function

End Module
