<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program as the README starts it, in a process of its own. It needs a DISPLAY, xwininfo and xdotool.
Public Class ProgramTests

    <Fact>
    Public Sub ExitButton_EndsTheProgram()
        ' Starts the built program under mono without the shell, so the test holds the process and
        ' can read its exit code.
        Dim program = Process.Start(New ProcessStartInfo("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HunMinJeongEum.exe")) With {.UseShellExecute = False})
        Try
            Dim button As Match = Nothing
            Assert.True(frmMainTests.Pump(Function()
                                 ' Xwininfo lists each window's name, size, offset and absolute
                                 ' +X+Y. Groups 1 to 4 take width, height and the absolute
                                 ' position, retried for up to 30 seconds while the program
                                 ' starts.
                                 button = Regex.Match(Run("xwininfo", "-root -tree"), """훈민정음 종료"".*?(\d+)x(\d+)\+-?\d+\+-?\d+\s+\+(\d+)\+(\d+)")
                                 Return button.Success
                             End Function, 30))
            ' Clicks the middle: a 100x30 button at +110+220 gives 160,235.
            Dim x = CInt(button.Groups(3).Value) + CInt(button.Groups(1).Value) \ 2
            Dim y = CInt(button.Groups(4).Value) + CInt(button.Groups(2).Value) \ 2
            Run("xdotool", $"mousemove {x} {y} click 1")
            Assert.True(program.WaitForExit(20000))
            Assert.Equal(0, program.ExitCode)
        Finally
            ' Kills a program that failed to close, so no window lingers.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    Private Shared Function Run(command As String, arguments As String) As String
        Dim info As New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function
End Class
