Namespace My.Resources
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PM_POSHAN_MIS_PRO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property admin() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("admin"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property app_logo_3_copy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("app_logo_3_copy"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Crwon_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Crwon_blue"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
