Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property add16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property all32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("all32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property backcolor16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("backcolor16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property background16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("background16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property backup48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("backup48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bold16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bold16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancelled16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancelled16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property center16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("center16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clear16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clear32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property copy32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cut32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cut32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property decrease16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("decrease16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property del16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("del16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property del32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("del32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property del321() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("del321", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property examples() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("examples", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property failed16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("failed16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property file16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("file16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property find48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("find48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property increase16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("increase16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property insert48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("insert48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property italic16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("italic16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lang48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lang48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property left16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("left16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property license48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("license48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property line16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("line16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property log48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("log48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo128", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property macro32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("macro32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property macro48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("macro48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("new48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property numitem16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("numitem16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property options16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("options16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property options48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("options48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property paste32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("paste32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picture16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picture16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property preferences() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("preferences", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property prompts48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("prompts48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property proxy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("proxy", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property redo32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("redo32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property right16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("right16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property run16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("run16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property select16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("select16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("send48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sign() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sign", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sign32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sign32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property smtp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("smtp", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property source16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("source16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property steps48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("steps48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property success16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("success16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property symbolitem16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("symbolitem16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property textcolor16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("textcolor16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toggle48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toggle48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tools48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tools48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsslogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsslogo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property underline16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("underline16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property undo32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("undo32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property unlink16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("unlink16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("view16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
