<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Toolbar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Toolbar))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tbplay = New System.Windows.Forms.ToolStripButton
        Me.tbstop = New System.Windows.Forms.ToolStripButton
        Me.tbrec = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tbpitch = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbplay, Me.tbstop, Me.tbrec, Me.ToolStripSeparator1, Me.tbpitch, Me.ToolStripSeparator2, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(225, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbplay
        '
        Me.tbplay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbplay.Image = CType(resources.GetObject("tbplay.Image"), System.Drawing.Image)
        Me.tbplay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbplay.Name = "tbplay"
        Me.tbplay.Size = New System.Drawing.Size(23, 22)
        Me.tbplay.Text = "Play"
        Me.tbplay.ToolTipText = "Play"
        '
        'tbstop
        '
        Me.tbstop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbstop.Image = CType(resources.GetObject("tbstop.Image"), System.Drawing.Image)
        Me.tbstop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbstop.Name = "tbstop"
        Me.tbstop.Size = New System.Drawing.Size(23, 22)
        Me.tbstop.Text = "Stop"
        '
        'tbrec
        '
        Me.tbrec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrec.Image = CType(resources.GetObject("tbrec.Image"), System.Drawing.Image)
        Me.tbrec.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrec.Name = "tbrec"
        Me.tbrec.Size = New System.Drawing.Size(23, 22)
        Me.tbrec.Text = "Record"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbpitch
        '
        Me.tbpitch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tbpitch.DropDownWidth = 45
        Me.tbpitch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.tbpitch.Items.AddRange(New Object() {".G", ".G#", ".A", ".A#", ".B", "C", "C#", "D", "D#", "E", "F", "F#", "G", "G#", "A", "A#", "B", "C'"})
        Me.tbpitch.Name = "tbpitch"
        Me.tbpitch.Size = New System.Drawing.Size(75, 25)
        Me.tbpitch.ToolTipText = "Select the pitch"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripButton4.Text = "Full Mode"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'Toolbar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(187, 30)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Toolbar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Toolbar"
        Me.TopMost = True
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tbplay As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbstop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrec As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbpitch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
