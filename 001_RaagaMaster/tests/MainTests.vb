' WinForms under Mono keeps each thread's windows apart: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit makes a new instance for each test, so the constructor and Dispose bracket every test with
''' a shown Main form and an empty PlayLog.
''' </summary>
Public Class MainTests
    Implements IDisposable

    ''' <summary>
    ''' Receives standard output for the test: each buffer Play writes one line, and PlayLog stamps
    ''' it with the seconds since the log was made.
    ''' </summary>
    Private ReadOnly log As New PlayLog
    ''' <summary>
    ''' Kept so Dispose can restore standard output when the test ends.
    ''' </summary>
    Private ReadOnly standardOutput As TextWriter = Console.Out
    ''' <summary>
    ''' Dispose sets this My.Forms default instance to Nothing, which disposes the form, so the next
    ''' test's access builds a new one.
    ''' </summary>
    Private ReadOnly Main As Raaga_Master.Main = Raaga_Master.My.MyProject.Forms.Main

    Public Sub New()
        ' Output is redirected before the form is shown, so every Play line of this test reaches
        ' the log.
        Console.SetOut(log)
        Main.Show()
        ' The timing assertions below assume this 0.1 s string interval.
        Main.intl.Value = 0.1D
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Both default forms are cleared so that neither window carries into the next test.
        Raaga_Master.My.MyProject.Forms.Toolbar = Nothing
        Raaga_Master.My.MyProject.Forms.Main = Nothing
        Console.SetOut(standardOutput)
    End Sub

    ''' <summary>Runs the message loop until the condition holds or the seconds pass.</summary>
    Private Shared Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        ' On timeout it returns False instead of throwing, so callers wrap it in Assert.True;
        ' given a condition that is always False, it simply pumps for the whole time.
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            If clock.Elapsed.TotalSeconds > seconds Then Return False
            ' DoEvents lets the form's timers and clicks run on this thread; the 5 ms sleep keeps
            ' the loop from spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>Raises an event the way user input or a timer does, through the protected On method.</summary>
    Private Shared Sub Raise(ByVal control As Object, ByVal onMethod As String)
        ' The method is found by name among the non-public instance methods and called with
        ' EventArgs.Empty, so the On method must take one EventArgs argument.
        control.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    Private Function Buffer(ByVal name As String) As Microsoft.DirectX.DirectSound.SecondaryBuffer
        ' Reads a private field of the form by name; after stop it is Nothing, as the stop test
        ' checks.
        Return GetType(Raaga_Master.Main).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main)
    End Function

    ''' <summary>
    ''' The expected frequencies in the tests below follow from these mode and pitch indexes.
    ''' </summary>
    Private Sub PlaySaPaAtC()
        Main.mode.SelectedIndex = 1
        Main.pitch.SelectedIndex = 5
        Main.play.PerformClick()
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithItsResources()
        Assert.Equal("Your Tanpura", Main.Text)
        Assert.True(Main.Visible)
        Assert.NotNull(Main.Icon)
        For Each button As Button In {Main.play, Main.stp, Main.rec, Main.pracreset, Main.recreset}
            Assert.NotNull(button.Image)
        Next
    End Sub

    <Fact>
    Public Sub PlaySoundsTheFourStringsInTurnThenTheGap()
        PlaySaPaAtC()
        Assert.True(Pump(Function() log.Frequencies.Count >= 5))
        ' Five lines cover strings 1 to 4 and then the first string of the next round.
        Assert.Equal({39200, 52325, 52325, 26163, 39200}, log.Frequencies.Take(5))
        ' Every line so far names the same sample file.
        Assert.All(log.Lines, Sub(line) Assert.Contains("amid2.wav", line))
        ' Strings follow each other by intl (0.1 s); after string 4 the gap adds gapval (0.5 s).
        Assert.InRange(log.Times(1) - log.Times(0), 0.08, 0.5)
        ' Worked: intl 0.1 s plus gapval 0.5 s is 0.6 s, checked with 0.05 s of slack.
        Assert.True(log.Times(4) - log.Times(3) >= 0.55)
        Assert.False(Main.play.Enabled)
    End Sub

    <Fact>
    Public Sub MutedStringKeepsItsTurnButIsSilent()
        Main.mute2.Checked = True
        PlaySaPaAtC()
        Assert.True(Pump(Function() log.Frequencies.Count >= 3))
        ' Strings 1, 3 and 4 sound, so 52325 appears once instead of twice; the next check's 0.18
        ' s is two 0.1 s turns less 0.02 s of slack.
        Assert.Equal({39200, 52325, 26163}, log.Frequencies.Take(3))
        ' String 3 waits for string 2's turn as well as its own.
        Assert.True(log.Times(1) - log.Times(0) >= 0.18)
    End Sub

    <Fact>
    Public Sub StopEndsPlayingAndEnablesPlay()
        PlaySaPaAtC()
        Assert.True(Pump(Function() log.Lines.Count >= 1))
        Main.stp.PerformClick()
        Dim sounded As Integer = log.Lines.Count
        ' Pumps for a full second with no early exit, so any Play still scheduled after stop would
        ' show up.
        Pump(Function() False, 1)
        ' After stop there are no new lines, the first string's buffer is released and the two
        ' buttons swap back.
        Assert.Equal(sounded, log.Lines.Count)
        Assert.Null(Buffer("str1"))
        Assert.True(Main.play.Enabled)
        Assert.False(Main.stp.Enabled)
    End Sub

    <Fact>
    Public Sub ToolbarReplacesMainUntilFullModeAndClosingItClosesMain()
        ' Button1 hides Main and shows the toolbar, which is a separate default form.
        Main.Button1.PerformClick()
        Dim toolbar As Raaga_Master.Toolbar = Raaga_Master.My.MyProject.Forms.Toolbar
        Assert.False(Main.Visible)
        Assert.True(toolbar.Visible)
        toolbar.ToolStripButton4.PerformClick()
        Assert.True(Main.Visible)
        Assert.False(toolbar.Visible)
        ' Closing the toolbar also disposes Main.
        toolbar.Close()
        Assert.True(Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub ChoosingAPitchBeforePlaySetsTheStringsNotes()
        Main.pitch.SelectedIndex = 14
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the test
        ' raises it by hand as a user's choice would.
        Raise(Main.pitch, "OnSelectionChangeCommitted")
        ' String 1 is seven steps up, wrapping within the 18 pitches.
        Assert.Equal(3, Main.s1.SelectedIndex)
        ' Worked: (14 + 7) mod 18 = 3 for string 1; strings 2 to 4 take the chosen pitch itself.
        Assert.Equal({14, 14, 14}, {Main.s2.SelectedIndex, Main.s3.SelectedIndex, Main.s4.SelectedIndex})
        Assert.False(Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub VolumeSliderSetsTheSoundingBuffersOnly()
        ' The slider is set before play, so the later change to -2000 can be told apart.
        Main.TrackBar1.Value = -3000
        Raise(Main.TrackBar1, "OnScroll")
        PlaySaPaAtC()
        Assert.True(Pump(Function() log.Lines.Count >= 1))
        Main.TrackBar1.Value = -2000
        Raise(Main.TrackBar1, "OnScroll")
        For Each name As String In {"str1", "str2", "str3", "str4"}
            Assert.Equal(-2000, Buffer(name).Volume)
        Next
        ' After stop the buffers are disposed, and the slider leaves them alone.
        Main.stp.PerformClick()
        Raise(Main.TrackBar1, "OnScroll")
    End Sub

    <Fact>
    Public Sub ToolbarPitchWhilePlayingSoundsAtOnce()
        PlaySaPaAtC()
        Main.Button1.PerformClick()
        Assert.True(Pump(Function() log.Frequencies.Count >= 4))
        ' Unlike the pitch test, a plain assignment is enough here, and the next four Play lines
        ' already carry the new frequencies.
        Raaga_Master.My.MyProject.Forms.Toolbar.tbpitch.SelectedIndex = 7
        Assert.True(Pump(Function() log.Frequencies.Count >= 8))
        Assert.Equal({44000, 58733, 58733, 29366}, log.Frequencies.Skip(4).Take(4))
    End Sub

    <Fact>
    Public Sub RecordCountsTheRecordingTimeAndWritesItsWholeFile()
        ' A 50 ms tick makes the counters move within Pump's timeout, while each tick still adds
        ' one second to the display.
        Main.Timer2.Interval = 50
        Try
            Main.rec.PerformClick()
            ' The record click writes the whole file at once; ReadAllText's length counts
            ' characters.
            Assert.Equal(1000000, File.ReadAllText("D:\test.wav").Length)
            Assert.True(Pump(Function() Main.rectime.Text <> "00:00:00"))
            Dim counted As String = Main.rectime.Text
            Assert.True(Pump(Function() Main.rectime.Text <> counted))
            Assert.Equal("00:00:00", Main.practime.Text)
        Finally
            ' The path is fixed, so the file is deleted even when an assertion fails.
            File.Delete("D:\test.wav")
        End Try
    End Sub

    ' Mono can deliver several ticks in one DoEvents, so the timer stops before each reset and then
    ' ticks once by hand.
    <Fact>
    Public Sub EachResetButtonZeroesItsOwnTime()
        Main.Timer2.Interval = 50
        PlaySaPaAtC()
        Assert.True(Pump(Function() Main.practime.Text <> "00:00:00"))
        ' The timer is stopped so that no queued tick can change the text between the reset and
        ' the check.
        Main.Timer2.Stop()
        Main.pracreset.PerformClick()
        Assert.Equal("00:00:00", Main.practime.Text)
        ' One manual tick moves the counter exactly one second from zero.
        Raise(Main.Timer2, "OnTick")
        Assert.Equal("00:00:01", Main.practime.Text)
        Try
            Main.Timer2.Start()
            Main.rec.PerformClick()
            Assert.True(Pump(Function() Main.rectime.Text <> "00:00:00"))
            Main.Timer2.Stop()
            Dim practice As String = Main.practime.Text
            ' Only the recording counter resets; the practice time must equal the value saved
            ' while the timer was stopped.
            Main.recreset.PerformClick()
            Assert.Equal("00:00:00", Main.rectime.Text)
            Assert.Equal(practice, Main.practime.Text)
            Raise(Main.Timer2, "OnTick")
            Assert.Equal("00:00:01", Main.rectime.Text)
        Finally
            File.Delete("D:\test.wav")
        End Try
    End Sub
End Class
