<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Linefollower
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Linefollower))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tssbMore = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiManualControlSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLoadSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChangeHistoryFilePath = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCalibrate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSerialMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSpeedCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssbConnection = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiConnectingWithBluetooth = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDisconnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.nudCycleTime = New System.Windows.Forms.NumericUpDown()
        Me.nudSpeed = New System.Windows.Forms.NumericUpDown()
        Me.nudKp = New System.Windows.Forms.NumericUpDown()
        Me.nudKi = New System.Windows.Forms.NumericUpDown()
        Me.nudKd = New System.Windows.Forms.NumericUpDown()
        Me.gbxSetValues = New System.Windows.Forms.GroupBox()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.lblCycletime = New System.Windows.Forms.Label()
        Me.lblKd = New System.Windows.Forms.Label()
        Me.lblKi = New System.Windows.Forms.Label()
        Me.lblKp = New System.Windows.Forms.Label()
        Me.btnPID = New System.Windows.Forms.Button()
        Me.btnSpeed = New System.Windows.Forms.Button()
        Me.btnCycletime = New System.Windows.Forms.Button()
        Me.gbxSendValues = New System.Windows.Forms.GroupBox()
        Me.btnEEPROM = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.gbxHistory = New System.Windows.Forms.GroupBox()
        Me.tbxHistory = New System.Windows.Forms.TextBox()
        Me.btnLoadHistory = New System.Windows.Forms.Button()
        Me.gbxLoadorSaveValues = New System.Windows.Forms.GroupBox()
        Me.btnSaveHistory = New System.Windows.Forms.Button()
        Me.lblMperS = New System.Windows.Forms.Label()
        Me.gbxStatus = New System.Windows.Forms.GroupBox()
        Me.lblSetCycle = New System.Windows.Forms.Label()
        Me.lblCalcCycle = New System.Windows.Forms.Label()
        Me.lblProPWM = New System.Windows.Forms.Label()
        Me.pbxRunning = New System.Windows.Forms.PictureBox()
        Me.lblRunning = New System.Windows.Forms.Label()
        Me.lblTimePast = New System.Windows.Forms.Label()
        Me.tbxStatus = New System.Windows.Forms.TextBox()
        Me.btnCheckStatus = New System.Windows.Forms.Button()
        Me.lblEfficiency = New System.Windows.Forms.Label()
        Me.pbxBluetooth = New System.Windows.Forms.PictureBox()
        Me.pbxNoBluetooth = New System.Windows.Forms.PictureBox()
        Me.gbxRemarks = New System.Windows.Forms.GroupBox()
        Me.tbxRemarks = New System.Windows.Forms.TextBox()
        Me.gbxSpeed = New System.Windows.Forms.GroupBox()
        Me.tmrCheckingStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTimePast = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nudCycleTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxSetValues.SuspendLayout()
        Me.gbxSendValues.SuspendLayout()
        Me.gbxHistory.SuspendLayout()
        Me.gbxLoadorSaveValues.SuspendLayout()
        Me.gbxStatus.SuspendLayout()
        CType(Me.pbxRunning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxBluetooth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxNoBluetooth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxRemarks.SuspendLayout()
        Me.gbxSpeed.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssbMore, Me.tssbConnection})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1208, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tssbMore
        '
        Me.tssbMore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssbMore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiManualControlSystem, Me.tsmiSave, Me.tsmiCalibrate, Me.tsmiSerialMonitor, Me.tsmiSpeedCheck})
        Me.tssbMore.Image = CType(resources.GetObject("tssbMore.Image"), System.Drawing.Image)
        Me.tssbMore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssbMore.Name = "tssbMore"
        Me.tssbMore.Size = New System.Drawing.Size(51, 22)
        Me.tssbMore.Text = "More"
        '
        'tsmiManualControlSystem
        '
        Me.tsmiManualControlSystem.Enabled = False
        Me.tsmiManualControlSystem.Name = "tsmiManualControlSystem"
        Me.tsmiManualControlSystem.Size = New System.Drawing.Size(198, 22)
        Me.tsmiManualControlSystem.Text = "Manual control system"
        '
        'tsmiSave
        '
        Me.tsmiSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSaveSettings, Me.tsmiLoadSettings, Me.tsmiChangeHistoryFilePath})
        Me.tsmiSave.Name = "tsmiSave"
        Me.tsmiSave.Size = New System.Drawing.Size(198, 22)
        Me.tsmiSave.Text = "Save"
        '
        'tsmiSaveSettings
        '
        Me.tsmiSaveSettings.Name = "tsmiSaveSettings"
        Me.tsmiSaveSettings.Size = New System.Drawing.Size(196, 22)
        Me.tsmiSaveSettings.Text = "Save settings     Ctrl + S"
        '
        'tsmiLoadSettings
        '
        Me.tsmiLoadSettings.Name = "tsmiLoadSettings"
        Me.tsmiLoadSettings.Size = New System.Drawing.Size(196, 22)
        Me.tsmiLoadSettings.Text = "Load settings"
        '
        'tsmiChangeHistoryFilePath
        '
        Me.tsmiChangeHistoryFilePath.Name = "tsmiChangeHistoryFilePath"
        Me.tsmiChangeHistoryFilePath.Size = New System.Drawing.Size(196, 22)
        Me.tsmiChangeHistoryFilePath.Text = "Change file path"
        '
        'tsmiCalibrate
        '
        Me.tsmiCalibrate.Enabled = False
        Me.tsmiCalibrate.Name = "tsmiCalibrate"
        Me.tsmiCalibrate.Size = New System.Drawing.Size(198, 22)
        Me.tsmiCalibrate.Text = "Calibrate     Ctrl + C"
        '
        'tsmiSerialMonitor
        '
        Me.tsmiSerialMonitor.Name = "tsmiSerialMonitor"
        Me.tsmiSerialMonitor.Size = New System.Drawing.Size(198, 22)
        Me.tsmiSerialMonitor.Text = "Serial monitor     Alt + S"
        '
        'tsmiSpeedCheck
        '
        Me.tsmiSpeedCheck.Name = "tsmiSpeedCheck"
        Me.tsmiSpeedCheck.Size = New System.Drawing.Size(198, 22)
        Me.tsmiSpeedCheck.Text = "Speed check     Ctrl + V"
        '
        'tssbConnection
        '
        Me.tssbConnection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssbConnection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiConnectingWithBluetooth})
        Me.tssbConnection.Image = CType(resources.GetObject("tssbConnection.Image"), System.Drawing.Image)
        Me.tssbConnection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssbConnection.Name = "tssbConnection"
        Me.tssbConnection.Size = New System.Drawing.Size(85, 22)
        Me.tssbConnection.Text = "Connection"
        Me.tssbConnection.ToolTipText = "Connectie"
        '
        'tsmiConnectingWithBluetooth
        '
        Me.tsmiConnectingWithBluetooth.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSettings, Me.tsmiConnect, Me.tsmiDisconnect})
        Me.tsmiConnectingWithBluetooth.Name = "tsmiConnectingWithBluetooth"
        Me.tsmiConnectingWithBluetooth.Size = New System.Drawing.Size(217, 22)
        Me.tsmiConnectingWithBluetooth.Text = "Connecting with bluetooth"
        '
        'tsmiSettings
        '
        Me.tsmiSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiShow, Me.tsmiChange})
        Me.tsmiSettings.Name = "tsmiSettings"
        Me.tsmiSettings.Size = New System.Drawing.Size(189, 22)
        Me.tsmiSettings.Text = "Settings"
        '
        'tsmiShow
        '
        Me.tsmiShow.Name = "tsmiShow"
        Me.tsmiShow.Size = New System.Drawing.Size(115, 22)
        Me.tsmiShow.Text = "Show"
        '
        'tsmiChange
        '
        Me.tsmiChange.Name = "tsmiChange"
        Me.tsmiChange.Size = New System.Drawing.Size(115, 22)
        Me.tsmiChange.Text = "Change"
        '
        'tsmiConnect
        '
        Me.tsmiConnect.Name = "tsmiConnect"
        Me.tsmiConnect.Size = New System.Drawing.Size(189, 22)
        Me.tsmiConnect.Text = "Connect     Ctrl + B"
        '
        'tsmiDisconnect
        '
        Me.tsmiDisconnect.Enabled = False
        Me.tsmiDisconnect.Name = "tsmiDisconnect"
        Me.tsmiDisconnect.Size = New System.Drawing.Size(189, 22)
        Me.tsmiDisconnect.Text = "Disconnect     Ctrl + D"
        '
        'nudCycleTime
        '
        Me.nudCycleTime.Enabled = False
        Me.nudCycleTime.Location = New System.Drawing.Point(249, 51)
        Me.nudCycleTime.Maximum = New Decimal(New Integer() {-1, 0, 0, 0})
        Me.nudCycleTime.Name = "nudCycleTime"
        Me.nudCycleTime.Size = New System.Drawing.Size(120, 20)
        Me.nudCycleTime.TabIndex = 1
        '
        'nudSpeed
        '
        Me.nudSpeed.Enabled = False
        Me.nudSpeed.Location = New System.Drawing.Point(249, 25)
        Me.nudSpeed.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSpeed.Name = "nudSpeed"
        Me.nudSpeed.Size = New System.Drawing.Size(120, 20)
        Me.nudSpeed.TabIndex = 2
        '
        'nudKp
        '
        Me.nudKp.DecimalPlaces = 2
        Me.nudKp.Enabled = False
        Me.nudKp.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudKp.Location = New System.Drawing.Point(32, 25)
        Me.nudKp.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudKp.Name = "nudKp"
        Me.nudKp.Size = New System.Drawing.Size(120, 20)
        Me.nudKp.TabIndex = 3
        '
        'nudKi
        '
        Me.nudKi.DecimalPlaces = 2
        Me.nudKi.Enabled = False
        Me.nudKi.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudKi.Location = New System.Drawing.Point(32, 51)
        Me.nudKi.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudKi.Name = "nudKi"
        Me.nudKi.Size = New System.Drawing.Size(120, 20)
        Me.nudKi.TabIndex = 4
        '
        'nudKd
        '
        Me.nudKd.DecimalPlaces = 2
        Me.nudKd.Enabled = False
        Me.nudKd.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudKd.Location = New System.Drawing.Point(32, 77)
        Me.nudKd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudKd.Name = "nudKd"
        Me.nudKd.Size = New System.Drawing.Size(120, 20)
        Me.nudKd.TabIndex = 5
        '
        'gbxSetValues
        '
        Me.gbxSetValues.Controls.Add(Me.lblSpeed)
        Me.gbxSetValues.Controls.Add(Me.lblCycletime)
        Me.gbxSetValues.Controls.Add(Me.lblKd)
        Me.gbxSetValues.Controls.Add(Me.lblKi)
        Me.gbxSetValues.Controls.Add(Me.lblKp)
        Me.gbxSetValues.Controls.Add(Me.nudKp)
        Me.gbxSetValues.Controls.Add(Me.nudKd)
        Me.gbxSetValues.Controls.Add(Me.nudCycleTime)
        Me.gbxSetValues.Controls.Add(Me.nudKi)
        Me.gbxSetValues.Controls.Add(Me.nudSpeed)
        Me.gbxSetValues.Location = New System.Drawing.Point(12, 28)
        Me.gbxSetValues.Name = "gbxSetValues"
        Me.gbxSetValues.Size = New System.Drawing.Size(384, 131)
        Me.gbxSetValues.TabIndex = 6
        Me.gbxSetValues.TabStop = False
        Me.gbxSetValues.Text = "Set Values"
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(205, 27)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(38, 13)
        Me.lblSpeed.TabIndex = 10
        Me.lblSpeed.Text = "Speed"
        '
        'lblCycletime
        '
        Me.lblCycletime.AutoSize = True
        Me.lblCycletime.Location = New System.Drawing.Point(191, 53)
        Me.lblCycletime.Name = "lblCycletime"
        Me.lblCycletime.Size = New System.Drawing.Size(52, 13)
        Me.lblCycletime.TabIndex = 9
        Me.lblCycletime.Text = "Cycletime"
        '
        'lblKd
        '
        Me.lblKd.AutoSize = True
        Me.lblKd.Location = New System.Drawing.Point(6, 79)
        Me.lblKd.Name = "lblKd"
        Me.lblKd.Size = New System.Drawing.Size(20, 13)
        Me.lblKd.TabIndex = 8
        Me.lblKd.Text = "Kd"
        '
        'lblKi
        '
        Me.lblKi.AutoSize = True
        Me.lblKi.Location = New System.Drawing.Point(6, 53)
        Me.lblKi.Name = "lblKi"
        Me.lblKi.Size = New System.Drawing.Size(16, 13)
        Me.lblKi.TabIndex = 7
        Me.lblKi.Text = "Ki"
        '
        'lblKp
        '
        Me.lblKp.AutoSize = True
        Me.lblKp.Location = New System.Drawing.Point(6, 27)
        Me.lblKp.Name = "lblKp"
        Me.lblKp.Size = New System.Drawing.Size(20, 13)
        Me.lblKp.TabIndex = 6
        Me.lblKp.Text = "Kp"
        '
        'btnPID
        '
        Me.btnPID.Enabled = False
        Me.btnPID.Location = New System.Drawing.Point(6, 44)
        Me.btnPID.Name = "btnPID"
        Me.btnPID.Size = New System.Drawing.Size(75, 23)
        Me.btnPID.TabIndex = 7
        Me.btnPID.Text = "PID"
        Me.btnPID.UseVisualStyleBackColor = True
        '
        'btnSpeed
        '
        Me.btnSpeed.Enabled = False
        Me.btnSpeed.Location = New System.Drawing.Point(6, 73)
        Me.btnSpeed.Name = "btnSpeed"
        Me.btnSpeed.Size = New System.Drawing.Size(75, 23)
        Me.btnSpeed.TabIndex = 8
        Me.btnSpeed.Text = "Speed"
        Me.btnSpeed.UseVisualStyleBackColor = True
        '
        'btnCycletime
        '
        Me.btnCycletime.Enabled = False
        Me.btnCycletime.Location = New System.Drawing.Point(6, 102)
        Me.btnCycletime.Name = "btnCycletime"
        Me.btnCycletime.Size = New System.Drawing.Size(75, 23)
        Me.btnCycletime.TabIndex = 9
        Me.btnCycletime.Text = "Cycletime"
        Me.btnCycletime.UseVisualStyleBackColor = True
        '
        'gbxSendValues
        '
        Me.gbxSendValues.Controls.Add(Me.btnEEPROM)
        Me.gbxSendValues.Controls.Add(Me.btnStop)
        Me.gbxSendValues.Controls.Add(Me.btnStart)
        Me.gbxSendValues.Controls.Add(Me.btnPID)
        Me.gbxSendValues.Controls.Add(Me.btnCycletime)
        Me.gbxSendValues.Controls.Add(Me.btnSpeed)
        Me.gbxSendValues.Location = New System.Drawing.Point(402, 28)
        Me.gbxSendValues.Name = "gbxSendValues"
        Me.gbxSendValues.Size = New System.Drawing.Size(169, 131)
        Me.gbxSendValues.TabIndex = 10
        Me.gbxSendValues.TabStop = False
        Me.gbxSendValues.Text = "Send values"
        '
        'btnEEPROM
        '
        Me.btnEEPROM.Enabled = False
        Me.btnEEPROM.Location = New System.Drawing.Point(87, 43)
        Me.btnEEPROM.Name = "btnEEPROM"
        Me.btnEEPROM.Size = New System.Drawing.Size(75, 23)
        Me.btnEEPROM.TabIndex = 12
        Me.btnEEPROM.Text = "EEPROM"
        Me.btnEEPROM.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(87, 102)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 11
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Enabled = False
        Me.btnStart.Location = New System.Drawing.Point(87, 74)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 23)
        Me.btnStart.TabIndex = 10
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'gbxHistory
        '
        Me.gbxHistory.Controls.Add(Me.tbxHistory)
        Me.gbxHistory.Location = New System.Drawing.Point(12, 165)
        Me.gbxHistory.Name = "gbxHistory"
        Me.gbxHistory.Size = New System.Drawing.Size(1184, 476)
        Me.gbxHistory.TabIndex = 11
        Me.gbxHistory.TabStop = False
        Me.gbxHistory.Text = "History"
        '
        'tbxHistory
        '
        Me.tbxHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxHistory.Location = New System.Drawing.Point(6, 19)
        Me.tbxHistory.Multiline = True
        Me.tbxHistory.Name = "tbxHistory"
        Me.tbxHistory.ReadOnly = True
        Me.tbxHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxHistory.Size = New System.Drawing.Size(1172, 451)
        Me.tbxHistory.TabIndex = 8
        '
        'btnLoadHistory
        '
        Me.btnLoadHistory.Location = New System.Drawing.Point(6, 19)
        Me.btnLoadHistory.Name = "btnLoadHistory"
        Me.btnLoadHistory.Size = New System.Drawing.Size(80, 23)
        Me.btnLoadHistory.TabIndex = 12
        Me.btnLoadHistory.Text = "Load"
        Me.btnLoadHistory.UseVisualStyleBackColor = True
        '
        'gbxLoadorSaveValues
        '
        Me.gbxLoadorSaveValues.Controls.Add(Me.btnSaveHistory)
        Me.gbxLoadorSaveValues.Controls.Add(Me.btnLoadHistory)
        Me.gbxLoadorSaveValues.Location = New System.Drawing.Point(577, 28)
        Me.gbxLoadorSaveValues.Name = "gbxLoadorSaveValues"
        Me.gbxLoadorSaveValues.Size = New System.Drawing.Size(178, 55)
        Me.gbxLoadorSaveValues.TabIndex = 12
        Me.gbxLoadorSaveValues.TabStop = False
        Me.gbxLoadorSaveValues.Text = "Load/Save values"
        '
        'btnSaveHistory
        '
        Me.btnSaveHistory.Location = New System.Drawing.Point(92, 19)
        Me.btnSaveHistory.Name = "btnSaveHistory"
        Me.btnSaveHistory.Size = New System.Drawing.Size(80, 23)
        Me.btnSaveHistory.TabIndex = 13
        Me.btnSaveHistory.Text = "Save"
        Me.btnSaveHistory.UseVisualStyleBackColor = True
        '
        'lblMperS
        '
        Me.lblMperS.AutoSize = True
        Me.lblMperS.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMperS.Location = New System.Drawing.Point(6, 31)
        Me.lblMperS.Name = "lblMperS"
        Me.lblMperS.Size = New System.Drawing.Size(103, 31)
        Me.lblMperS.TabIndex = 16
        Me.lblMperS.Text = "0,0 m/s"
        '
        'gbxStatus
        '
        Me.gbxStatus.Controls.Add(Me.lblSetCycle)
        Me.gbxStatus.Controls.Add(Me.lblCalcCycle)
        Me.gbxStatus.Controls.Add(Me.lblProPWM)
        Me.gbxStatus.Controls.Add(Me.pbxRunning)
        Me.gbxStatus.Controls.Add(Me.lblRunning)
        Me.gbxStatus.Controls.Add(Me.lblTimePast)
        Me.gbxStatus.Controls.Add(Me.tbxStatus)
        Me.gbxStatus.Controls.Add(Me.btnCheckStatus)
        Me.gbxStatus.Controls.Add(Me.lblEfficiency)
        Me.gbxStatus.Controls.Add(Me.pbxBluetooth)
        Me.gbxStatus.Controls.Add(Me.pbxNoBluetooth)
        Me.gbxStatus.Location = New System.Drawing.Point(761, 28)
        Me.gbxStatus.Name = "gbxStatus"
        Me.gbxStatus.Size = New System.Drawing.Size(435, 131)
        Me.gbxStatus.TabIndex = 18
        Me.gbxStatus.TabStop = False
        Me.gbxStatus.Text = "Status"
        '
        'lblSetCycle
        '
        Me.lblSetCycle.AutoSize = True
        Me.lblSetCycle.Location = New System.Drawing.Point(98, 58)
        Me.lblSetCycle.Name = "lblSetCycle"
        Me.lblSetCycle.Size = New System.Drawing.Size(41, 13)
        Me.lblSetCycle.TabIndex = 26
        Me.lblSetCycle.Text = "Set: ----"
        '
        'lblCalcCycle
        '
        Me.lblCalcCycle.AutoSize = True
        Me.lblCalcCycle.Location = New System.Drawing.Point(98, 84)
        Me.lblCalcCycle.Name = "lblCalcCycle"
        Me.lblCalcCycle.Size = New System.Drawing.Size(46, 13)
        Me.lblCalcCycle.TabIndex = 25
        Me.lblCalcCycle.Text = "Calc: ----"
        '
        'lblProPWM
        '
        Me.lblProPWM.AutoSize = True
        Me.lblProPWM.Location = New System.Drawing.Point(209, 110)
        Me.lblProPWM.Name = "lblProPWM"
        Me.lblProPWM.Size = New System.Drawing.Size(63, 13)
        Me.lblProPWM.TabIndex = 24
        Me.lblProPWM.Text = "PWM: --,--%"
        '
        'pbxRunning
        '
        Me.pbxRunning.BackColor = System.Drawing.Color.Red
        Me.pbxRunning.Location = New System.Drawing.Point(374, 110)
        Me.pbxRunning.Name = "pbxRunning"
        Me.pbxRunning.Size = New System.Drawing.Size(55, 13)
        Me.pbxRunning.TabIndex = 23
        Me.pbxRunning.TabStop = False
        '
        'lblRunning
        '
        Me.lblRunning.AutoSize = True
        Me.lblRunning.Location = New System.Drawing.Point(318, 110)
        Me.lblRunning.Name = "lblRunning"
        Me.lblRunning.Size = New System.Drawing.Size(50, 13)
        Me.lblRunning.TabIndex = 22
        Me.lblRunning.Text = "Running:"
        '
        'lblTimePast
        '
        Me.lblTimePast.AutoSize = True
        Me.lblTimePast.Location = New System.Drawing.Point(255, 16)
        Me.lblTimePast.Name = "lblTimePast"
        Me.lblTimePast.Size = New System.Drawing.Size(174, 13)
        Me.lblTimePast.TabIndex = 21
        Me.lblTimePast.Text = "Time since last status check: 00:00"
        '
        'tbxStatus
        '
        Me.tbxStatus.Location = New System.Drawing.Point(6, 13)
        Me.tbxStatus.Name = "tbxStatus"
        Me.tbxStatus.Size = New System.Drawing.Size(13, 20)
        Me.tbxStatus.TabIndex = 20
        Me.tbxStatus.Visible = False
        '
        'btnCheckStatus
        '
        Me.btnCheckStatus.Enabled = False
        Me.btnCheckStatus.Location = New System.Drawing.Point(6, 98)
        Me.btnCheckStatus.Name = "btnCheckStatus"
        Me.btnCheckStatus.Size = New System.Drawing.Size(86, 27)
        Me.btnCheckStatus.TabIndex = 3
        Me.btnCheckStatus.Text = "Check status"
        Me.btnCheckStatus.UseVisualStyleBackColor = True
        '
        'lblEfficiency
        '
        Me.lblEfficiency.AutoSize = True
        Me.lblEfficiency.Location = New System.Drawing.Point(98, 110)
        Me.lblEfficiency.Name = "lblEfficiency"
        Me.lblEfficiency.Size = New System.Drawing.Size(82, 13)
        Me.lblEfficiency.TabIndex = 2
        Me.lblEfficiency.Text = "Efficiency: --,--%"
        '
        'pbxBluetooth
        '
        Me.pbxBluetooth.Image = My.Resources.Resources._2000px_Bluetooth_svg
        Me.pbxBluetooth.InitialImage = CType(resources.GetObject("pbxBluetooth.InitialImage"), System.Drawing.Image)
        Me.pbxBluetooth.Location = New System.Drawing.Point(6, 19)
        Me.pbxBluetooth.Name = "pbxBluetooth"
        Me.pbxBluetooth.Size = New System.Drawing.Size(49, 73)
        Me.pbxBluetooth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxBluetooth.TabIndex = 0
        Me.pbxBluetooth.TabStop = False
        Me.pbxBluetooth.Visible = False
        '
        'pbxNoBluetooth
        '
        Me.pbxNoBluetooth.BackColor = System.Drawing.Color.Transparent
        Me.pbxNoBluetooth.Image = My.Resources.Resources.bluetooth_not_connected2
        Me.pbxNoBluetooth.InitialImage = CType(resources.GetObject("pbxNoBluetooth.InitialImage"), System.Drawing.Image)
        Me.pbxNoBluetooth.Location = New System.Drawing.Point(6, 19)
        Me.pbxNoBluetooth.Name = "pbxNoBluetooth"
        Me.pbxNoBluetooth.Size = New System.Drawing.Size(49, 73)
        Me.pbxNoBluetooth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxNoBluetooth.TabIndex = 1
        Me.pbxNoBluetooth.TabStop = False
        '
        'gbxRemarks
        '
        Me.gbxRemarks.Controls.Add(Me.tbxRemarks)
        Me.gbxRemarks.Location = New System.Drawing.Point(761, 28)
        Me.gbxRemarks.Name = "gbxRemarks"
        Me.gbxRemarks.Size = New System.Drawing.Size(435, 131)
        Me.gbxRemarks.TabIndex = 19
        Me.gbxRemarks.TabStop = False
        Me.gbxRemarks.Text = "Remarks"
        Me.gbxRemarks.Visible = False
        '
        'tbxRemarks
        '
        Me.tbxRemarks.Location = New System.Drawing.Point(6, 19)
        Me.tbxRemarks.Multiline = True
        Me.tbxRemarks.Name = "tbxRemarks"
        Me.tbxRemarks.Size = New System.Drawing.Size(423, 106)
        Me.tbxRemarks.TabIndex = 0
        Me.tbxRemarks.Visible = False
        '
        'gbxSpeed
        '
        Me.gbxSpeed.Controls.Add(Me.lblMperS)
        Me.gbxSpeed.Location = New System.Drawing.Point(577, 89)
        Me.gbxSpeed.Name = "gbxSpeed"
        Me.gbxSpeed.Size = New System.Drawing.Size(178, 70)
        Me.gbxSpeed.TabIndex = 14
        Me.gbxSpeed.TabStop = False
        Me.gbxSpeed.Text = "Speed"
        '
        'tmrCheckingStatus
        '
        Me.tmrCheckingStatus.Interval = 500
        '
        'tmrTimePast
        '
        Me.tmrTimePast.Interval = 1000
        '
        'Linefollower
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1208, 653)
        Me.Controls.Add(Me.gbxStatus)
        Me.Controls.Add(Me.gbxSpeed)
        Me.Controls.Add(Me.gbxLoadorSaveValues)
        Me.Controls.Add(Me.gbxRemarks)
        Me.Controls.Add(Me.gbxHistory)
        Me.Controls.Add(Me.gbxSendValues)
        Me.Controls.Add(Me.gbxSetValues)
        Me.Controls.Add(Me.ToolStrip1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Linefollower"
        Me.Text = "Linefollower"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nudCycleTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxSetValues.ResumeLayout(False)
        Me.gbxSetValues.PerformLayout()
        Me.gbxSendValues.ResumeLayout(False)
        Me.gbxHistory.ResumeLayout(False)
        Me.gbxHistory.PerformLayout()
        Me.gbxLoadorSaveValues.ResumeLayout(False)
        Me.gbxStatus.ResumeLayout(False)
        Me.gbxStatus.PerformLayout()
        CType(Me.pbxRunning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxBluetooth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxNoBluetooth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxRemarks.ResumeLayout(False)
        Me.gbxRemarks.PerformLayout()
        Me.gbxSpeed.ResumeLayout(False)
        Me.gbxSpeed.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tssbMore As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmiManualControlSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssbConnection As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmiConnectingWithBluetooth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDisconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSaveSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLoadSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCalibrate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSerialMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiChangeHistoryFilePath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nudCycleTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKd As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbxSetValues As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents lblCycletime As System.Windows.Forms.Label
    Friend WithEvents lblKd As System.Windows.Forms.Label
    Friend WithEvents lblKi As System.Windows.Forms.Label
    Friend WithEvents lblKp As System.Windows.Forms.Label
    Friend WithEvents btnPID As System.Windows.Forms.Button
    Friend WithEvents btnSpeed As System.Windows.Forms.Button
    Friend WithEvents btnCycletime As System.Windows.Forms.Button
    Friend WithEvents gbxSendValues As System.Windows.Forms.GroupBox
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents gbxHistory As System.Windows.Forms.GroupBox
    Friend WithEvents tbxHistory As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadHistory As System.Windows.Forms.Button
    Friend WithEvents gbxLoadorSaveValues As System.Windows.Forms.GroupBox
    Friend WithEvents lblMperS As System.Windows.Forms.Label
    Friend WithEvents btnSaveHistory As System.Windows.Forms.Button
    Friend WithEvents btnEEPROM As System.Windows.Forms.Button
    Friend WithEvents tsmiSpeedCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbxStatus As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents gbxRemarks As System.Windows.Forms.GroupBox
    Friend WithEvents tbxRemarks As System.Windows.Forms.TextBox
    Friend WithEvents pbxBluetooth As System.Windows.Forms.PictureBox
    Friend WithEvents pbxNoBluetooth As System.Windows.Forms.PictureBox
    Friend WithEvents lblEfficiency As System.Windows.Forms.Label
    Friend WithEvents btnCheckStatus As System.Windows.Forms.Button
    Friend WithEvents tmrCheckingStatus As System.Windows.Forms.Timer
    Friend WithEvents tbxStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblTimePast As System.Windows.Forms.Label
    Friend WithEvents tmrTimePast As System.Windows.Forms.Timer
    Friend WithEvents lblRunning As System.Windows.Forms.Label
    Friend WithEvents pbxRunning As System.Windows.Forms.PictureBox
    Friend WithEvents lblSetCycle As System.Windows.Forms.Label
    Friend WithEvents lblCalcCycle As System.Windows.Forms.Label
    Friend WithEvents lblProPWM As System.Windows.Forms.Label

End Class
