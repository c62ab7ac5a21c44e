'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module Resources2

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend Function GetResourceManager() As Global.System.Resources.ResourceManager
        If Object.ReferenceEquals(resourceMan, Nothing) Then
            Dim manager As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(EnvironmentProbe.dgh(-353409217), GetType(Resources2).Assembly)
            resourceMan = manager
        End If
        Return resourceMan
    End Function

    '''<summary>
    '''  Returns the culture that overrides the current thread's CurrentUICulture
    '''  for all resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Function GetCulture() As Global.System.Globalization.CultureInfo
        Return resourceCulture
    End Function

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Sub SetCulture(ByVal value As Global.System.Globalization.CultureInfo)
        resourceCulture = value
    End Sub

    Friend Function ResourceBitmap01() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409342), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap02() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409327), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap03() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409311), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap04() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409296), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap05() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409407), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap06() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409385), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBytes01() As Byte()
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409382), resourceCulture)
        Return CType(obj, Byte())
    End Function

    Friend Function ResourceBitmap07() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409360), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap08() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409472), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap09() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409455), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap10() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409426), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap11() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409414), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBytes02() As Byte()
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409515), resourceCulture)
        Return CType(obj, Byte())
    End Function

    Friend Function ResourceBitmap12() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409509), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap13() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353409482), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap14() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408576), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBytes03() As Byte()
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408553), resourceCulture)
        Return CType(obj, Byte())
    End Function

    Friend Function ResourceString01() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408538), resourceCulture)
    End Function

    Friend Function ResourceBitmap15() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353905293), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap16() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408522), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap17() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408640), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap18() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408621), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap19() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408594), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap20() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408581), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap21() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408687), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap22() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408670), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap23() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408653), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap24() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-354288368), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap25() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408748), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceIcon01() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408742), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon02() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408727), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon03() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408705), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon04() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408819), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon05() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408813), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon06() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408799), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon07() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408777), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon08() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408890), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceIcon09() As System.Drawing.Icon
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408874), resourceCulture)
        Return CType(obj, System.Drawing.Icon)
    End Function

    Friend Function ResourceString02() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408860), resourceCulture)
    End Function

    Friend Function ResourceString03() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408847), resourceCulture)
    End Function

    Friend Function ResourceString04() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408947), resourceCulture)
    End Function

    Friend Function ResourceString05() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408924), resourceCulture)
    End Function

    Friend Function ResourceString06() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408912), resourceCulture)
    End Function

    Friend Function ResourceString07() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353409011), resourceCulture)
    End Function

    Friend Function ResourceString08() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408999), resourceCulture)
    End Function

    Friend Function ResourceString09() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408970), resourceCulture)
    End Function

    Friend Function ResourceString10() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408062), resourceCulture)
    End Function

    Friend Function ResourceString11() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408033), resourceCulture)
    End Function

    Friend Function ResourceString12() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408011), resourceCulture)
    End Function

    Friend Function ResourceString13() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408127), resourceCulture)
    End Function

    Friend Function ResourceString14() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408099), resourceCulture)
    End Function

    Friend Function ResourceString15() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408075), resourceCulture)
    End Function

    Friend Function ResourceString16() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408189), resourceCulture)
    End Function

    Friend Function ResourceString17() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408161), resourceCulture)
    End Function

    Friend Function ResourceString18() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408140), resourceCulture)
    End Function

    Friend Function ResourceString19() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408243), resourceCulture)
    End Function

    Friend Function ResourceString20() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408220), resourceCulture)
    End Function

    Friend Function ResourceString21() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408208), resourceCulture)
    End Function

    Friend Function ResourceString22() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408308), resourceCulture)
    End Function

    Friend Function ResourceString23() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408296), resourceCulture)
    End Function

    Friend Function ResourceString24() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408267), resourceCulture)
    End Function

    Friend Function ResourceString25() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408382), resourceCulture)
    End Function

    Friend Function ResourceString26() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408353), resourceCulture)
    End Function

    Friend Function ResourceString27() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408329), resourceCulture)
    End Function

    Friend Function ResourceString28() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408439), resourceCulture)
    End Function

    Friend Function ResourceString29() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408415), resourceCulture)
    End Function

    Friend Function ResourceString30() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408385), resourceCulture)
    End Function

    Friend Function ResourceString31() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408492), resourceCulture)
    End Function

    Friend Function ResourceString32() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353408480), resourceCulture)
    End Function

    Friend Function ResourceBitmap26() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353408449), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap27() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407538), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceString33() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407522), resourceCulture)
    End Function

    Friend Function ResourceString34() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407509), resourceCulture)
    End Function

    Friend Function ResourceString35() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407609), resourceCulture)
    End Function

    Friend Function ResourceString36() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407586), resourceCulture)
    End Function

    Friend Function ResourceString37() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407574), resourceCulture)
    End Function

    Friend Function ResourceString38() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407673), resourceCulture)
    End Function

    Friend Function ResourceString39() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407661), resourceCulture)
    End Function

    Friend Function ResourceString40() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407640), resourceCulture)
    End Function

    Friend Function ResourceString41() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407740), resourceCulture)
    End Function

    Friend Function ResourceString42() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407727), resourceCulture)
    End Function

    Friend Function ResourceString43() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407699), resourceCulture)
    End Function

    Friend Function ResourceString44() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407687), resourceCulture)
    End Function

    Friend Function ResourceString45() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407791), resourceCulture)
    End Function

    Friend Function ResourceString46() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407762), resourceCulture)
    End Function

    Friend Function ResourceString47() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407865), resourceCulture)
    End Function

    Friend Function ResourceString48() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407853), resourceCulture)
    End Function

    Friend Function ResourceString49() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407825), resourceCulture)
    End Function

    Friend Function ResourceString50() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407932), resourceCulture)
    End Function

    Friend Function ResourceString51() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407920), resourceCulture)
    End Function

    Friend Function ResourceString52() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407891), resourceCulture)
    End Function

    Friend Function ResourceString53() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407877), resourceCulture)
    End Function

    Friend Function ResourceString54() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407984), resourceCulture)
    End Function

    Friend Function ResourceString55() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407955), resourceCulture)
    End Function

    Friend Function ResourceString56() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407035), resourceCulture)
    End Function

    Friend Function ResourceString57() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407009), resourceCulture)
    End Function

    Friend Function ResourceString58() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353406985), resourceCulture)
    End Function

    Friend Function ResourceString59() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407091), resourceCulture)
    End Function

    Friend Function ResourceString60() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407078), resourceCulture)
    End Function

    Friend Function ResourceString61() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353407050), resourceCulture)
    End Function

    Friend Function ResourceBitmap54() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407155), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap55() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407144), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap56() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-354033803), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap57() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407116), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap58() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407232), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap59() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407203), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap60() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407186), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap61() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407175), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap62() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407284), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap63() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407266), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap64() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407261), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap65() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407242), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap66() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407356), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap67() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353540004), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap68() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407349), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap69() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407320), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap70() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407309), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap71() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407411), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap72() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407395), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap73() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407380), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap74() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407373), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap75() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407487), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap76() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407470), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap77() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407449), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap78() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407436), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap79() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353407430), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap80() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414702), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap81() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414683), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap82() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414666), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap83() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414781), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap84() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414756), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap85() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414743), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap86() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414841), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap87() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414838), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap28() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414819), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap29() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414804), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap30() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414798), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap31() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414900), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap32() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414888), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap33() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414869), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap34() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414976), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap35() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414959), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap36() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414932), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap37() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414920), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap38() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353415031), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap39() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353415009), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap40() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-354210550), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap41() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414994), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap42() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414979), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceString62() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353415091), resourceCulture)
    End Function

    Friend Function ResourceBitmap43() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353415075), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap44() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353415060), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap45() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353415054), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceString63() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353415167), resourceCulture)
    End Function

    Friend Function ResourceString64() As String
        Return GetResourceManager().GetString(EnvironmentProbe.dgh(-353415145), resourceCulture)
    End Function

    Friend Function ResourceBitmap46() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353415129), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBytes04() As Byte()
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353415120), resourceCulture)
        Return CType(obj, Byte())
    End Function

    Friend Function ResourceBitmap47() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414203), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap48() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414198), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap49() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414182), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap50() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414168), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap51() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414152), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap52() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414257), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function

    Friend Function ResourceBitmap53() As System.Drawing.Bitmap
        Dim obj As Object = GetResourceManager().GetObject(EnvironmentProbe.dgh(-353414248), resourceCulture)
        Return CType(obj, System.Drawing.Bitmap)
    End Function
End Module
