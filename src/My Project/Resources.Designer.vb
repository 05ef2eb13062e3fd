Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GarlaRen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property PlugInIcon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PlugInIcon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BuchRueckgabe() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BuchRueckgabe"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
