' Example host for the recorder control: a file name, a format, the four calls, and the control's
' state, DIFF and what the last call gave.
Public Class ExampleForm
    Inherits Form

    ''' <summary>
    ''' This is the control being exercised; each button below calls one of its methods.
    ''' </summary>
    Private ReadOnly recorder As New SSVoiceRecordCtrl.UserControl
    Private ReadOnly fileBox As New TextBox With {.Text = "example.wav", .Width = 230}
    Private ReadOnly formatBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 230}
    Private ReadOnly status As New Label With {.AutoSize = True}
    ''' <summary>
    ''' Enabled from construction, it refreshes the status every 200 ms, so changes the control
    ''' makes by itself also show.
    ''' </summary>
    Private WithEvents statusTimer As New Timer With {.Interval = 200, .Enabled = True}
    Private lastCall As String = ""

    Public Sub New()
        Text = "SSVoiceRecordCtrl example"
        ' GetNames lists the names in value order, and the click handler casts the selected index
        ' straight back, so this holds only while the SoundFormats values run 0, 1, 2 and so on.
        formatBox.Items.AddRange([Enum].GetNames(GetType(SSVoiceRecordCtrl.UserControl.SoundFormats)))
        formatBox.SelectedIndex = 0
        Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        panel.Controls.AddRange(New Control() {recorder, fileBox, formatBox,
            CallButton("Start", Function() recorder.StartRecord()),
            CallButton("Pause", Function() recorder.PauseRecord()),
            CallButton("Stop", Function() recorder.StopRecord()),
            CallButton("Close", Function()
                                    ' CloseRecord returns no value, so this lambda returns Nothing
                                    ' to fit Func(Of Object), and the status then shows just the
                                    ' button name.
                                    recorder.CloseRecord()
                                    Return Nothing
                                End Function),
            status})
        Controls.Add(panel)
    End Sub

    Private Function CallButton(ByVal name As String, ByVal action As Func(Of Object)) As Button
        Dim button As New Button With {.Text = name}
        AddHandler button.Click,
            Sub()
                ' The file name and format are copied on every click, so edits take effect on the
                ' next call.
                recorder.FileName = fileBox.Text
                recorder.SoundFormat = CType(formatBox.SelectedIndex, SSVoiceRecordCtrl.UserControl.SoundFormats)
                Try
                    Dim result As Object = action()
                    lastCall = If(result Is Nothing, name, name & " returned " & result.ToString())
                Catch ex As Exception
                    lastCall = name & ": " & ex.Message
                End Try
            End Sub
        Return button
    End Function

    Private Sub statusTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles statusTimer.Tick
        ' DIFF is Nothing until a recording starts, and & shows it as empty text.
        status.Text = "State: " & recorder.State.ToString() & "   DIFF: " & CStr(recorder.DIFF) & vbCrLf & lastCall
    End Sub

    <STAThread()>
    Public Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub
End Class
