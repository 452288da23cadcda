Namespace My.Resources

    '''<summary>Risorse della libreria (immagini segnaposto vuote). Public: il programma usa World.</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("it.zenvozo.base.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public ReadOnly Property info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Move_First() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Move_First", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Move_Back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Move_Back", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Move_Next() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Move_Next", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Move_Last() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Move_Last", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property World() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("World", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property pan() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("pan", resourceCulture), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
