Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  Возвращает кэшированный экземпляр ResourceManager, использованный этим классом.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WOR_PACK_NET.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Переопределяет свойство CurrentUICulture текущего потока для всех
        '  обращений к ресурсу с помощью этого класса ресурса со строгой типизацией.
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
        '  Ищет локализованный ресурс типа System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property banlist_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("banlist_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Ищет локализованный ресурс типа System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property cat_files_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cat_files_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Ищет локализованный ресурс типа System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property delete_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("delete_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Ищет локализованный ресурс типа System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property language_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("language_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Ищет локализованный ресурс типа System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property mail_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mail_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Ищет локализованный ресурс типа System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property prefs_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("prefs_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
