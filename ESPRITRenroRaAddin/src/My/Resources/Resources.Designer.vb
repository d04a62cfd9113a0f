Namespace My.Resources

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module Resources
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    '<summary>
    '  Returns the cached ResourceManager instance used by this class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ESPRITRenroRaAddin.Resources", GetType(Resources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '<summary>
    '  Overrides the current thread's CurrentUICulture property for all
    '  resource lookups using this strongly typed resource class.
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
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Cancel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cancel", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Cancel_2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cancel_2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property CANCEL_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("CANCEL_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property CANCEL_Hover_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("CANCEL_Hover_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Climb() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Climb", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property ConstantDepth() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ConstantDepth", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Conventional() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Conventional", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Down_Arrow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Down_Arrow", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property General() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("General", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property General_NoHiLite() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("General_NoHiLite", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property General2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("General2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Helix() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Helix", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Help() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Help", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Help_2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Help_2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property HELP_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("HELP_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property HELP_Hover_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("HELP_Hover_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property ID_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ID_Image", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Lightbulb() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lightbulb", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Lightbulb_2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lightbulb_2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Lightbulb_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lightbulb_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Lightbulb_Hover_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lightbulb_Hover_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Lightbulb_test() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Lightbulb_test", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OD_Image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OD_Image", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OK() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OK", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OK_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OK_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OK_Hover_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OK_Hover_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OK1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OK1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OK2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OK2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OK3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OK3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OPEN() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OPEN", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property OPEN_Hover() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("OPEN_Hover", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property RadialTool() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("RadialTool", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property RadialWall() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("RadialWall", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Ramp() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Ramp", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Region_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Region_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property SelectArrow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SelectArrow", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property SIDEMILL_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SIDEMILL_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property SLOTMILL_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SLOTMILL_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property ToolLibrary() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ToolLibrary", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Up_Arrow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Up_Arrow", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property VaryingDepth() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("VaryingDepth", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property VaryingDepth1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("VaryingDepth1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property VaryingDepth2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("VaryingDepth2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property RenroRaUniversalClient() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("RenroRaUniversalClient", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property X_Cancel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("X_Cancel", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property Z_Level_final() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Z Level_final", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
End Module
End Namespace
