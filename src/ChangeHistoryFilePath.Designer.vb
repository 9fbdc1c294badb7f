<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeHistoryFilePath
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangeHistoryFilePath))
        Me.tbxMap = New System.Windows.Forms.TextBox()
        Me.lblDrive = New System.Windows.Forms.Label()
        Me.cbxDrives = New System.Windows.Forms.ComboBox()
        Me.btnSaveChanges = New System.Windows.Forms.Button()
        Me.lblFileDirection = New System.Windows.Forms.Label()
        Me.lblMapandFile = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tbxMap
        '
        Me.tbxMap.Location = New System.Drawing.Point(67, 76)
        Me.tbxMap.Name = "tbxMap"
        Me.tbxMap.Size = New System.Drawing.Size(204, 20)
        Me.tbxMap.TabIndex = 6
        '
        'lblDrive
        '
        Me.lblDrive.AutoSize = True
        Me.lblDrive.Location = New System.Drawing.Point(11, 60)
        Me.lblDrive.Name = "lblDrive"
        Me.lblDrive.Size = New System.Drawing.Size(35, 13)
        Me.lblDrive.TabIndex = 5
        Me.lblDrive.Text = "Drive:"
        '
        'cbxDrives
        '
        Me.cbxDrives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDrives.FormattingEnabled = True
        Me.cbxDrives.Location = New System.Drawing.Point(14, 76)
        Me.cbxDrives.Name = "cbxDrives"
        Me.cbxDrives.Size = New System.Drawing.Size(47, 21)
        Me.cbxDrives.TabIndex = 4
        '
        'btnSaveChanges
        '
        Me.btnSaveChanges.Location = New System.Drawing.Point(277, 74)
        Me.btnSaveChanges.Name = "btnSaveChanges"
        Me.btnSaveChanges.Size = New System.Drawing.Size(94, 23)
        Me.btnSaveChanges.TabIndex = 10
        Me.btnSaveChanges.Text = "Save changes"
        Me.btnSaveChanges.UseVisualStyleBackColor = True
        '
        'lblFileDirection
        '
        Me.lblFileDirection.AutoSize = True
        Me.lblFileDirection.Location = New System.Drawing.Point(11, 9)
        Me.lblFileDirection.Name = "lblFileDirection"
        Me.lblFileDirection.Size = New System.Drawing.Size(146, 13)
        Me.lblFileDirection.TabIndex = 11
        Me.lblFileDirection.Text = "C:\Program Files\Linefollower"
        '
        'lblMapandFile
        '
        Me.lblMapandFile.AutoSize = True
        Me.lblMapandFile.Location = New System.Drawing.Point(64, 60)
        Me.lblMapandFile.Name = "lblMapandFile"
        Me.lblMapandFile.Size = New System.Drawing.Size(71, 13)
        Me.lblMapandFile.TabIndex = 12
        Me.lblMapandFile.Text = "Map and File:"
        '
        'ChangeHistoryFilePath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 109)
        Me.Controls.Add(Me.lblMapandFile)
        Me.Controls.Add(Me.lblFileDirection)
        Me.Controls.Add(Me.btnSaveChanges)
        Me.Controls.Add(Me.tbxMap)
        Me.Controls.Add(Me.lblDrive)
        Me.Controls.Add(Me.cbxDrives)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ChangeHistoryFilePath"
        Me.Text = "Change history file path"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbxMap As TextBox
    Friend WithEvents lblDrive As Label
    Friend WithEvents cbxDrives As ComboBox
    Friend WithEvents btnSaveChanges As Button
    Friend WithEvents lblFileDirection As Label
    Friend WithEvents lblMapandFile As Label
End Class
