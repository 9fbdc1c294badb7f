<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Manual_Control_System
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Manual_Control_System))
        Me.pbxZ = New System.Windows.Forms.PictureBox()
        Me.pbxB = New System.Windows.Forms.PictureBox()
        Me.pbxSPACE = New System.Windows.Forms.PictureBox()
        Me.pbxD = New System.Windows.Forms.PictureBox()
        Me.pbxS = New System.Windows.Forms.PictureBox()
        Me.pbxQ = New System.Windows.Forms.PictureBox()
        CType(Me.pbxZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxSPACE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxZ
        '
        Me.pbxZ.Image = My.Resources.Resources.Z_ingekleurd
        Me.pbxZ.Location = New System.Drawing.Point(338, 22)
        Me.pbxZ.Name = "pbxZ"
        Me.pbxZ.Size = New System.Drawing.Size(175, 170)
        Me.pbxZ.TabIndex = 0
        Me.pbxZ.TabStop = False
        Me.pbxZ.Visible = False
        '
        'pbxB
        '
        Me.pbxB.Image = My.Resources.Resources.B_ingekleurd
        Me.pbxB.Location = New System.Drawing.Point(3, 587)
        Me.pbxB.Name = "pbxB"
        Me.pbxB.Size = New System.Drawing.Size(175, 176)
        Me.pbxB.TabIndex = 1
        Me.pbxB.TabStop = False
        Me.pbxB.Visible = False
        '
        'pbxSPACE
        '
        Me.pbxSPACE.Image = My.Resources.Resources.Space_ingekleurd
        Me.pbxSPACE.Location = New System.Drawing.Point(368, 578)
        Me.pbxSPACE.Name = "pbxSPACE"
        Me.pbxSPACE.Size = New System.Drawing.Size(862, 175)
        Me.pbxSPACE.TabIndex = 2
        Me.pbxSPACE.TabStop = False
        Me.pbxSPACE.Visible = False
        '
        'pbxD
        '
        Me.pbxD.Image = My.Resources.Resources.D_ingekleurd
        Me.pbxD.Location = New System.Drawing.Point(519, 192)
        Me.pbxD.Name = "pbxD"
        Me.pbxD.Size = New System.Drawing.Size(180, 174)
        Me.pbxD.TabIndex = 3
        Me.pbxD.TabStop = False
        Me.pbxD.Visible = False
        '
        'pbxS
        '
        Me.pbxS.Image = My.Resources.Resources.S_ingekleurd
        Me.pbxS.Location = New System.Drawing.Point(338, 192)
        Me.pbxS.Name = "pbxS"
        Me.pbxS.Size = New System.Drawing.Size(175, 174)
        Me.pbxS.TabIndex = 4
        Me.pbxS.TabStop = False
        Me.pbxS.Visible = False
        '
        'pbxQ
        '
        Me.pbxQ.Image = My.Resources.Resources.Q_ingekleurd
        Me.pbxQ.Location = New System.Drawing.Point(155, 192)
        Me.pbxQ.Name = "pbxQ"
        Me.pbxQ.Size = New System.Drawing.Size(177, 174)
        Me.pbxQ.TabIndex = 5
        Me.pbxQ.TabStop = False
        Me.pbxQ.Visible = False
        '
        'Manual_Control_System
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1256, 801)
        Me.Controls.Add(Me.pbxQ)
        Me.Controls.Add(Me.pbxS)
        Me.Controls.Add(Me.pbxD)
        Me.Controls.Add(Me.pbxSPACE)
        Me.Controls.Add(Me.pbxB)
        Me.Controls.Add(Me.pbxZ)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Manual_Control_System"
        Me.Text = "Manual control system"
        CType(Me.pbxZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxSPACE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxZ As PictureBox
    Friend WithEvents pbxB As PictureBox
    Friend WithEvents pbxSPACE As PictureBox
    Friend WithEvents pbxD As PictureBox
    Friend WithEvents pbxS As PictureBox
    Friend WithEvents pbxQ As PictureBox
End Class
