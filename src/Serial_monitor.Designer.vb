<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Serial_monitor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Serial_monitor))
        Me.gbxSendCommand = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.tbxSendCommand = New System.Windows.Forms.TextBox()
        Me.tbxSerialMonitor = New System.Windows.Forms.TextBox()
        Me.tmrCheckData = New System.Windows.Forms.Timer(Me.components)
        Me.gbxSendCommand.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxSendCommand
        '
        Me.gbxSendCommand.Controls.Add(Me.Label1)
        Me.gbxSendCommand.Controls.Add(Me.btnSend)
        Me.gbxSendCommand.Controls.Add(Me.tbxSendCommand)
        Me.gbxSendCommand.Location = New System.Drawing.Point(9, 549)
        Me.gbxSendCommand.Name = "gbxSendCommand"
        Me.gbxSendCommand.Size = New System.Drawing.Size(743, 68)
        Me.gbxSendCommand.TabIndex = 0
        Me.gbxSendCommand.TabStop = False
        Me.gbxSendCommand.Text = "Send command"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "For help send help via the command line."
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(652, 19)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(85, 27)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'tbxSendCommand
        '
        Me.tbxSendCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxSendCommand.Location = New System.Drawing.Point(6, 19)
        Me.tbxSendCommand.Name = "tbxSendCommand"
        Me.tbxSendCommand.Size = New System.Drawing.Size(640, 27)
        Me.tbxSendCommand.TabIndex = 0
        '
        'tbxSerialMonitor
        '
        Me.tbxSerialMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxSerialMonitor.Location = New System.Drawing.Point(12, 12)
        Me.tbxSerialMonitor.Multiline = True
        Me.tbxSerialMonitor.Name = "tbxSerialMonitor"
        Me.tbxSerialMonitor.ReadOnly = True
        Me.tbxSerialMonitor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxSerialMonitor.Size = New System.Drawing.Size(734, 516)
        Me.tbxSerialMonitor.TabIndex = 1
        '
        'tmrCheckData
        '
        Me.tmrCheckData.Interval = 500
        '
        'Serial_monitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 628)
        Me.Controls.Add(Me.tbxSerialMonitor)
        Me.Controls.Add(Me.gbxSendCommand)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Serial_monitor"
        Me.Text = "Serial Monitor"
        Me.gbxSendCommand.ResumeLayout(False)
        Me.gbxSendCommand.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gbxSendCommand As GroupBox
    Friend WithEvents btnSend As Button
    Friend WithEvents tbxSendCommand As TextBox
    Friend WithEvents tbxSerialMonitor As TextBox
    Friend WithEvents tmrCheckData As Timer
    Friend WithEvents Label1 As Label
End Class
