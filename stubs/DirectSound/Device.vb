' Stand-in for DirectSound's playback and capture devices: there is no sound card here, so the
' devices share nothing with other programs and capture buffers record nothing.

Public Class Device
    ' No other program shares this stand-in's device, so the level is accepted and not kept.
    Public Sub SetCooperativeLevel(ByVal owner As System.Windows.Forms.Control, ByVal level As CooperativeLevel)
    End Sub

    Public Sub SetCooperativeLevel(ByVal owner As Integer, ByVal level As CooperativeLevel)
    End Sub
End Class

Public Enum CooperativeLevel
    Normal = 1
End Enum

Public Class Capture
End Class

Public Enum WaveFormatTag
    Pcm = 1
End Enum

Public Structure WaveFormat
    Public FormatTag As WaveFormatTag
    Public SamplesPerSecond As Integer
    Public BitsPerSample As Short
    Public Channels As Short
    Public BlockAlign As Short
    Public AverageBytesPerSecond As Integer
End Structure

Public Class CaptureBufferDescription
    Public Property Format As WaveFormat
    Public Property BufferBytes As Integer
End Class

Public Structure CaptureBufferCaps
    Public BufferBytes As Integer
End Structure

Public Class CaptureBuffer
    Private ReadOnly description As CaptureBufferDescription

    Public Sub New(ByVal desc As CaptureBufferDescription, ByVal parent As Capture)
        description = desc
    End Sub

    ' With no microphone here there is nothing to capture: the buffer stays silent.
    Public Sub Start(ByVal looping As Boolean)
    End Sub

    Public ReadOnly Property Caps As CaptureBufferCaps
        Get
            Return New CaptureBufferCaps With {.BufferBytes = description.BufferBytes}
        End Get
    End Property
End Class
