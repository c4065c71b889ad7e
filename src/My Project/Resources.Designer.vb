Namespace My.Resources

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Plugin_Terminliste.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrow_refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_refresh"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property resultset_next() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("resultset_next"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property resultset_previous() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("resultset_previous"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
