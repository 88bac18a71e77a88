Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the pictures in My/Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("AlveVia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property GPIO_PORT() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GPIO_PORT"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SERIAL() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SERIAL"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TCP_CLIENT() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TCP_CLIENT"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TCP_SERVER() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TCP_SERVER"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property trash() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("trash"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
