Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  用於查詢當地語系化字串等的強型別資源類別
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  傳回這個類別使用的快取的 ResourceManager 執行個體。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  覆寫目前執行緒的 CurrentUICulture 屬性，還有所有使用這個強型別資源類別的資源查閱，
        '''  都會使用這個屬性來查閱。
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
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property add32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property add32_ico() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add32_ico", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property add48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property add481() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("add481", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property all48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("all48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property amsbe_splash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("amsbe_splash", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property backcolor16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("backcolor16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property background16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("background16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property bold16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bold16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property cancel32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property cancel48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cancel48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property category16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("category16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property center() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("center", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property cls16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cls16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property copy32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property copy48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property copy481() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy481", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property decrease16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("decrease16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property del16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("del16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property del32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("del32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property del321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("del321", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property del48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("del48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property del481() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("del481", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property del482() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("del482", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property dept16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("dept16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property design16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("design16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property edit32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property edit321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit321", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property edit48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property edit481() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit481", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property emails48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("emails48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property enterprise16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("enterprise16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property expand48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("expand48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property export48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("export48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property festivals48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("festivals48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property file16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("file16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property help48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property import48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property increase16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("increase16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property insert48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("insert48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property italic16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("italic16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property language() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("language", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("left", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property left8_11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("left8_11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property license48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("license48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property line16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("line16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property link() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("link", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property logo_128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_128", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property logs48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logs48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property move32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("move32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property move48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("move48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property mupdate32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mupdate32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property mupdate48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mupdate48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property new48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("new48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property numitem16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("numitem16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property open16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("open16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property options48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("options48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property personal16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("personal16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property persons48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("persons48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property picture16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picture16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property play16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("play16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property preferences() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("preferences", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property preview16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("preview16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property proxy() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("proxy", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property rename48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rename48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property restore48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("restore48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("right", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property right8_11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("right8_11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property run16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("run16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property save16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("save16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property save32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("save32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property save48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("save48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property search16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("search16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property search48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property search481() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search481", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property sign() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("sign", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property smtp() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("smtp", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Icon) 的 System.Drawing.Icon 物件。
        '''</summary>
        Friend ReadOnly Property source16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("source16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property structure48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("structure48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property symbolitem16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("symbolitem16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property textcolorq6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("textcolorq6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property tsslogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tsslogo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property underline16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("underline16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  查詢類似 (Bitmap) 的 System.Drawing.Bitmap 物件。
        '''</summary>
        Friend ReadOnly Property unlink() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("unlink", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
