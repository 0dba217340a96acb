Namespace My.Resources

    ' The images of My Project\Resources.resx, read through one ResourceManager.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("DaGo_Manager.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property check_box_mix() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check_box_mix"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check_box_uncheck() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check_box_uncheck"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
