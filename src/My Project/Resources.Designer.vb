Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("galteRel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property copy() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property copy14() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy14"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
