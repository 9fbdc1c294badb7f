Namespace My.Resources

    ''' <summary>
    ''' The project's images, read from Resources.resx. The art is missing: each image is a blank
    ''' placeholder under Resources\.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Besturing_linefollower.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _2000px_Bluetooth_svg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2000px_Bluetooth_svg"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bluetooth_not_connected2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bluetooth_not_connected2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Z_ingekleurd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Z_ingekleurd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property B_ingekleurd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("B_ingekleurd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Space_ingekleurd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Space_ingekleurd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property D_ingekleurd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("D_ingekleurd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S_ingekleurd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S_ingekleurd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Q_ingekleurd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Q_ingekleurd"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
