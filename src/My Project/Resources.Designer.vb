Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("_21_Hoster.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Face2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face6() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face6"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face8() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face8"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face10() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face10"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Face11() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Face11"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
