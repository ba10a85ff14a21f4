' Plays a repeating four-note pattern built from one WAV sample, and times practice and recording
' sessions. It gets each note's pitch by changing that copy's DirectSound playback frequency.
' play_Click computes the four frequencies with selectmode, rebuilds the four secondary buffers in
' initiate and starts Timer1. Timer1's ticks move the shared cnt state through the four notes and
' a silent gap. The pitch and mode lists feed ptindex and the mode index into selectmode, and
' Timer2, Timer3 and rec_Click drive the clocks, window binding, volume and capture around that
' loop.
Imports Microsoft.DirectX.DirectSound
Imports Microsoft.DirectX
Imports System.IO
Imports Microsoft.DirectX.DirectSound.Buffer
Public Class Main
    Dim str1, str2, str3, str4, str5 As SecondaryBuffer   '5 buffers for the notes of the 4 buffers
    Dim str5desc, str4desc, str3desc, str2desc, str1desc As BufferDescription
    Dim effdesc() As EffectDescription
    Dim chorus As ChorusEffect
    Dim cap As Capture
    Dim rdev As Device
    Dim format As WaveFormat
    Dim capbfr As CaptureBuffer
    Dim capdesc As CaptureBufferDescription
    Dim wreader As StreamReader
    Dim wstream As StreamWriter
    Dim bytes(1000000) As Char
    Dim bytesread(1000000) As Char
    Dim capbfrdesc As CaptureBufferDescription
    Dim dev As Device 'Needed
    Dim gap As Double 'Indicator for detecting gaps between buffers   Needed
    Dim freq(5) As Int32 'This gets the freq value from pitch classes   Needed
    Dim cnt As String 'Used to convert my cicular buffers    Needed
    Dim filename As String  'Contains the filename with path    Needed
    Dim ptindex As Int32 'Used to get position of pitching
    Dim keynotes(17, 3) As String
    ''' <summary>
    ''' Hours, minutes and seconds of the recording clock (r) and the practice clock (p), which
    ''' Timer2_Tick advances and the two reset buttons zero.
    ''' </summary>
    Dim rh, rm, rs, ph, pm, ps As Double ' for time cal
    Dim ss As String = "00"
    Dim ms As String = "00"
    Dim hs As String = "00"
    Dim job As String
    Dim adjval As String
    Public Declare Function GetForegroundWindow Lib "user32" () As Integer

    Public Sub New()
        InitializeComponent()
        ' Form1_Load has no Handles clause, so it runs on Load only because it is wired here.
        AddHandler Me.Load, AddressOf Form1_Load
    End Sub

    ''' <summary>
    ''' Creates the playback devices that initiate and getwindow use and the capture buffer that
    ''' rec_Click starts.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dev = New Device
        rdev = New Device
        cap = New Capture
        format = New WaveFormat
        format.FormatTag = WaveFormatTag.Pcm
        ' For 8-bit mono, BlockAlign is 1 channel times 8 bits / 8 = 1 byte, and
        ' AverageBytesPerSecond is 8000 samples times 1 byte = 8000.
        format.SamplesPerSecond = 8000
        format.BitsPerSample = 8
        format.Channels = 1
        format.BlockAlign = 1
        format.AverageBytesPerSecond = 8000
        capbfrdesc = New CaptureBufferDescription
        capbfrdesc.Format = format
        ' One second of 8 kHz mono 8-bit PCM, 8000 bytes: rec_Click hands BufferBytes to ChrW,
        ' which takes no more than 65535.
        capbfrdesc.BufferBytes = format.AverageBytesPerSecond
        capbfr = New CaptureBuffer(capbfrdesc, cap)
    End Sub

    Private Sub Form1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Toolbar is the form that Button1_Click shows while this one is hidden, so it is closed
        ' when this form gets focus back.
        Toolbar.Close()
    End Sub

    'Used to make a circular buffer of the 5 buffers used
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' cnt runs str1, str2, str3, str4, gap, then back to str1, so one pass sounds four notes
        ' and then waits once.
        Select Case cnt
            Case "str1"
                str1.SetCurrentPosition(0)
                str1.Frequency = freq(0)
                ' Each note is rewound to its start and gets the frequency from selectmode and the
                ' trackbar's volume just before it plays, so changes made in between reach the
                ' next turn of each note.
                str1.Volume = TrackBar1.Value
                If mute1.Checked = False Then
                    str1.Play(0, BufferPlayFlags.Default)
                End If

                ' intl is read in seconds and Timer.Interval takes milliseconds, so a value of 2
                ' gives 2000 ms before the next note; a zero value would give an interval of 0,
                ' which a Windows Forms Timer rejects.
                Timer1.Interval = intl.Value * 1000
                cnt = "str2"
            Case "str2"
                str2.SetCurrentPosition(0)
                str2.Frequency = freq(1)
                str2.Volume = TrackBar1.Value
                If mute2.Checked = False Then
                    str2.Play(0, BufferPlayFlags.Default)
                End If

                Timer1.Interval = intl.Value * 1000
                cnt = "str3"
            Case "str3"
                str3.SetCurrentPosition(0)
                str3.Frequency = freq(2)
                str3.Volume = TrackBar1.Value
                If mute3.Checked = False Then
                    str3.Play(0, BufferPlayFlags.Default)
                End If

                Timer1.Interval = intl.Value * 1000
                cnt = "str4"
            Case "str4"
                Timer1.Interval = intl.Value * 1000
                str4.SetCurrentPosition(0)
                str4.Frequency = freq(3)
                str4.Volume = TrackBar1.Value
                If mute4.Checked = False Then
                    str4.Play(0, BufferPlayFlags.Default)
                End If
                cnt = "gap"

            ' The gap slot plays nothing and uses gapval's seconds as the wait before the pattern
            ' restarts at str1.
            Case "gap"
                Timer1.Interval = gapval.Value * 1000
                cnt = "str1"

        End Select
    End Sub

    'plays the notes using the timer and others
    Public Sub play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles play.Click
        ' The timer is started before the buffers are built, but its Tick runs on this same UI
        ' thread and cannot fire until this handler returns, so initiate has finished first.
        Timer1.Interval = intl.Value * 1000
        Timer1.Start()
        selectmode(mode.SelectedIndex)
        ' Old buffers are disposed before initiate creates four new ones, so a second press of
        ' play does not leave the earlier set alive.
        disposeall()
        initiate()
        job = "play"
        stp.Enabled = True
        play.Enabled = False
    End Sub

    'stops the playing
    Public Sub stp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stp.Click
        Timer1.Stop()
        play.Enabled = True
        stp.Enabled = False
        rec.Enabled = True
        disposeall()
        gap = 0.0
    End Sub

    Public Sub disposeall()
        ' str1 stands for the whole set, because initiate creates all four together.
        If str1 Is Nothing Then Exit Sub
        'Dispose all buffers 
        str1.Dispose()
        str2.Dispose()
        str3.Dispose()
        str4.Dispose()
        ' Nothing again, so this guard and TrackBar1_Scroll's skip the disposed buffers.
        str1 = Nothing
    End Sub

    'Used to control Volume
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        If str1 Is Nothing Then Exit Sub
        ' Every check reads str1's status, so the other three buffers take the new volume only
        ' while str1 is sounding; otherwise Timer1_Tick applies it at their next turn.
        If str1.Status.Playing = True Then
            str1.Volume = TrackBar1.Value
        End If
        If str1.Status.Playing = True Then
            str2.Volume = TrackBar1.Value
        End If
        If str1.Status.Playing = True Then
            str3.Volume = TrackBar1.Value
        End If
        If str1.Status.Playing = True Then
            str4.Volume = TrackBar1.Value
        End If
    End Sub

    Sub initiate()
        selectmode(mode.SelectedIndex)
        ' All four buffers load this same file from the Resources folder under the program's start
        ' folder, and the notes differ only in the Frequency set later.
        filename = Path.Combine(Application.StartupPath, "Resources", "amid2.wav")
        cnt = "str1" 'Initialize loop to str1 for circular buffer

        ' ControlFrequency and ControlVolume must be set at creation for Timer1_Tick to be allowed
        ' to change Frequency and Volume on these buffers.
        str1desc = New BufferDescription
        str1desc.ControlPan = True
        str1desc.ControlFrequency = True
        str1desc.ControlVolume = True
        str1desc.CanGetCurrentPosition = True
        str1 = New SecondaryBuffer(filename, str1desc, dev)
        str2desc = New BufferDescription
        str2desc.ControlPan = True
        str2desc.ControlFrequency = True
        str2desc.ControlVolume = True
        str2desc.CanGetCurrentPosition = True
        str2 = New SecondaryBuffer(filename, str2desc, dev)
        str3desc = New BufferDescription
        str3desc.ControlPan = True
        str3desc.ControlFrequency = True
        str3desc.ControlVolume = True
        str3desc.CanGetCurrentPosition = True
        str3 = New SecondaryBuffer(filename, str3desc, dev)
        str4desc = New BufferDescription
        str4desc.ControlPan = True
        str4desc.ControlVolume = True
        str4desc.ControlFrequency = True
        str4desc.CanGetCurrentPosition = True
        str4 = New SecondaryBuffer(filename, str4desc, dev)
    End Sub

    Private Sub pitch_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pitch.SelectionChangeCommitted
        ' Rebuilding the buffers also makes initiate reset cnt, so a running pattern restarts from
        ' its first note at the new pitch.
        disposeall()
        selectmode(mode.SelectedIndex)
        initiate()
    End Sub     'Used to select the pitch of a note

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This form is hidden rather than closed, so its timers and buffers carry on while Toolbar
        ' is shown.
        Me.Hide()
        Toolbar.Show()
        Toolbar.Focus()
    End Sub

    Private Sub pitch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pitch.SelectedIndexChanged
        ptindex = pitch.SelectedIndex
        selectmode(mode.SelectedIndex)
        ' s1 is set seven steps above the chosen pitch, and Mod 18 wraps it into 0 to 17; with
        ' ptindex 12, (12 + 7) Mod 18 = 1.
        s1.SelectedIndex = (ptindex + 7) Mod 18
        s2.SelectedIndex = ptindex
        s3.SelectedIndex = ptindex
        s4.SelectedIndex = ptindex
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If job = "rec" Then
            ' Each tick adds one second and carries. From 00:59:59, rs reaches 60 and becomes 0,
            ' then rm reaches 60 and becomes 0 and rh becomes 1, giving 01:00:00.
            rs = rs + 1
            If CInt(rs) = 60 Then
                rs = 0
                rm = rm + 1
            End If
            If CInt(rm) = 60 Then
                rm = 0
                rh = rh + 1
            End If
            If CInt(rs) < 10 Then
                ' Str puts a leading space before a positive number, and Trim strips it before the
                ' zero padding, so 7 shows as "07".
                ss = "0" & Trim(Str(CInt(rs)))
            Else
                ss = Trim(Str(CInt(rs)))
            End If
            If rm < 10 Then
                ms = "0" & Trim(Str(CInt(rm)))
            Else
                ms = Trim(Str(CInt(rm)))
            End If
            If rh < 10 Then
                hs = "0" & Trim(Str(CInt(rh)))
            Else
                hs = Trim(Str(CInt(rh)))
            End If
            rectime.Text = hs & ":" & ms & ":" & ss

        End If
        ' ss, ms and hs are shared with the recording branch, but each branch sets all three
        ' before building its text, so the two clocks do not mix.
        If job = "play" Then
            ps = ps + 1
            If CInt(ps) = 60 Then
                ps = 0
                pm = pm + 1
            End If
            If CInt(pm) = 60 Then
                pm = 0
                ph = ph + 1
            End If
            If ps < 10 Then
                ss = "0" & Trim(Str(CInt(ps)))
            Else
                ss = Trim(Str(CInt(ps)))
            End If
            If pm < 10 Then
                ms = "0" & Trim(Str(CInt(pm)))
            Else
                ms = Trim(Str(CInt(pm)))
            End If
            If ph < 10 Then
                hs = "0" & Trim(Str(CInt(ph)))
            Else
                hs = Trim(Str(CInt(ph)))
            End If
            practime.Text = hs & ":" & ms & ":" & ss
        End If
    End Sub

    Public Sub getwindow(ByRef win As Form)
        'Device Initiated from window of form and support passed by object in the arguement

        If win.Focused = False Then
            ' SetCooperativeLevel needs a window, so when this form lacks focus the handle of
            ' whatever window is in the foreground is passed instead.
            dev.SetCooperativeLevel(GetForegroundWindow, CooperativeLevel.Normal)
        Else
            dev.SetCooperativeLevel(win, CooperativeLevel.Normal)
        End If

        If win.Focused = False Then
            rdev.SetCooperativeLevel(GetForegroundWindow, CooperativeLevel.Normal)
        Else
            rdev.SetCooperativeLevel(win, CooperativeLevel.Normal)
        End If
    End Sub

    'Just a sample program i tried  this is for the rec
    Private Sub rec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rec.Click
        Dim kd As Int32
        wstream = New StreamWriter("D:\test.wav")
        ' Start(True) captures in a loop into the one-second buffer from Form1_Load, and setting
        ' job to "rec" makes Timer2 advance the recording clock.
        capbfr.Start(True)
        job = "rec"
        For kd = 1 To 1000000
            bytes(kd) = ChrW(capbfr.Caps.BufferBytes)
            wstream.Write(bytes(kd))

        Next
        wstream.Close()
    End Sub

    Private Sub pracreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pracreset.Click
        ph = 0
        pm = 0
        ps = 0
        practime.Text = "00:00:00"
    End Sub

    Private Sub recreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles recreset.Click
        rh = 0
        rm = 0
        rs = 0
        rectime.Text = "00:00:00"
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        'obselete
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
' Errors are skipped rather than raised, for example str1 being Nothing before play or after stop,
' so each tick still rebinds the devices through getwindow.
On Error Resume Next

        getwindow(Me)
        If str1.Status.Playing Then
            str1.Volume = TrackBar1.Value
        End If
        If str1.Status.Playing Then
            str2.Volume = TrackBar1.Value
        End If
        If str1.Status.Playing Then
            str3.Volume = TrackBar1.Value
        End If
        If str1.Status.Playing Then
            str4.Volume = TrackBar1.Value
        End If
    End Sub

    Private Sub mode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mode.SelectedIndexChanged
        selectmode(mode.SelectedIndex)
    End Sub

    Private Sub selectmode(ByVal notes As Int32)

        ' Each frequency is 44000 Hz scaled by 2^(n/12), which shifts the sample by n semitones.
        ' Modes 0, 1 and 2 differ only in the first note, at ptindex minus 14, 7 and 9. Notes two
        ' and three share one pitch. Any other index, such as -1, leaves freq as it was, which is
        ' zeros before the first call.
        Select Case notes
            Case 1
                ' With ptindex 7 in mode 1, the first note is 2^0 × 44000 = 44000. The second is
                ' 2^(5/12) × 44000, about 58733. The last is 2^(-7/12) × 44000, about 29366. Each
                ' is rounded to an integer when stored.
                freq(0) = ((2 ^ ((ptindex - 7) / 12)) * 44000)
                freq(1) = ((2 ^ ((ptindex - 2) / 12)) * 44000)
                freq(2) = ((2 ^ ((ptindex - 2) / 12)) * 44000)
                freq(3) = ((2 ^ ((ptindex - 14) / 12)) * 44000)
            Case 2
                freq(0) = ((2 ^ ((ptindex - 9) / 12)) * 44000)
                freq(1) = ((2 ^ ((ptindex - 2) / 12)) * 44000)
                freq(2) = ((2 ^ ((ptindex - 2) / 12)) * 44000)
                freq(3) = ((2 ^ ((ptindex - 14) / 12)) * 44000)
            Case 0
                freq(0) = ((2 ^ ((ptindex - 14) / 12)) * 44000)
                freq(1) = ((2 ^ ((ptindex - 2) / 12)) * 44000)
                freq(2) = ((2 ^ ((ptindex - 2) / 12)) * 44000)
                freq(3) = ((2 ^ ((ptindex - 14) / 12)) * 44000)

        End Select

    End Sub

    ''' <summary>
    ''' The same recompute runs from three mode events, so freq follows the list whichever of them
    ''' fires first.
    ''' </summary>
    Private Sub mode_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mode.SelectedValueChanged
        selectmode(mode.SelectedIndex)
    End Sub

    Private Sub mode_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mode.SelectionChangeCommitted
        selectmode(mode.SelectedIndex)
    End Sub
End Class
