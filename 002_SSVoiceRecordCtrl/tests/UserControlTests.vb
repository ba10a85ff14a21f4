' The control's timer needs the message loop of the thread that made it: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each test, so every test gets its own recorder and file path.
''' </summary>
Public Class UserControlTests
    Implements IDisposable

    Private ReadOnly recorder As New UserControl
    ''' <summary>
    ''' The GUID keeps this file apart from other runs in the shared temp folder.
    ''' </summary>
    Private ReadOnly file As String = Path.Combine(Path.GetTempPath(), "recorder-" & Guid.NewGuid().ToString() & ".wav")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing first releases the device before the file is deleted; this runs after every
        ' test, including those that never start recording.
        recorder.CloseRecord()
        recorder.Dispose()
        IO.File.Delete(file)
    End Sub

    Private Shared Sub Pump(ByVal seconds As Double)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do While clock.Elapsed.TotalSeconds < seconds
            ' DoEvents lets the control's timer tick on this thread, whereas the plain
            ' Thread.Sleep in the format test keeps recording going but runs no ticks.
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    <Fact>
    Public Sub StartPauseResumeStopSavesTheChosenFormat()
        recorder.FileName = file
        recorder.SoundFormat = UserControl.SoundFormats.Stereo_176kbps_16_Bit
        Assert.True(recorder.StartRecord())
        ' The device is open under its alias already, so a second start fails.
        Assert.False(recorder.StartRecord())
        Assert.Equal(UserControl.MyState.Recording, recorder.State)
        Threading.Thread.Sleep(100)
        Assert.True(recorder.PauseRecord())
        Assert.Equal(UserControl.MyState.Paused, recorder.State)
        ' A second PauseRecord while paused resumes recording and also returns True.
        Assert.True(recorder.PauseRecord())
        Assert.Equal(UserControl.MyState.Recording, recorder.State)
        Threading.Thread.Sleep(100)
        Assert.True(recorder.StopRecord())
        Assert.Equal(UserControl.MyState.Idle, recorder.State)

        Using reader As New BinaryReader(IO.File.OpenRead(file))
            ' Skips the RIFF header (12 bytes), the fmt chunk's id and size (8) and its format tag
            ' (2), which reaches the channel count.
            reader.ReadBytes(22)
            Assert.Equal(2, reader.ReadInt16())
            Assert.Equal(44100, reader.ReadInt32())
            ' Worked: 44100 samples × 2 channels × 2 bytes = 176400 bytes a second, and 2 × 2 = 4
            ' bytes a block.
            Assert.Equal(176400, reader.ReadInt32())
            Assert.Equal(4, reader.ReadInt16())
            Assert.Equal(16, reader.ReadInt16())
            ' Skips the data chunk's id to reach its byte count.
            reader.ReadBytes(4)
            ' The lower bound, 176400 \ 10 = 17640 bytes, is a tenth of a second; the upper bound
            ' is a full second.
            Dim data As Integer = reader.ReadInt32()
            ' About 0.2 s recorded, in whole four-byte blocks.
            Assert.InRange(data, 176400 \ 10, 176400)
            Assert.Equal(0, data Mod 4)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutFileNameReturnsFalseAndStaysIdle()
        Assert.False(recorder.StartRecord())
        Assert.Equal(UserControl.MyState.Idle, recorder.State)
    End Sub

    <Fact>
    Public Sub StopAndPauseWithoutFileNameThrow()
        ' StartRecord returns False when no file name is set, but Stop and Pause throw
        ' ArgumentException with this message.
        Assert.Equal("File Name Not Specified.", Assert.Throws(Of ArgumentException)(Function() recorder.StopRecord()).Message)
        Assert.Equal("File Name Not Specified.", Assert.Throws(Of ArgumentException)(Function() recorder.PauseRecord()).Message)
    End Sub

    <Fact>
    Public Sub CloseWhileRecordingDiscardsTheRecording()
        recorder.FileName = file
        Assert.True(recorder.StartRecord())
        recorder.CloseRecord()
        Assert.Equal(UserControl.MyState.Idle, recorder.State)
        Assert.False(IO.File.Exists(file))
        ' The device was closed: a new recording can open it again.
        Assert.True(recorder.StartRecord())
    End Sub

    <Fact>
    Public Sub DiffGrowsWhileRecording()
        recorder.FileName = file
        Pump(0.3)
        ' The timer does not tick before a recording starts, so DIFF is still unset.
        Assert.Null(recorder.DIFF)
        recorder.StartRecord()
        Pump(0.3)
        ' Worked: after 0.3 s of recording the first reading must fall between 100 and 1000, and a
        ' further 0.3 s must raise it.
        Dim first As Double = recorder.DIFF
        Pump(0.3)
        Assert.InRange(first, 100.0, 1000.0)
        Assert.True(recorder.DIFF > first)
    End Sub
End Class
