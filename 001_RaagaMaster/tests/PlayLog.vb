''' <summary>Standard output as the DirectSound stand-in writes it: one line a Play, with its time.</summary>
Friend Class PlayLog
    Inherits TextWriter

    Public ReadOnly Lines As New List(Of String)
    Public ReadOnly Times As New List(Of Double)
    Private ReadOnly clock As Stopwatch = Stopwatch.StartNew()

    Public Overrides ReadOnly Property Encoding As Text.Encoding
        Get
            Return Text.Encoding.UTF8
        End Get
    End Property

    Public Overrides Sub WriteLine(ByVal value As String)
        Lines.Add(value)
        Times.Add(clock.Elapsed.TotalSeconds)
    End Sub

    Public Function Frequencies() As List(Of Integer)
        Return Lines.Select(Function(line) CInt(Text.RegularExpressions.Regex.Match(line, "Frequency=(\d+)").Groups(1).Value)).ToList()
    End Function
End Class
