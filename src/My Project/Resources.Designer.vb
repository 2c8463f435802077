Namespace My.Resources

    ''' <summary>
    ''' The images of Form1's buttons, read from NET_Viewer.Resources.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("NET_Viewer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AllowUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AllowUp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AllowDown3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AllowDown3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Open33() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Open33"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZoomOut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZoomOut"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZoomIn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZoomIn"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SelectArea3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SelectArea3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fit4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fit4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Select() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_Select"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Clould() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Clould"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Arrow"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Round() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Round"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Nelio() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Nelio"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Text1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Text1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pen"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pintaala() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pintaala"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Dist4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Dist4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Failed2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Failed2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ok2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ok2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Compare4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Compare4"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
