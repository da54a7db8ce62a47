' The window's jobs, each run through Form1 as the program joins it, with the stand-in player.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Registry key under the current user whose value, named after the lower-cased executable file
    ''' name, the first test deletes, sets and reads back around showing a form.
    ''' </summary>
    Private Const FeatureKey As String = "SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
    ''' <summary>
    ''' Each test instance gets its own random folder under the temp path, so the video, a saved
    ''' .srt and the fake xdg-open script of one test stay apart from another's.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly video As String = Path.Combine(folder, "clip.mp4")
    Private form As VideoSub.Form1

    Public Sub New()
        Directory.CreateDirectory(folder)
        File.WriteAllText(video, "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Dispose()
        Application.DoEvents()
        ' The form is disposed before the folder is deleted, and the delete is recursive, so it
        ' also removes any saved subtitles and the fake script.
        Directory.Delete(folder, True)
    End Sub

    Private ReadOnly Property State As WMPLib.WMPPlayState
        Get
            Return Find(Of AxWMPLib.AxWindowsMediaPlayer)(form, "Player").playState
        End Get
    End Property

    Private ReadOnly Property Subtitles As RichTextBox
        Get
            Return Find(Of RichTextBox)(form, "RichTextBox1")
        End Get
    End Property

    ''' <summary>
    ''' Leaves the player playing with an empty subtitle box, the starting point for tests that
    ''' stamp times with Button3.
    ''' </summary>
    Private Sub StartVideo()
        form = ShowForm()
        Find(Of TextBox)(form, "TextBox1").Text = video
        Click(form, "Button2")
    End Sub

    ' The time written last, as in "00:00:01,250 --> ".
    Private Function LastTime() As TimeSpan
        ' Takes the last timestamp in the text, allowing trailing line feeds or a dangling " -->
        ' ". For example, "...00:00:01,250 --> " gives "00:00:01,250", parsed as 1.25 seconds.
        ' With no match the group is empty and ParseExact throws, which fails the test.
        Dim time = Regex.Match(Subtitles.Text, "(\d\d:\d\d:\d\d,\d\d\d)(\n| --> )*$").Groups(1).Value
        Return TimeSpan.ParseExact(time, "hh\:mm\:ss\,fff", Nothing)
    End Function

    <Fact>
    Public Sub LoadSetsBrowserEmulationOnlyWhereNoneIsSet()
        Dim exe = LCase(Path.GetFileName(Application.ExecutablePath))
        ' Passing False means no error is thrown when the value is missing, so the test starts
        ' from no value either way.
        Registry.CurrentUser.CreateSubKey(FeatureKey).DeleteValue(exe, False)
        form = ShowForm()
        Assert.Equal(9999, Registry.CurrentUser.OpenSubKey(FeatureKey).GetValue(exe))

        form.Dispose()
        ' Once a value exists, a newly shown form must leave it unchanged.
        Registry.CurrentUser.OpenSubKey(FeatureKey, True).SetValue(exe, 11001)
        form = ShowForm()
        Assert.Equal(11001, Registry.CurrentUser.OpenSubKey(FeatureKey).GetValue(exe))
    End Sub

    <Fact>
    Public Sub FileOpenPutsTheChosenVideoInThePathBox()
        form = ShowForm()
        ' The returned dialog text must begin with the "Video Files|" filter, and the typed path
        ' must end up in the path box.
        Assert.StartsWith("Video Files|", Answer(Sub() Click(form, "Button1"), "Open", video))
        Assert.Equal(video, Find(Of TextBox)(form, "TextBox1").Text)
    End Sub

    <Fact>
    Public Sub StartPlaysTheVideoOnlyWithAPath()
        form = ShowForm()
        ' With an empty path box, Start only shows a message, and the player does not reach
        ' playing.
        Assert.Equal("Add a video please", Answer(Sub() Click(form, "Button2"), "OK"))
        Assert.NotEqual(WMPLib.WMPPlayState.wmppsPlaying, State)

        Find(Of TextBox)(form, "TextBox1").Text = video
        Click(form, "Button2")
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, State)
        Assert.False(Find(Of PictureBox)(form, "PictureBox1").Visible)
    End Sub

    <Fact>
    Public Sub StartAsksBeforeClearingTheText()
        StartVideo()
        Click(form, "Button3")
        ' The wait makes the first block span some playing time before the second click ends it,
        ' so the box holds unsaved text.
        Threading.Thread.Sleep(600)
        Click(form, "Button3")
        Dim written = Subtitles.Text
        Dim question = "You have unsaved text. It will be clear. Do you want to keep going?"

        ' Answering No keeps the text as written and leaves the player paused.
        Assert.Equal(question, Answer(Sub() Click(form, "Button2"), "No"))
        Assert.Equal(written, Subtitles.Text)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, State)

        Assert.Equal(question, Answer(Sub() Click(form, "Button2"), "Yes"))
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, State)
        Click(form, "Button3")
        ' After Yes the box is cleared and numbering restarts at 1, with the new start time
        ' between 0 and 300 ms.
        Assert.StartsWith(vbLf & "1" & vbLf, Subtitles.Text)
        Assert.InRange(LastTime(), TimeSpan.Zero, TimeSpan.FromMilliseconds(300))
    End Sub

    <Fact>
    Public Sub AddSubStampsNumberedTimesOfPlayingOnly()
        StartVideo()
        Click(form, "Button3")
        Click(form, "Button3")
        ' Two clicks give one block: the number and start time, then the end time and a blank
        ' line. The player is then paused.
        Assert.Matches("^\n1\n00:00:00,\d\d\d --> 00:00:00,\d\d\d\n\n$", Subtitles.Text)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, State)
        Dim ended = LastTime()

        ' The 1.5 s spent paused must not count, so the next start time lies within 500 ms of the
        ' previous end time.
        Threading.Thread.Sleep(1500)
        Click(form, "Button3")
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, State)
        Click(form, "Button3")
        Assert.Matches("\n\n\n2\n00:00:00,\d\d\d --> $", Subtitles.Text)
        Assert.InRange(LastTime(), ended, ended + TimeSpan.FromMilliseconds(500))

        ' A pause and resume from the player's own controls keeps the time played before it.
        Dim started = LastTime()
        ' About one second of playing, followed by a pause and a resume through Ctlcontrols. The
        ' end time must therefore be 1000 to 1500 ms after the start time.
        Threading.Thread.Sleep(1000)
        Dim controls = Find(Of AxWMPLib.AxWindowsMediaPlayer)(form, "Player").Ctlcontrols
        controls.pause()
        controls.play()
        Click(form, "Button3")
        Assert.InRange(LastTime(), started + TimeSpan.FromMilliseconds(1000), started + TimeSpan.FromMilliseconds(1500))
    End Sub

    <Fact>
    Public Sub AddSubBeforePlaybackWritesNothing()
        form = ShowForm()
        ' Without playback, Button3 only shows a message and writes nothing.
        Assert.Equal("There is no running process", Answer(Sub() Click(form, "Button3"), "OK"))
        Assert.Equal("", Subtitles.Text)
    End Sub

    <Fact>
    Public Sub StopStopsThePlayer()
        StartVideo()
        Click(form, "Button4")
        Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, State)
    End Sub

    <Fact>
    Public Sub SaveWritesTheTextAsSrt()
        form = ShowForm()
        Answer(Sub() Click(form, "Button1"), "Open", video)
        ' Bare line feeds go in, and the file must hold CRLF line ends, including a trailing one,
        ' with the text encoded in code page 28599.
        Subtitles.Text = "1" & vbLf & "00:00:01,000 --> 00:00:02,500" & vbLf & "Başla"
        Dim target = Path.Combine(folder, "clip.srt")

        ' The save dialog offers the filter "Srt Dosya" and the name "clip", the opened video's
        ' name without its extension.
        Assert.Equal("Srt Dosya|clip", Answer(Sub() Click(form, "Button5"), "Save", target))
        Dim expected = Encoding.GetEncoding(28599).GetBytes("1" & vbCrLf & "00:00:01,000 --> 00:00:02,500" & vbCrLf & "Başla" & vbCrLf)
        Assert.Equal(expected, File.ReadAllBytes(target))
        Assert.Contains(CByte(&HFE), expected)
    End Sub

    <Fact>
    Public Sub SaveWritesNoFileOnCancelOrWithoutText()
        form = ShowForm()
        Dim target = Path.Combine(folder, "clip.srt")
        Subtitles.Text = "1"
        ' Neither a cancelled save with text nor a confirmed save with an empty box may create an
        ' .srt file.
        Answer(Sub() Click(form, "Button5"), "Cancel", target)
        Subtitles.Text = ""
        Answer(Sub() Click(form, "Button5"), "Save", target)
        Assert.Empty(Directory.GetFiles(folder, "*.srt"))
    End Sub

    <Fact>
    Public Sub AuthorShowsTheAuthorsName()
        form = ShowForm()
        Assert.Equal("Jordan Lee", Answer(Sub() ClickMenu(form, "HakkındaToolStripMenuItem", "HazırlayanToolStripMenuItem"), "OK"))
    End Sub

    <Fact>
    Public Sub HomeHandsTheHomePageToTheBrowser()
        Dim opened = Path.Combine(folder, "opened")
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > " & opened & vbLf)
        Run("chmod", "+x " & Path.Combine(folder, "xdg-open"))
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        form = ShowForm()
        ClickMenu(form, "HakkındaToolStripMenuItem", "AnaSayfaToolStripMenuItem")
        ' The script runs in its own process, so the test polls up to 50 times at 100 ms, about
        ' five seconds in all, for the file.
        For wait = 1 To 50
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://homepage.example" & vbLf, File.ReadAllText(opened))
    End Sub

    ' Exit ends the whole process, so the built program runs in a process of its own and the menu
    ' item is picked there with the mouse.
    <Fact>
    Public Sub ExitEndsTheProgram()
        Using program = Diagnostics.Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VideoSub.exe") & """")
            Try
                ' The search waits for a visible window of that process with that title, and the
                ' first window id in the output is used.
                Dim window = Run("xdotool", "search --sync --onlyvisible --pid " & program.Id & " --name ""Video Subtitle Creator""").Split(CChar(vbLf))(0)
                ' The first click at (30,12) opens the menu. After a second, the click at (30,40)
                ' picks the item, so both positions depend on the form's layout.
                Run("xdotool", "mousemove --window " & window & " 30 12 click 1 sleep 1 mousemove --window " & window & " 30 40 click 1")
                Assert.True(program.WaitForExit(20000))
                Assert.Equal(0, program.ExitCode)
            Finally
                ' Kills the program if it is still running, so a failed test leaves no window
                ' open.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    Private Function Run(command As String, arguments As String) As String
        Dim info As New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using process = Diagnostics.Process.Start(info)
            ' Output is read to the end before WaitForExit, so a full output pipe cannot stall the
            ' child process.
            Dim output = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Return output
        End Using
    End Function
End Class
