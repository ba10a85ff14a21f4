' Wraps the Windows MCI text command interface in a control that records waveaudio from the input
' device into a file. SoundFormat and FileName are set first. StartRecord turns the format choice
' into sample rate, bit depth and channel fields, then opens a new device under the alias capture,
' configures it and starts recording. PauseRecord toggles between recording and paused, StopRecord
' saves to FileName and closes the alias, and CloseRecord closes without saving. State follows
' this cycle, and the timer, enabled only while recording, polls the device position into DIFF.
Option Explicit On

Imports System.Runtime.InteropServices

Public Class UserControl

    Public Sub New()
        MyBase.New()

        ' 该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

#Region "変数宣言"

    ''' <summary>
    ''' Declares the ANSI MCI entry point. Every operation here sends a text command naming the
    ''' alias capture, and a zero return means the device accepted it.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias _
        "mciSendStringA" (ByVal lpstrCommand As String, _
        ByVal lpstrReturnString As String, _
        ByVal uReturnLength As Integer, _
        ByVal hwndCallback As Integer) As Integer

    ''' <summary>
    ''' These format fields are filled by GetSoundFormat and read when StartRecord builds the set
    ''' command.
    ''' </summary>
    Private lSamples As Integer
    Private lRet As Integer
    Private lBits As Integer
    Private lChannels As Integer
    Private iBlockAlign As Short
    Private lBytesPerSec As Integer
    Private J As Integer = 1

#End Region


#Region "状態定義"

    ''' <summary>
    ''' xState starts at Idle, the zero value, and changes only through the record, pause, stop and
    ''' close methods.
    ''' </summary>
    Public Enum MyState
        Idle
        Recording
        Paused
    End Enum

#End Region

#Region "状態プロパティ"

    ' 状態オブジェクトの宣言
    Dim xState As MyState

    Public ReadOnly Property State() As MyState
        Get
            State = xState
        End Get
    End Property

#End Region

#Region "録音フォーマットの定義"

    Public Enum SoundFormats
        Mono_6kbps_8_Bit
        Mono_8kbps_8_Bit
        Mono_11kbps_8_Bit
        Mono_16kbps_8_Bit
        Mono_22kbps_8_Bit
        Mono_32kbps_8_Bit
        Mono_44kbps_8_Bit
        Mono_48kbps_8_Bit
        Stereo_24kbps_16_Bit
        Stereo_32kbps_16_Bit
        Stereo_44kbps_16_Bit
        Stereo_64kbps_16_Bit
        Stereo_88kbps_16_Bit
        Stereo_1288kbps_16_Bit
        Stereo_176kbps_16_Bit
        Stereo_192kbps_16_Bit
    End Enum

#End Region

#Region "録音フォーマットのプロパティ"

    Private _SoundFormat As SoundFormats

    ''' <summary>
    ''' The choice is only stored here. It becomes device settings at the next StartRecord, so
    ''' changing it while recording does not alter the running capture.
    ''' </summary>
    Public Property SoundFormat() As SoundFormats
        Get
            SoundFormat = _SoundFormat
        End Get
        Set(ByVal theSoundFormat As SoundFormats)
            _SoundFormat = theSoundFormat
        End Set
    End Property

    ''' <summary>
    ''' Maps the chosen format to rate, bits and channels, then derives the rest. For example,
    ''' Stereo_44kbps_16_Bit gives 11025 samples, 16 bits and 2 channels, so block align is 2*16/8 =
    ''' 4 and bytes per second is 11025*4 = 44100. A value that matches no branch keeps the previous
    ''' fields, which start at zero.
    ''' </summary>
    Private Sub GetSoundFormat()
        If _SoundFormat = SoundFormats.Mono_6kbps_8_Bit Then
            lSamples = 6000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_8kbps_8_Bit Then
            lSamples = 8000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_11kbps_8_Bit Then
            lSamples = 11025
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_16kbps_8_Bit Then
            lSamples = 16000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_22kbps_8_Bit Then
            lSamples = 22050
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_32kbps_8_Bit Then
            lSamples = 32000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_44kbps_8_Bit Then
            lSamples = 44100
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Mono_48kbps_8_Bit Then
            lSamples = 48000
            lBits = 8
            lChannels = 1
        ElseIf _SoundFormat = SoundFormats.Stereo_24kbps_16_Bit Then
            lSamples = 6000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_32kbps_16_Bit Then
            lSamples = 8000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_44kbps_16_Bit Then
            lSamples = 11025
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_64kbps_16_Bit Then
            lSamples = 16000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_88kbps_16_Bit Then
            lSamples = 22050
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_1288kbps_16_Bit Then
            lSamples = 32000
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_176kbps_16_Bit Then
            lSamples = 44100
            lBits = 16
            lChannels = 2
        ElseIf _SoundFormat = SoundFormats.Stereo_192kbps_16_Bit Then
            lSamples = 48000
            lBits = 16
            lChannels = 2
        End If
        ' The division yields a Double, so CShort converts it back; every listed combination
        ' divides evenly.
        iBlockAlign = CShort(lChannels * lBits / 8)
        lBytesPerSec = lSamples * iBlockAlign
    End Sub

#End Region

#Region "ファイル名プロパティ"

    Private FName As String

    ''' <summary>
    ''' Must be non-empty for start and pause; StopRecord saves the recording to this path.
    ''' </summary>
    Public Property FileName() As String
        Get
            FileName = FName
        End Get
        Set(ByVal theFileName As String)
            FName = theFileName
        End Set
    End Property

#End Region

#Region "録音開始メソッド"

    Public Function StartRecord() As Boolean

        Dim retVal As Integer
        Dim MyCommand As String
        Dim MyReturn As String

        ' Runs first so that the set command below uses the current SoundFormat.
        Call GetSoundFormat()

        On Error GoTo LocalError

        ' Leaving here returns the default False without opening a device.
        If FName = "" Then Exit Function

        MyCommand = "open new type waveaudio alias capture"
        MyReturn = ""
        retVal = mciSendString(MyCommand, MyReturn, 0, 0)
        ' A device that does not open (the alias still open, or no input device) returns False.
        If retVal <> 0 Then Exit Function

        ' The open must come first, because set, record, pause and save all address the alias it
        ' creates.
        MyCommand = "set capture samplespersec " & lSamples _
            & " channels " & lChannels _
            & " bitspersample " & lBits _
            & " alignment " & iBlockAlign _
            & " bytespersec " & lBytesPerSec
        MyReturn = ""
        retVal = mciSendString(MyCommand, MyReturn, 0, 0)

        MyCommand = "record capture"
        MyReturn = ""
        retVal = mciSendString(MyCommand, MyReturn, 0, 0)

        ' State and timer change only after all three commands are sent; only the open result
        ' decides whether the method fails.
        xState = MyState.Recording
        StartRecord = True
        Timer1.Enabled = True
        Exit Function
LocalError:
        StartRecord = False
        Throw New ArgumentException("File Name Not Specified.")
    End Function

#End Region

#Region "録音停止メソッド"

    Public Function StopRecord() As Boolean

        Dim retVal As Integer
        Dim MyCommand As String
        Dim MyReturn As String

        'ON ERRORを設定する

        On Error GoTo LocalError

        'ファイル名がなければ終了

        If FName = "" Then
            ' The handler still closes the device and returns to Idle before throwing, so no
            ' capture stays open.
            GoTo LocalError
        End If

        'コマンドを実行する

        MyCommand = "save capture """ & FName & """"
        MyReturn = ""
        ' The path is wrapped in double quotes so that a path with spaces stays one MCI argument.
        ' Saving comes before close because closing releases the recorded data.
        retVal = mciSendString(MyCommand, MyReturn, 0, 0)

        ' Closing frees the alias, so a later StartRecord can open capture again.
        MyCommand = "close capture"
        MyReturn = ""
        retVal = mciSendString(MyCommand, MyReturn, 0, 0)

        xState = MyState.Idle
        StopRecord = True
        Timer1.Enabled = False
        Exit Function
        'エラー発生の場合のエラー処理

LocalError:

        'エラーの処理

        MyCommand = "close capture"
        MyReturn = ""
        retVal = mciSendString(MyCommand, MyReturn, 0, 0)
        xState = MyState.Idle
        Timer1.Enabled = False

        StopRecord = False
        Throw New ArgumentException("File Name Not Specified.")
    End Function

#End Region

#Region "录音关闭"
    ''' <summary>
    ''' Discards the capture by closing the alias without saving, then resets to Idle and stops the
    ''' position timer.
    ''' </summary>
    Public Sub CloseRecord()
        Dim retVal As Integer
        Dim MyCommand As String
        Dim MyReturn As String
        MyCommand = "close capture"
        MyReturn = ""
        retVal = mciSendString(MyCommand, MyReturn, 0, 0)
        xState = MyState.Idle
        Timer1.Enabled = False
    End Sub
#End Region

#Region "録音終了コンストラクタ"

    Private Sub Class_Initialize_Renamed()

        xState = MyState.Idle

    End Sub

#End Region

#Region "終了時に録音を停止する"

    ''' <summary>
    ''' StopRecord throws when FileName is empty, so this routine raises an exception in that case.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()

        Call StopRecord()

    End Sub

#End Region

#Region "録音を一時停止する"

    ''' <summary>
    ''' Toggles the recording: from Paused it resumes with record, and from Recording it sends
    ''' pause. From Idle nothing is sent, yet it still returns True. The timer follows the state, so
    ''' DIFF stops changing while paused.
    ''' </summary>
    Public Function PauseRecord() As Boolean
        Dim retVal As Integer
        Dim MyCommand As String
        Dim MyReturn As String

        On Error GoTo LocalError

        If FName = "" Then
            ' Under On Error this throw is handled by LocalError, which throws its own
            ' ArgumentException, so the caller sees the same exception type either way.
            Throw New ArgumentException("File Name Not Specified.")
        End If

        If xState = MyState.Paused Then     'Start Recording
            MyCommand = "record capture"
            MyReturn = ""
            retVal = mciSendString(MyCommand, MyReturn, 0, 0)
            xState = MyState.Recording
            Timer1.Enabled = True
        ElseIf xState = MyState.Recording Then ' Pause Recording
            MyCommand = "pause capture"
            MyReturn = ""
            retVal = mciSendString(MyCommand, MyReturn, 0, 0)
            xState = MyState.Paused
            Timer1.Enabled = False
        End If

        PauseRecord = True
        Exit Function

LocalError:
        PauseRecord = False
        Throw New ArgumentException("File Name Not Specified.")
    End Function

#End Region

    ''' <summary>
    ''' Holds the last position reported by the device, refreshed on each timer tick while
    ''' recording.
    ''' </summary>
    Public DIFF

    Private Sub Timer1_Tick(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim lRet As Integer
        Dim s As String
        Dim MyString As String

        s = Space(20)
        MyString = "status capture position"
        ' The reply is written into the space-filled buffer s, and Val reads its leading number,
        ' so an empty reply gives 0.
        lRet = mciSendString(MyString, s, 255, &H1)
        DIFF = Val(s)
    End Sub

End Class
