'------------------------------------------------------------------------------
' Strongly typed access to the images in Resources.resx. All of them are blank placeholders.
'------------------------------------------------------------------------------
Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WoWRealmChanger.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property window_new() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("window_new"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property window_suppressed() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("window_suppressed"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_white_wrench() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_white_wrench"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _exit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exit"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cs() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cs"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property en() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("en"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ge() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ge"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sk() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sk"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property messagebox_info() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("messagebox_info"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pozadí() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pozadí"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
