<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.timedisc = New System.Windows.Forms.GroupBox
        Me.pracreset = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.practime = New System.Windows.Forms.Label
        Me.recreset = New System.Windows.Forms.Button
        Me.rectime = New System.Windows.Forms.Label
        Me.ctrls = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.play = New System.Windows.Forms.Button
        Me.stp = New System.Windows.Forms.Button
        Me.rec = New System.Windows.Forms.Button
        Me.setings = New System.Windows.Forms.Button
        Me.inst = New System.Windows.Forms.ComboBox
        Me.pitch = New System.Windows.Forms.ComboBox
        Me.mode = New System.Windows.Forms.ComboBox
        Me.intl = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.gapval = New System.Windows.Forms.NumericUpDown
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.mute3 = New System.Windows.Forms.CheckBox
        Me.mute2 = New System.Windows.Forms.CheckBox
        Me.mute1 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.mute4 = New System.Windows.Forms.CheckBox
        Me.s1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.s2 = New System.Windows.Forms.ComboBox
        Me.s3 = New System.Windows.Forms.ComboBox
        Me.s4 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.timedisc.SuspendLayout()
        Me.ctrls.SuspendLayout()
        CType(Me.intl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gapval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 20)
        Me.Label1.TabIndex = 1
        '
        'TrackBar1
        '
        Me.TrackBar1.LargeChange = 1000
        Me.TrackBar1.Location = New System.Drawing.Point(398, 33)
        Me.TrackBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.TrackBar1.Maximum = -1
        Me.TrackBar1.Minimum = -5000
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.Size = New System.Drawing.Size(45, 252)
        Me.TrackBar1.SmallChange = 100
        Me.TrackBar1.TabIndex = 4
        Me.TrackBar1.TickFrequency = 100
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar1.Value = -1
        '
        'timedisc
        '
        Me.timedisc.BackColor = System.Drawing.Color.Transparent
        Me.timedisc.Controls.Add(Me.pracreset)
        Me.timedisc.Controls.Add(Me.Label9)
        Me.timedisc.Controls.Add(Me.Label10)
        Me.timedisc.Controls.Add(Me.practime)
        Me.timedisc.Controls.Add(Me.recreset)
        Me.timedisc.Controls.Add(Me.rectime)
        Me.timedisc.Location = New System.Drawing.Point(16, 193)
        Me.timedisc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.timedisc.Name = "timedisc"
        Me.timedisc.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.timedisc.Size = New System.Drawing.Size(191, 92)
        Me.timedisc.TabIndex = 52
        Me.timedisc.TabStop = False
        Me.timedisc.Text = "Time"
        '
        'pracreset
        '
        Me.pracreset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.pracreset.Image = CType(resources.GetObject("pracreset.Image"), System.Drawing.Image)
        Me.pracreset.Location = New System.Drawing.Point(152, 20)
        Me.pracreset.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pracreset.Name = "pracreset"
        Me.pracreset.Size = New System.Drawing.Size(31, 30)
        Me.pracreset.TabIndex = 16
        Me.pracreset.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 17)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Practice"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 17)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Recording"
        '
        'practime
        '
        Me.practime.AutoSize = True
        Me.practime.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.practime.Location = New System.Drawing.Point(81, 26)
        Me.practime.Name = "practime"
        Me.practime.Size = New System.Drawing.Size(72, 17)
        Me.practime.TabIndex = 40
        Me.practime.Text = "00:00:00"
        '
        'recreset
        '
        Me.recreset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.recreset.Image = CType(resources.GetObject("recreset.Image"), System.Drawing.Image)
        Me.recreset.Location = New System.Drawing.Point(152, 54)
        Me.recreset.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.recreset.Name = "recreset"
        Me.recreset.Size = New System.Drawing.Size(31, 30)
        Me.recreset.TabIndex = 17
        Me.recreset.UseVisualStyleBackColor = True
        '
        'rectime
        '
        Me.rectime.AutoSize = True
        Me.rectime.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rectime.Location = New System.Drawing.Point(81, 60)
        Me.rectime.Name = "rectime"
        Me.rectime.Size = New System.Drawing.Size(72, 17)
        Me.rectime.TabIndex = 40
        Me.rectime.Text = "00:00:00"
        '
        'ctrls
        '
        Me.ctrls.BackColor = System.Drawing.Color.Transparent
        Me.ctrls.Controls.Add(Me.Button1)
        Me.ctrls.Controls.Add(Me.play)
        Me.ctrls.Controls.Add(Me.stp)
        Me.ctrls.Controls.Add(Me.rec)
        Me.ctrls.Controls.Add(Me.setings)
        Me.ctrls.Location = New System.Drawing.Point(212, 193)
        Me.ctrls.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrls.Name = "ctrls"
        Me.ctrls.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctrls.Size = New System.Drawing.Size(177, 92)
        Me.ctrls.TabIndex = 53
        Me.ctrls.TabStop = False
        Me.ctrls.Text = "Controls"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(93, 54)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 30)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "Toolbar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'play
        '
        Me.play.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.play.Image = CType(resources.GetObject("play.Image"), System.Drawing.Image)
        Me.play.Location = New System.Drawing.Point(8, 20)
        Me.play.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.play.Name = "play"
        Me.play.Size = New System.Drawing.Size(49, 30)
        Me.play.TabIndex = 5
        Me.play.UseVisualStyleBackColor = True
        '
        'stp
        '
        Me.stp.Enabled = False
        Me.stp.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.stp.Image = My.Resources.Resources.stopicon
        Me.stp.Location = New System.Drawing.Point(64, 20)
        Me.stp.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.stp.Name = "stp"
        Me.stp.Size = New System.Drawing.Size(49, 30)
        Me.stp.TabIndex = 6
        Me.stp.UseVisualStyleBackColor = True
        '
        'rec
        '
        Me.rec.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.rec.Image = My.Resources.Resources.recicon
        Me.rec.Location = New System.Drawing.Point(120, 20)
        Me.rec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rec.Name = "rec"
        Me.rec.Size = New System.Drawing.Size(48, 30)
        Me.rec.TabIndex = 7
        Me.rec.UseVisualStyleBackColor = True
        '
        'setings
        '
        Me.setings.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.setings.Location = New System.Drawing.Point(8, 54)
        Me.setings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.setings.Name = "setings"
        Me.setings.Size = New System.Drawing.Size(77, 30)
        Me.setings.TabIndex = 18
        Me.setings.Text = "Options"
        Me.setings.UseVisualStyleBackColor = True
        '
        'inst
        '
        Me.inst.FormattingEnabled = True
        Me.inst.Items.AddRange(New Object() {"Drone", "Tanpura", "Drone & Tanpura", "Pooriya", "Gujari Todi", "Marwa"})
        Me.inst.Location = New System.Drawing.Point(8, 26)
        Me.inst.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.inst.Name = "inst"
        Me.inst.Size = New System.Drawing.Size(125, 25)
        Me.inst.TabIndex = 41
        Me.inst.Text = "Instrument"
        '
        'pitch
        '
        Me.pitch.FormattingEnabled = True
        Me.pitch.Items.AddRange(New Object() {".G", ".G#", ".A", ".A#", ".B", "C", "C#", "D", "D#", "E", "F", "F#", "G", "G#", "A", "A#", "B", "C'"})
        Me.pitch.Location = New System.Drawing.Point(216, 26)
        Me.pitch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pitch.MaxDropDownItems = 18
        Me.pitch.Name = "pitch"
        Me.pitch.Size = New System.Drawing.Size(60, 25)
        Me.pitch.TabIndex = 43
        Me.pitch.Text = "Pitch"
        '
        'mode
        '
        Me.mode.FormattingEnabled = True
        Me.mode.Items.AddRange(New Object() {"Sa", "SaPa", "SaMa"})
        Me.mode.Location = New System.Drawing.Point(140, 26)
        Me.mode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.mode.Name = "mode"
        Me.mode.Size = New System.Drawing.Size(68, 25)
        Me.mode.TabIndex = 42
        Me.mode.Text = "Mode"
        '
        'intl
        '
        Me.intl.DecimalPlaces = 1
        Me.intl.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.intl.Location = New System.Drawing.Point(7, 27)
        Me.intl.Margin = New System.Windows.Forms.Padding(4)
        Me.intl.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.intl.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.intl.Name = "intl"
        Me.intl.Size = New System.Drawing.Size(53, 24)
        Me.intl.TabIndex = 54
        Me.intl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.inst)
        Me.GroupBox1.Controls.Add(Me.mode)
        Me.GroupBox1.Controls.Add(Me.pitch)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(287, 64)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Instrument (Preset Notes)"
        '
        'gapval
        '
        Me.gapval.DecimalPlaces = 1
        Me.gapval.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.gapval.Location = New System.Drawing.Point(7, 113)
        Me.gapval.Margin = New System.Windows.Forms.Padding(4)
        Me.gapval.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.gapval.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.gapval.Name = "gapval"
        Me.gapval.Size = New System.Drawing.Size(53, 24)
        Me.gapval.TabIndex = 57
        Me.gapval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 56)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 17)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "(Strings)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 86)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 17)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "(Silence)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(395, 12)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 17)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Volume"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.intl)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.gapval)
        Me.GroupBox2.Location = New System.Drawing.Point(310, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(70, 174)
        Me.GroupBox2.TabIndex = 63
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Interval"
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.mute3)
        Me.GroupBox3.Controls.Add(Me.mute2)
        Me.GroupBox3.Controls.Add(Me.mute1)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.mute4)
        Me.GroupBox3.Controls.Add(Me.s1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.s2)
        Me.GroupBox3.Controls.Add(Me.s3)
        Me.GroupBox3.Controls.Add(Me.s4)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(287, 103)
        Me.GroupBox3.TabIndex = 64
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Strings (Individual Notes)"
        '
        'mute3
        '
        Me.mute3.AutoSize = True
        Me.mute3.Location = New System.Drawing.Point(153, 74)
        Me.mute3.Margin = New System.Windows.Forms.Padding(4)
        Me.mute3.Name = "mute3"
        Me.mute3.Size = New System.Drawing.Size(57, 21)
        Me.mute3.TabIndex = 70
        Me.mute3.Text = "Mute"
        Me.mute3.UseVisualStyleBackColor = True
        '
        'mute2
        '
        Me.mute2.AutoSize = True
        Me.mute2.Location = New System.Drawing.Point(84, 74)
        Me.mute2.Margin = New System.Windows.Forms.Padding(4)
        Me.mute2.Name = "mute2"
        Me.mute2.Size = New System.Drawing.Size(57, 21)
        Me.mute2.TabIndex = 69
        Me.mute2.Tag = "Mute"
        Me.mute2.Text = "Mute"
        Me.mute2.UseVisualStyleBackColor = True
        '
        'mute1
        '
        Me.mute1.AutoSize = True
        Me.mute1.Location = New System.Drawing.Point(17, 74)
        Me.mute1.Margin = New System.Windows.Forms.Padding(4)
        Me.mute1.Name = "mute1"
        Me.mute1.Size = New System.Drawing.Size(57, 21)
        Me.mute1.TabIndex = 68
        Me.mute1.Text = "Mute"
        Me.mute1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(219, 20)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 17)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "String 4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(81, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 17)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "String 2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(150, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 17)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "String 3"
        '
        'mute4
        '
        Me.mute4.AutoSize = True
        Me.mute4.Location = New System.Drawing.Point(222, 74)
        Me.mute4.Margin = New System.Windows.Forms.Padding(4)
        Me.mute4.Name = "mute4"
        Me.mute4.Size = New System.Drawing.Size(57, 21)
        Me.mute4.TabIndex = 71
        Me.mute4.Text = "Mute"
        Me.mute4.UseVisualStyleBackColor = True
        '
        's1
        '
        Me.s1.FormattingEnabled = True
        Me.s1.Items.AddRange(New Object() {".G", ".G#", ".A", ".A#", ".B", "C", "C#", "D", "D#", "E", "F", "F#", "G", "G#", "A", "A#", "B", "C'"})
        Me.s1.Location = New System.Drawing.Point(13, 41)
        Me.s1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.s1.MaxDropDownItems = 18
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(56, 25)
        Me.s1.TabIndex = 61
        Me.s1.Text = "--"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 17)
        Me.Label2.TabIndex = 64
        Me.Label2.Text = "String 1"
        '
        's2
        '
        Me.s2.FormattingEnabled = True
        Me.s2.Items.AddRange(New Object() {".G", ".G#", ".A", ".A#", ".B", "C", "C#", "D", "D#", "E", "F", "F#", "G", "G#", "A", "A#", "B", "C'"})
        Me.s2.Location = New System.Drawing.Point(80, 41)
        Me.s2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.s2.MaxDropDownItems = 18
        Me.s2.Name = "s2"
        Me.s2.Size = New System.Drawing.Size(56, 25)
        Me.s2.TabIndex = 60
        Me.s2.Text = "--"
        '
        's3
        '
        Me.s3.FormattingEnabled = True
        Me.s3.Items.AddRange(New Object() {".G", ".G#", ".A", ".A#", ".B", "C", "C#", "D", "D#", "E", "F", "F#", "G", "G#", "A", "A#", "B", "C'"})
        Me.s3.Location = New System.Drawing.Point(148, 41)
        Me.s3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.s3.MaxDropDownItems = 18
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(59, 25)
        Me.s3.TabIndex = 63
        Me.s3.Text = "--"
        '
        's4
        '
        Me.s4.FormattingEnabled = True
        Me.s4.Items.AddRange(New Object() {".G", ".G#", ".A", ".A#", ".B", "C", "C#", "D", "D#", "E", "F", "F#", "G", "G#", "A", "A#", "B", "C'"})
        Me.s4.Location = New System.Drawing.Point(219, 41)
        Me.s4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.s4.MaxDropDownItems = 18
        Me.s4.Name = "s4"
        Me.s4.Size = New System.Drawing.Size(56, 25)
        Me.s4.TabIndex = 62
        Me.s4.Text = "--"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 17)
        Me.Label6.TabIndex = 65
        Me.Label6.Text = "(In secs)"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 301)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ctrls)
        Me.Controls.Add(Me.timedisc)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Your Tanpura"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.timedisc.ResumeLayout(False)
        Me.timedisc.PerformLayout()
        Me.ctrls.ResumeLayout(False)
        CType(Me.intl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gapval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents timedisc As System.Windows.Forms.GroupBox
    Friend WithEvents pracreset As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents practime As System.Windows.Forms.Label
    Friend WithEvents recreset As System.Windows.Forms.Button
    Friend WithEvents rectime As System.Windows.Forms.Label
    Friend WithEvents ctrls As System.Windows.Forms.GroupBox
    Friend WithEvents play As System.Windows.Forms.Button
    Friend WithEvents stp As System.Windows.Forms.Button
    Friend WithEvents rec As System.Windows.Forms.Button
    Friend WithEvents setings As System.Windows.Forms.Button
    Friend WithEvents inst As System.Windows.Forms.ComboBox
    Friend WithEvents pitch As System.Windows.Forms.ComboBox
    Friend WithEvents mode As System.Windows.Forms.ComboBox
    Friend WithEvents intl As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gapval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents mute3 As System.Windows.Forms.CheckBox
    Friend WithEvents mute2 As System.Windows.Forms.CheckBox
    Friend WithEvents mute1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mute4 As System.Windows.Forms.CheckBox
    Friend WithEvents s1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents s2 As System.Windows.Forms.ComboBox
    Friend WithEvents s3 As System.Windows.Forms.ComboBox
    Friend WithEvents s4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
