<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Bluetooth_Settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bluetooth_Settings))
        Me.btnSet = New System.Windows.Forms.Button()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.lblBaudrate = New System.Windows.Forms.Label()
        Me.tbxBaudrate = New System.Windows.Forms.TextBox()
        Me.tbxComPort = New System.Windows.Forms.TextBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.HelpProvider2 = New System.Windows.Forms.HelpProvider()
        Me.SuspendLayout()
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(171, 78)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(75, 23)
        Me.btnSet.TabIndex = 0
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'lblComPort
        '
        Me.lblComPort.AutoSize = True
        Me.lblComPort.Location = New System.Drawing.Point(77, 29)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(56, 13)
        Me.lblComPort.TabIndex = 1
        Me.lblComPort.Text = "COM Port:"
        '
        'lblBaudrate
        '
        Me.lblBaudrate.AutoSize = True
        Me.lblBaudrate.Location = New System.Drawing.Point(86, 55)
        Me.lblBaudrate.Name = "lblBaudrate"
        Me.lblBaudrate.Size = New System.Drawing.Size(53, 13)
        Me.lblBaudrate.TabIndex = 2
        Me.lblBaudrate.Text = "Baudrate:"
        '
        'tbxBaudrate
        '
        Me.tbxBaudrate.Location = New System.Drawing.Point(146, 52)
        Me.tbxBaudrate.Name = "tbxBaudrate"
        Me.tbxBaudrate.Size = New System.Drawing.Size(100, 20)
        Me.tbxBaudrate.TabIndex = 3
        '
        'tbxComPort
        '
        Me.tbxComPort.Location = New System.Drawing.Point(146, 26)
        Me.tbxComPort.MaxLength = 2
        Me.tbxComPort.Name = "tbxComPort"
        Me.tbxComPort.Size = New System.Drawing.Size(100, 20)
        Me.tbxComPort.TabIndex = 4
        '
        'Bluetooth_Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(258, 113)
        Me.Controls.Add(Me.tbxComPort)
        Me.Controls.Add(Me.tbxBaudrate)
        Me.Controls.Add(Me.lblBaudrate)
        Me.Controls.Add(Me.lblComPort)
        Me.Controls.Add(Me.btnSet)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Bluetooth_Settings"
        Me.Text = "Bluetooth settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnSet As Button
    Friend WithEvents lblComPort As Label
    Friend WithEvents lblBaudrate As Label
    Friend WithEvents tbxBaudrate As TextBox
    Friend WithEvents tbxComPort As TextBox
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents HelpProvider2 As HelpProvider
End Class
