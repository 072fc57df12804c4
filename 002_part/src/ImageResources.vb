''' <summary>
''' Supplies bitmap images kept in the assembly's embedded resources through one ResourceManager
''' that is created on first use. Each getter gets its resource name at run time from
''' StringDecoder.DecodeString with a numeric argument. It then asks the shared manager for that
''' object under the culture in resourceCulture and casts the result to Bitmap. The manager's base
''' name is resolved the same way, so no resource work happens until GetResourceManager or a getter
''' is first called. SetResourceCulture changes the culture used by every later lookup without
''' rebuilding the manager.
''' </summary>
<Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Module ImageResources

    ''' <summary>
    ''' Holds Nothing until the first call to GetResourceManager, which stores the manager here;
    ''' every later call reuses it.
    ''' </summary>
    Private resourceMan As Global.System.Resources.ResourceManager

    ''' <summary>
    ''' Stays Nothing unless SetResourceCulture is called. Passing Nothing to GetObject makes the
    ''' ResourceManager fall back to the calling thread's CurrentUICulture.
    ''' </summary>
    Private resourceCulture As Global.System.Globalization.CultureInfo

    '<summary>
    '  Returns the cached ResourceManager instance used by this module.
    '</summary>
    Friend Function GetResourceManager() As Global.System.Resources.ResourceManager
        ' ReferenceEquals tests for the unset field only, so the manager is built when it is first
        ' needed rather than when the module loads.
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            ' The base name comes from the decoder, and the manifest resources are read from the
            ' assembly that defines this module. The manager is built in a local and only then
            ' stored in the shared field.
            Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringDecoder.DecodeString(2001860994), GetType(ImageResources).Assembly)
            resourceMan = temp
        End If
        ' Every getter reaches the manager through this call, so the first getter used triggers
        ' the creation above.
        Return resourceMan
    End Function

    '<summary>
    '  Returns the culture used for resource lookups.
    '</summary>
    Friend Function GetResourceCulture() As Global.System.Globalization.CultureInfo
        ' Returns Nothing until SetResourceCulture has been called, and that means lookups follow
        ' the thread's UI culture.
        Return resourceCulture
    End Function

    '<summary>
    '  Overrides the current thread's CurrentUICulture for resource lookups.
    '</summary>
    Friend Sub SetResourceCulture(ByVal value As Global.System.Globalization.CultureInfo)
        ' Takes effect on the next getter call. The cached manager and any bitmap already returned
        ' are left as they are.
        resourceCulture = value
    End Sub

    Friend Function GetCloseImage() As System.Drawing.Bitmap
        ' GetObject returns Nothing when the decoded name is not in the resource set, so a name
        ' mismatch shows up later in the caller rather than here.
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861051), resourceCulture)
        ' A stored object that is not a Bitmap makes CType throw InvalidCastException, while
        ' Nothing passes through as Nothing.
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' Same lookup as GetCloseImage; only the decoded resource name differs, and the same holds for
    ''' the getters that follow.
    ''' </summary>
    Friend Function GetBitmap02() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861033), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap03() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001860956), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap04() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001860940), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap05() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001860962), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' Like every getter in this module, this uses resourceCulture as it stands at call time, so
    ''' its result can change after SetResourceCulture.
    ''' </summary>
    Friend Function GetStopImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001860880), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap07() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001860868), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap08() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001860914), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap09() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001860902), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap10() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861334), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' A caller that draws or assigns this image should be ready for Nothing if the decoded name
    ''' has no matching entry.
    ''' </summary>
    Friend Function GetLoadImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861324), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetExportImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861370), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetSyncImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861266), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetCancelImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861253), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetDeleteImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861300), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap16() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861287), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap17() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861184), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap18() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861242), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetImportImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861227), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' Nothing here caches the bitmap. Each call goes back to the resource manager for the object.
    ''' </summary>
    Friend Function GetSaveImage() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861151), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap21() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861132), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap22() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861159), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap23() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861596), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function GetBitmap24() As System.Drawing.Bitmap
        ' As in every getter above, a missing resource gives Nothing and a resource of the wrong
        ' type throws at the cast.
        Dim obj As Object = GetResourceManager().GetObject(StringDecoder.DecodeString(2001861579), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

End Module
