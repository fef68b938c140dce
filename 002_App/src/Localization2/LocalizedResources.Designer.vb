Namespace Localization2

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module LocalizedResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property CachedResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("My.Resources.Resources", GetType(LocalizedResources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Returns the culture used for all resource lookups using this strongly typed resource class.
        '''</summary>
        Friend Function GetCulture() As Global.System.Globalization.CultureInfo
            Return resourceCulture
        End Function

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        Friend Sub SetCulture(ByVal value As Object)
            resourceCulture = CType(value, Global.System.Globalization.CultureInfo)
        End Sub

        Friend ReadOnly Property ResourceBitmap01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap02", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap03", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap04", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Background2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("Background2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap05", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap06", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap07", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap08", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap09", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap10", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap11", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap12", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap13", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap14", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap15", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap17", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap18", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap19() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap19", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap20", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap21", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap22() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap22", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap23() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap23", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap25", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap26", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap27", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap28() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap28", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap29() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap29", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap30", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap31", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap33() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap33", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap34", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 快派多网点版() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("快派多网点版", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap36", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap37() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap37", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap38", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap39() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap39", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap40", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap41() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap41", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap42", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap43() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap43", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap44() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap44", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap45() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap45", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap46() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap46", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap47", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap48", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap49", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap50() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap50", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap51() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap51", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap52() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap52", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap53() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap53", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap54() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap54", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap55() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap55", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap56() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap56", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap57() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap57", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap58() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap58", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap59() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap59", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap60() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap60", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ResourceBitmap61() As System.Drawing.Bitmap
            Get
                Dim obj As Object = CachedResourceManager.GetObject("ResourceBitmap61", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
