Namespace My.Resources

    '强类型资源模块：按名称读取 Resources.resx 中的图片。
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        '返回此类使用的缓存的 ResourceManager 实例。
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Excel自动合并工具.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property luigi() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("luigi"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mcqueen4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mcqueen4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property yy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yy"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
