Namespace My.Resources

    '강력한 형식의 리소스 클래스입니다. My/Resources.resx의 그림을 읽습니다.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("HunMinJeongEum.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Score() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Score"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Timer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Timer"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
