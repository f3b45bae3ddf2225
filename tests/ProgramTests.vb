Imports System.IO

''' <summary>
''' The program in its own process, started as the README starts it and driven through X with
''' xdotool, since Close and Quit end the process.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub StartShowsTheWelcomePanelAndQuitOrTheCloseBoxEndTheProgram()
        ' Windows the in-process tests left on screen would cover the program's.
        XDoTool("search --onlyvisible --pid " & Process.GetCurrentProcess().Id & " --name """" windowunmap %@")
        ' Window-relative points of Quit and of the close box.
        For Each Ending As String In {"29 48", "904 14"}
            Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GarleNex.exe") & """") With
                {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
            Start.EnvironmentVariables("HOME") = NewFolder("home")
            Using Program As Process = Process.Start(Start)
                Dim Errors = Program.StandardError.ReadToEndAsync()
                Dim Output = Program.StandardOutput.ReadToEndAsync()
                Dim Windows As String = "search --onlyvisible --pid " & Program.Id & " --name "
                Try
                    Dim Main As String = XDoTool(Windows.Replace("search", "search --sync") & """^Welmeria PSP Video Converter$""")
                    ' Each click is repeated until it shows: the window takes clicks once the splash
                    ' screen has gone.
                    Dim Notice As String = Nothing
                    Assert.True(Repeat(Sub()
                                           XDoTool(Windows & """^Welmeria PSP Video Converter$"" windowraise %@")
                                           XDoTool("mousemove --window " & Main & " 322 367 click 1")
                                       End Sub,
                                       Function()
                                           Notice = XDoTool(Windows & """^hmmm OK$""")
                                           Return Notice IsNot Nothing
                                       End Function), "the welcome panel's notice")
                    ' A raise of the main window in the last round can have covered the notice.
                    Assert.True(Repeat(Sub() XDoTool("windowraise " & Notice & " mousemove --window " & Notice & " 201 69 click 1"),
                                       Function() XDoTool(Windows & """^hmmm OK$""") Is Nothing), "the notice closed")
                    Assert.True(Repeat(Sub()
                                           XDoTool(Windows & """^Welmeria PSP Video Converter$"" windowraise %@")
                                           XDoTool("mousemove --window " & Main & " " & Ending & " click 1")
                                       End Sub, Function() Program.WaitForExit(1000)), "the program ended")
                Finally
                    If Not Program.HasExited Then Program.Kill()
                End Try
                Assert.DoesNotContain("Exception", Errors.Result & Output.Result)
            End Using
        Next
    End Sub

    Private Shared Function Repeat(ByVal Act As Action, ByVal Done As Func(Of Boolean)) As Boolean
        For Attempt As Integer = 1 To 30
            Act()
            Threading.Thread.Sleep(500)
            If Done() Then Return True
        Next
        Return False
    End Function
End Class
