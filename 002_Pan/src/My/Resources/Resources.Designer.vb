Namespace My.Resources
    
    '''<summary>
    '''  Classe di risorse fortemente tipizzata per la ricerca di stringhe localizzate e così via.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Pan.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
        '''  ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property blank() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blank", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property controterra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("controterra", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property controterra_nota() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("controterra_nota", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property drop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property giallo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("giallo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property matNuovo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("matNuovo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property matOpera() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("matOpera", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Icon.
        '''</summary>
        Friend ReadOnly Property pan() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pan", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SchemaPAN7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SchemaPAN7", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property splashPan8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("splashPan8", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Upt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Upt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property vespaio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vespaio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property orient() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("orient", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Cerca una risorsa localizzata simile a System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Relazione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Relazione", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
