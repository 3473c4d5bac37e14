Namespace My.Resources

    ''' <summary>
    ''' The pictures and icons of Resources.resx, read from the files under Resources.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("AutoGraphicsUpdater.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Search48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Alert48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alert48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OK48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OK48"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property StatusFlagBlue16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("StatusFlagBlue16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GlobeSearch16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GlobeSearch16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GlobeRun256() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GlobeRun256"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GlobeRun32() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("GlobeRun32"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property GlobeRefresh32() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("GlobeRefresh32"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property GlobeCheck32() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("GlobeCheck32"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property GlobeWarning32() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("GlobeWarning32"), Global.System.Drawing.Icon)
            End Get
        End Property
    End Module

End Namespace
