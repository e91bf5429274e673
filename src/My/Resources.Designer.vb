Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Employ.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property iconfinder_suitcase_red_10544() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconfinder_suitcase_red_10544"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
