' Stand-in for DirectSound's sound buffers: there is no sound device here, so Play writes one line
' to standard output instead of sounding, and Status tells how long that sound would last.

Public Class Buffer
    Implements IDisposable

    Protected fileName As String
    Protected sampleRate As Integer
    Protected blockAlign As Integer
    Protected dataLength As Integer
    Private position As Integer
    Private playingUntil As DateTime
    Private disposed As Boolean

    ''' <summary>Playback rate in samples per second; 0 plays at the file's own rate.</summary>
    Public Property Frequency As Integer

    ''' <summary>Attenuation in hundredths of a decibel, 0 being full level.</summary>
    Public Property Volume As Integer

    ''' <summary>Byte offset in the sample where the next Play starts.</summary>
    Public Sub SetCurrentPosition(ByVal newPosition As Integer)
        position = newPosition
    End Sub

    Public Sub Play(ByVal priority As Integer, ByVal flags As BufferPlayFlags)
        Dim rate As Integer = If(Frequency = 0, sampleRate, Frequency)
        playingUntil = DateTime.UtcNow.AddSeconds((dataLength - position) / blockAlign / rate)
        Console.WriteLine("Play " & fileName & " Frequency=" & Frequency & " Volume=" & Volume)
    End Sub

    Public ReadOnly Property Status As BufferStatus
        Get
            If disposed Then Throw New ObjectDisposedException(fileName)
            Return New BufferStatus(DateTime.UtcNow < playingUntil)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        disposed = True
    End Sub
End Class

Public Class SecondaryBuffer
    Inherits Buffer

    ''' <summary>
    ''' Reads the rate, block align and data length from the WAV file's header; a missing file or
    ''' one that is not RIFF WAVE throws.
    ''' </summary>
    Public Sub New(ByVal file As String, ByVal description As BufferDescription, ByVal parent As Device)
        fileName = file
        Using reader As New BinaryReader(IO.File.OpenRead(file))
            Dim riff As String = ReadId(reader)
            reader.ReadInt32()
            If riff <> "RIFF" OrElse ReadId(reader) <> "WAVE" Then
                Throw New InvalidDataException(file & " is not a WAV file.")
            End If
            Do
                Dim id As String = ReadId(reader)
                Dim size As Integer = reader.ReadInt32()
                If id = "data" Then
                    dataLength = size
                    Exit Do
                ElseIf id = "fmt " Then
                    reader.ReadBytes(4)
                    sampleRate = reader.ReadInt32()
                    reader.ReadInt32()
                    blockAlign = reader.ReadInt16()
                    size -= 14
                End If
                ' Chunks are padded to an even length.
                reader.BaseStream.Seek(size + (size And 1), SeekOrigin.Current)
            Loop
        End Using
        If blockAlign = 0 Then Throw New InvalidDataException(file & " has no format chunk.")
    End Sub

    Private Shared Function ReadId(ByVal reader As BinaryReader) As String
        Return Text.Encoding.ASCII.GetString(reader.ReadBytes(4))
    End Function
End Class

Public Class BufferDescription
    Public Property ControlPan As Boolean
    Public Property ControlFrequency As Boolean
    Public Property ControlVolume As Boolean
    Public Property CanGetCurrentPosition As Boolean
End Class

Public Structure BufferStatus
    Public ReadOnly Playing As Boolean

    Public Sub New(ByVal isPlaying As Boolean)
        Playing = isPlaying
    End Sub
End Structure

Public Enum BufferPlayFlags
    [Default] = 0
End Enum

' Effects are only declared by the program; the stand-in gives them no behaviour.
Public Structure EffectDescription
End Structure

Public Class ChorusEffect
End Class
