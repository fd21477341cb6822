Namespace My.Resources

    'Strongly typed access to My/Resources.resx: beat30, the picture drawn at each beat, and
    'beep_06, the sound played at each beat.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property beat30() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("beat30"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property beep_06() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("beep_06")
            End Get
        End Property
    End Module
End Namespace
