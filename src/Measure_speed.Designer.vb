<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Measure_speed
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Measure_speed))
        Me.btnStartStop = New System.Windows.Forms.Button()
        Me.gbxLengthTrack = New System.Windows.Forms.GroupBox()
        Me.txbInput = New System.Windows.Forms.TextBox()
        Me.rbtInput = New System.Windows.Forms.RadioButton()
        Me.rbtTrackTwo = New System.Windows.Forms.RadioButton()
        Me.rbtTrackOne = New System.Windows.Forms.RadioButton()
        Me.lblLengthofTrack = New System.Windows.Forms.Label()
        Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.lblTimeMin = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.cbxAverage = New System.Windows.Forms.CheckBox()
        Me.tbxAverage = New System.Windows.Forms.TextBox()
        Me.btnLap = New System.Windows.Forms.Button()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.gbxLengthTrack.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStartStop
        '
        Me.btnStartStop.Enabled = False
        Me.btnStartStop.Location = New System.Drawing.Point(12, 297)
        Me.btnStartStop.Name = "btnStartStop"
        Me.btnStartStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStartStop.TabIndex = 0
        Me.btnStartStop.Text = "Start"
        Me.btnStartStop.UseVisualStyleBackColor = True
        '
        'gbxLengthTrack
        '
        Me.gbxLengthTrack.Controls.Add(Me.txbInput)
        Me.gbxLengthTrack.Controls.Add(Me.rbtInput)
        Me.gbxLengthTrack.Controls.Add(Me.rbtTrackTwo)
        Me.gbxLengthTrack.Controls.Add(Me.rbtTrackOne)
        Me.gbxLengthTrack.Location = New System.Drawing.Point(12, 12)
        Me.gbxLengthTrack.Name = "gbxLengthTrack"
        Me.gbxLengthTrack.Size = New System.Drawing.Size(260, 51)
        Me.gbxLengthTrack.TabIndex = 1
        Me.gbxLengthTrack.TabStop = False
        Me.gbxLengthTrack.Text = "Lengths track"
        '
        'txbInput
        '
        Me.txbInput.Enabled = False
        Me.txbInput.Location = New System.Drawing.Point(190, 19)
        Me.txbInput.MaxLength = 4
        Me.txbInput.Name = "txbInput"
        Me.txbInput.Size = New System.Drawing.Size(64, 20)
        Me.txbInput.TabIndex = 3
        '
        'rbtInput
        '
        Me.rbtInput.AutoSize = True
        Me.rbtInput.Location = New System.Drawing.Point(142, 19)
        Me.rbtInput.Name = "rbtInput"
        Me.rbtInput.Size = New System.Drawing.Size(49, 17)
        Me.rbtInput.TabIndex = 2
        Me.rbtInput.TabStop = True
        Me.rbtInput.Text = "Input"
        Me.rbtInput.UseVisualStyleBackColor = True
        '
        'rbtTrackTwo
        '
        Me.rbtTrackTwo.AutoSize = True
        Me.rbtTrackTwo.Location = New System.Drawing.Point(74, 19)
        Me.rbtTrackTwo.Name = "rbtTrackTwo"
        Me.rbtTrackTwo.Size = New System.Drawing.Size(62, 17)
        Me.rbtTrackTwo.TabIndex = 1
        Me.rbtTrackTwo.TabStop = True
        Me.rbtTrackTwo.Text = "Track 2"
        Me.rbtTrackTwo.UseVisualStyleBackColor = True
        '
        'rbtTrackOne
        '
        Me.rbtTrackOne.AutoSize = True
        Me.rbtTrackOne.Location = New System.Drawing.Point(6, 19)
        Me.rbtTrackOne.Name = "rbtTrackOne"
        Me.rbtTrackOne.Size = New System.Drawing.Size(62, 17)
        Me.rbtTrackOne.TabIndex = 0
        Me.rbtTrackOne.TabStop = True
        Me.rbtTrackOne.Text = "Track 1"
        Me.rbtTrackOne.UseVisualStyleBackColor = True
        '
        'lblLengthofTrack
        '
        Me.lblLengthofTrack.AutoSize = True
        Me.lblLengthofTrack.Location = New System.Drawing.Point(12, 66)
        Me.lblLengthofTrack.Name = "lblLengthofTrack"
        Me.lblLengthofTrack.Size = New System.Drawing.Size(100, 13)
        Me.lblLengthofTrack.TabIndex = 2
        Me.lblLengthofTrack.Text = "Length of the track:"
        '
        'tmrTime
        '
        Me.tmrTime.Interval = 1
        '
        'lblTimeMin
        '
        Me.lblTimeMin.AutoSize = True
        Me.lblTimeMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeMin.Location = New System.Drawing.Point(8, 262)
        Me.lblTimeMin.Name = "lblTimeMin"
        Me.lblTimeMin.Size = New System.Drawing.Size(122, 20)
        Me.lblTimeMin.TabIndex = 3
        Me.lblTimeMin.Text = "Time: 00:00:000"
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(197, 297)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeed.Location = New System.Drawing.Point(157, 262)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(115, 20)
        Me.lblSpeed.TabIndex = 5
        Me.lblSpeed.Text = "Speed: 0,0 m/s"
        '
        'cbxAverage
        '
        Me.cbxAverage.AutoSize = True
        Me.cbxAverage.Location = New System.Drawing.Point(15, 82)
        Me.cbxAverage.Name = "cbxAverage"
        Me.cbxAverage.Size = New System.Drawing.Size(66, 17)
        Me.cbxAverage.TabIndex = 6
        Me.cbxAverage.Text = "Average"
        Me.cbxAverage.UseVisualStyleBackColor = True
        '
        'tbxAverage
        '
        Me.tbxAverage.Enabled = False
        Me.tbxAverage.Location = New System.Drawing.Point(15, 105)
        Me.tbxAverage.Multiline = True
        Me.tbxAverage.Name = "tbxAverage"
        Me.tbxAverage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxAverage.Size = New System.Drawing.Size(257, 143)
        Me.tbxAverage.TabIndex = 7
        '
        'btnLap
        '
        Me.btnLap.Enabled = False
        Me.btnLap.Location = New System.Drawing.Point(105, 297)
        Me.btnLap.Name = "btnLap"
        Me.btnLap.Size = New System.Drawing.Size(75, 23)
        Me.btnLap.TabIndex = 8
        Me.btnLap.Text = "Lap"
        Me.btnLap.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.btnCalculate.Enabled = False
        Me.btnCalculate.Location = New System.Drawing.Point(197, 76)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnCalculate.TabIndex = 9
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'Measure_speed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 332)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.btnLap)
        Me.Controls.Add(Me.tbxAverage)
        Me.Controls.Add(Me.cbxAverage)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblTimeMin)
        Me.Controls.Add(Me.lblLengthofTrack)
        Me.Controls.Add(Me.gbxLengthTrack)
        Me.Controls.Add(Me.btnStartStop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Measure_speed"
        Me.Text = "Measure speed"
        Me.gbxLengthTrack.ResumeLayout(False)
        Me.gbxLengthTrack.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnStartStop As Button
    Friend WithEvents gbxLengthTrack As GroupBox
    Friend WithEvents txbInput As TextBox
    Friend WithEvents rbtInput As RadioButton
    Friend WithEvents rbtTrackTwo As RadioButton
    Friend WithEvents rbtTrackOne As RadioButton
    Friend WithEvents lblLengthofTrack As Label
    Friend WithEvents tmrTime As Timer
    Friend WithEvents lblTimeMin As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents lblSpeed As Label
    Friend WithEvents cbxAverage As CheckBox
    Friend WithEvents tbxAverage As TextBox
    Friend WithEvents btnLap As Button
    Friend WithEvents btnCalculate As Button
End Class
