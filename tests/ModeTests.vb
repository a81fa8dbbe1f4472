Imports System.IO
Imports System.Threading

''' <summary>
''' Starts the built program as a user does, under the test run's X display of two screens,
''' and drives it with xdotool.
''' </summary>
Public Class ModeTests

    ''' <summary>
    ''' The test assembly's own folder, where the built program and its copies are expected to sit.
    ''' </summary>
    Private Shared ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    Private Shared Function Start(File As String, Arguments As String) As Process
        ' The path is wrapped in quotes so a folder with spaces still passes as one argument to
        ' mono.
        Dim Run As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Folder, File) & """ " & Arguments) With {.UseShellExecute = False})
        ' Five seconds gives the program time to show its windows, or to exit, before any test
        ' checks it.
        Thread.Sleep(5000)
        Return Run
    End Function

    Private Shared Function Xdotool(Arguments As String) As String
        Dim Tool As Process = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' A search with --sync waits for its window; one that never comes is ended after 20 s.
        If Not Tool.WaitForExit(20000) Then Tool.Kill()
        ' For a search this is the list of found window ids, so an empty string means no matching
        ' window appeared.
        Return Tool.StandardOutput.ReadToEnd()
    End Function

    <Fact>
    Public Sub Preview_EndsAtOnce()
        ' Preview mode must have ended within Start's five-second wait, with exit code 0.
        Using Run As Process = Start("ValtaVanMediaCollage.exe", "/p")
            Assert.True(Run.HasExited)
            Assert.Equal(0, Run.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub UnknownSwitch_ShowsTheInvalidArgumentBox()
        Using Run As Process = Start("ValtaVanMediaCollage.exe", "/x")
            Assert.NotEqual("", Xdotool("search --sync --name ""Invalid Command Line Argument"""))
            ' The message box stays open, so the process is ended here.
            Run.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub Desktop_ScreenSelectorCancelEndsTheProgram()
        Using Run As Process = Start("ValtaVanMediaCollage.exe", "/d")
            ' Tab moves focus off the default button and space presses the one reached, here
            ' Cancel. The program must then end on its own.
            Xdotool("search --sync --name ""Screen Selector"" windowfocus --sync key Tab space")
            Assert.True(Run.WaitForExit(10000))
        End Using
    End Sub

    <Fact>
    Public Sub Desktop_ShowsTheChosenScreenUntilEscape()
        Using Run As Process = Start("ValtaVanMediaCollage.exe", "/d")
            Xdotool("search --sync --name ""Screen Selector"" windowfocus --sync key Return")
            Thread.Sleep(3000)
            ' In desktop mode, moving the mouse, clicking and typing a letter must not end the
            ' program, unlike the screensaver.
            Xdotool("mousemove 200 200 sleep 0.5 mousemove 400 400 click 1 key a")
            Assert.False(Run.WaitForExit(2000))
            Xdotool("key Escape")
            Assert.True(Run.WaitForExit(10000))
        End Using
    End Sub

    <Theory>
    <InlineData("ValtaVanMediaCollage.exe", "/s", "key space")>
    <InlineData("ValtaVanMediaCollage.exe", "/s", "mousemove 200 200 sleep 0.5 mousemove 400 400")>
    <InlineData("Collage.scr", "", "key space")>
    Public Sub Screensaver_RunsUntilAnyKeyOrMouseMove(File As String, Arguments As String, Action As String)
        ' The copy checks that the program, started under a .scr name with no argument, runs as
        ' the screensaver. The overwrite flag handles a copy left by an earlier run.
        If File.EndsWith(".scr") Then IO.File.Copy(Path.Combine(Folder, "ValtaVanMediaCollage.exe"), Path.Combine(Folder, File), True)
        Try
            Using Run As Process = Start(File, Arguments)
                Assert.False(Run.HasExited)
                Xdotool(Action)
                Assert.True(Run.WaitForExit(10000))
            End Using
        Finally
            ' Runs even when an assert fails, so no copy is left in the folder.
            If File.EndsWith(".scr") Then IO.File.Delete(Path.Combine(Folder, File))
        End Try
    End Sub

End Class
