Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("solvirio.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property _stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_stop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property ajax_loader() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ajax-loader", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property aplicaciones_info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("aplicaciones_info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property arrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property arrow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property arrow3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bienvenido_cp_en() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bienvenido_cp_en", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bienvenido_cp_es() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bienvenido_cp_es", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property chat_exclamation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chat-exclamation", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property checkmark2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("checkmark2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property clock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clock", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property et_seguridad_banner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("et-seguridad banner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property filter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property gaussianblur_app() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gaussianblur app", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property gaussianblur_folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gaussianblur folder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property gear1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gear1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property general_ko() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("general_ko", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property general_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("general_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property general_warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("general_warning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property group() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("group", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Icon similar a (Icono).
        '</summary>
        Friend ReadOnly Property icono_solvirio_file() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icono_solvirio_file", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property info2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("info2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property media_play_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("media_play_green", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property media_stop_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("media_stop_red", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property paragraph_justify() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("paragraph_justify", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("play", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property spreadsheet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("spreadsheet", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property spreadsheet1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("spreadsheet1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property stats_pie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stats_pie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property usuarios_info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("usuarios_info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property window_cross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("window-cross", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property zoom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property zoom1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zoom1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
