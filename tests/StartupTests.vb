''' <summary>TRC.exe started in its own process, as a user starts it.</summary>
Public Class StartupTests

    Public Sub New()
        ' Each test starts without a config, so the file read at the end was written by that
        ' test's own processes.
        DeleteConfig()
    End Sub

    <Fact>
    Public Sub WithoutArguments_TheProgramDoesNotRun()
        Using trc As Process = StartProcess()
            ' With no arguments the process ends by itself within 30 seconds.
            Assert.True(trc.WaitForExit(30000))
        End Using
    End Sub

    <Fact>
    Public Sub ASecondStart_HandsItsArgumentsToTheRunningWindow_AndEnds()
        ' The new window is found as the one missing from this earlier list.
        Dim windowsBefore As String() = Windows()
        Dim firstArgs As String() = {"NOSPLASH", "MILS", "10", "10", "1.4", "6000"}
        Dim first As Process = StartProcess(firstArgs)
        Try
            Dim window As String = Nothing
            ' Polls every 200 ms for up to 60 seconds.
            Dim deadline As Date = Date.Now.AddSeconds(60)
            Do Until window IsNot Nothing OrElse Date.Now > deadline
                Threading.Thread.Sleep(200)
                ' For the same reason as in Xdotool, the program can lose its display as it starts.
                If first.HasExited Then first = StartProcess(firstArgs)
                window = Windows().Except(windowsBefore).FirstOrDefault()
            Loop
            Assert.NotNull(window)

            Using second As Process = StartProcess("NOSPLASH", "MICRONS", "100", "100", "35", "100000")
                ' The second start ends by itself within 30 seconds, while the first is still
                ' running 2 seconds later.
                Assert.True(second.WaitForExit(30000))
            End Using
            Threading.Thread.Sleep(2000)
            Assert.False(first.HasExited)

            ' Closed with the close box at the right of its title bar, as a user closes it.
            Dim width As Integer = CInt(Xdotool("getwindowgeometry --shell " & window).Split(CChar(vbLf)).First(Function(l) l.StartsWith("WIDTH=")).Substring(6))
            ' Clicks 13 pixels left of the window's right edge and 10 pixels down.
            Xdotool("mousemove --window " & window & " " & (width - 13) & " 10 click 1")
            Assert.True(first.WaitForExit(30000))
        Finally
            ' Kills the first process if it is still running, so no process outlives the test.
            If Not first.HasExited Then first.Kill()
        End Try

        Dim saved As XElement = XElement.Load(ConfigFile)
        ' The saved units and Copper's four values come from the second start's arguments, so
        ' those arguments reached the running window.
        Assert.Equal("Micron", saved.<UNITS>.Value)
        Dim copper As XElement = saved.<MATERIALS_SECTION>.<MATERIAL>.First(Function(m) m.<NAME>.Value = "Copper")
        Assert.Equal({"100", "100", "35", "100000"}, {copper.<W1>.Value, copper.<W2>.Value, copper.<T1>.Value, copper.<LENGTH>.Value})
    End Sub

    Private Function Windows() As String()
        ' RemoveEmptyEntries makes an empty search output give an empty array.
        Return Xdotool("search --onlyvisible --name ""Track Resistance Calculator""").Split({CChar(vbLf)}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Class
