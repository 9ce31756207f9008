Namespace My.Resources
    ''' <summary>
    ''' The images of My/Resources.resx: the sync state icons of the main window's menu.
    ''' </summary>
    Friend Module Resources
        Private ReadOnly resourceMan As New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property syncblack() As Global.System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("syncblack"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property syncgreen() As Global.System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("syncgreen"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property syncred() As Global.System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("syncred"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
