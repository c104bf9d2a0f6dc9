Namespace My

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WinSSHTerm.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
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
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.d(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.E(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.e(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.F(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.f(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.G(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.g(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.H(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.h(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon01() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.I(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.i(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.J(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon02() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.j(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.K(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon03() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.k(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.L(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.l(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.M(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.m(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.N(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.n(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon04() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.O(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image19() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.o(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.P(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.p(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image22() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.Q(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image23() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.q(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.R(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.r(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.S(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.s(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon05() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.T(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image28() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.t(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon06() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.U(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image29() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.u(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon07() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.V(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.v(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.W(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.w(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image33() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.X(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.x(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image35() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.Y(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.y(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon08() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.Z(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image37() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.z(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon09() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.aA(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.aa(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image39() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.aB(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon10() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.ab(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.aC(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image41() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.ac(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.aD(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image43() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.ad(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image44() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.aE(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image45() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.ae(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Icon11() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.aF(), resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image46() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(abx.adn.af(), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource _7z_PuTTY).
        '''</summary>
        Friend ReadOnly Property _7z_PuTTY() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("_7z_PuTTY", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to _xml.
        '''</summary>
        Friend ReadOnly Property _xml() As String
            Get
                Return ResourceManager.GetString("_xml", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to AllFilesFilter.
        '''</summary>
        Friend ReadOnly Property AllFilesFilter() As String
            Get
                Return ResourceManager.GetString("AllFilesFilter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to AllowAgentForwardingStringArray_No.
        '''</summary>
        Friend ReadOnly Property AllowAgentForwardingStringArray_No() As String
            Get
                Return ResourceManager.GetString("AllowAgentForwardingStringArray_No", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to AllowAgentForwardingStringArray_Yes.
        '''</summary>
        Friend ReadOnly Property AllowAgentForwardingStringArray_Yes() As String
            Get
                Return ResourceManager.GetString("AllowAgentForwardingStringArray_Yes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to AppBuildTime.
        '''</summary>
        Friend ReadOnly Property AppBuildTime() As String
            Get
                Return ResourceManager.GetString("AppBuildTime", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource Application_xServer_zip).
        '''</summary>
        Friend ReadOnly Property Application_xServer_zip() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("Application_xServer_zip", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to BaseFontName.
        '''</summary>
        Friend ReadOnly Property BaseFontName() As String
            Get
                Return ResourceManager.GetString("BaseFontName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CapNoteFavoritesLostWithoutPassword.
        '''</summary>
        Friend ReadOnly Property CapNoteFavoritesLostWithoutPassword() As String
            Get
                Return ResourceManager.GetString("CapNoteFavoritesLostWithoutPassword", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CertificateFilter.
        '''</summary>
        Friend ReadOnly Property CertificateFilter() As String
            Get
                Return ResourceManager.GetString("CertificateFilter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CfgPathTerm0.
        '''</summary>
        Friend ReadOnly Property CfgPathTerm0() As String
            Get
                Return ResourceManager.GetString("CfgPathTerm0", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CfgPathTerm1.
        '''</summary>
        Friend ReadOnly Property CfgPathTerm1() As String
            Get
                Return ResourceManager.GetString("CfgPathTerm1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CfgPathTerm2.
        '''</summary>
        Friend ReadOnly Property CfgPathTerm2() As String
            Get
                Return ResourceManager.GetString("CfgPathTerm2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CfgPathTerm3.
        '''</summary>
        Friend ReadOnly Property CfgPathTerm3() As String
            Get
                Return ResourceManager.GetString("CfgPathTerm3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CfgPathTerm4.
        '''</summary>
        Friend ReadOnly Property CfgPathTerm4() As String
            Get
                Return ResourceManager.GetString("CfgPathTerm4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to cFileNameFilter.
        '''</summary>
        Friend ReadOnly Property cFileNameFilter() As String
            Get
                Return ResourceManager.GetString("cFileNameFilter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ck.
        '''</summary>
        Friend ReadOnly Property Ck() As String
            Get
                Return ResourceManager.GetString("Ck", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ConfigRestoreFilesAppendix.
        '''</summary>
        Friend ReadOnly Property ConfigRestoreFilesAppendix() As String
            Get
                Return ResourceManager.GetString("ConfigRestoreFilesAppendix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to connections.
        '''</summary>
        Friend ReadOnly Property connections() As String
            Get
                Return ResourceManager.GetString("connections", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connections_CloseConnectionAfterSessionExit_Text.
        '''</summary>
        Friend ReadOnly Property Connections_CloseConnectionAfterSessionExit_Text() As String
            Get
                Return ResourceManager.GetString("Connections_CloseConnectionAfterSessionExit_Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connections_ConnectionId_Text.
        '''</summary>
        Friend ReadOnly Property Connections_ConnectionId_Text() As String
            Get
                Return ResourceManager.GetString("Connections_ConnectionId_Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connections_CreateBackupEveryXSeconds_Text.
        '''</summary>
        Friend ReadOnly Property Connections_CreateBackupEveryXSeconds_Text() As String
            Get
                Return ResourceManager.GetString("Connections_CreateBackupEveryXSeconds_Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connections_ExitWatcherPid.
        '''</summary>
        Friend ReadOnly Property Connections_ExitWatcherPid() As String
            Get
                Return ResourceManager.GetString("Connections_ExitWatcherPid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connections_Folder_Text.
        '''</summary>
        Friend ReadOnly Property Connections_Folder_Text() As String
            Get
                Return ResourceManager.GetString("Connections_Folder_Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Connections_PasteToSession.
        '''</summary>
        Friend ReadOnly Property Connections_PasteToSession() As String
            Get
                Return ResourceManager.GetString("Connections_PasteToSession", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ConnectionSharing_No.
        '''</summary>
        Friend ReadOnly Property ConnectionSharing_No() As String
            Get
                Return ResourceManager.GetString("ConnectionSharing_No", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ConnectionSharing_Yes.
        '''</summary>
        Friend ReadOnly Property ConnectionSharing_Yes() As String
            Get
                Return ResourceManager.GetString("ConnectionSharing_Yes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CopyFilesLogLevelStringArray_Errors.
        '''</summary>
        Friend ReadOnly Property CopyFilesLogLevelStringArray_Errors() As String
            Get
                Return ResourceManager.GetString("CopyFilesLogLevelStringArray_Errors", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CopyFilesLogLevelStringArray_Information.
        '''</summary>
        Friend ReadOnly Property CopyFilesLogLevelStringArray_Information() As String
            Get
                Return ResourceManager.GetString("CopyFilesLogLevelStringArray_Information", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CopyFilesLogLevelStringArray_Nothing.
        '''</summary>
        Friend ReadOnly Property CopyFilesLogLevelStringArray_Nothing() As String
            Get
                Return ResourceManager.GetString("CopyFilesLogLevelStringArray_Nothing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CopyFilesLogLevelStringArray_Warnings.
        '''</summary>
        Friend ReadOnly Property CopyFilesLogLevelStringArray_Warnings() As String
            Get
                Return ResourceManager.GetString("CopyFilesLogLevelStringArray_Warnings", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CopyFilesProtocolStringArray_SCP.
        '''</summary>
        Friend ReadOnly Property CopyFilesProtocolStringArray_SCP() As String
            Get
                Return ResourceManager.GetString("CopyFilesProtocolStringArray_SCP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to CopyFilesProtocolStringArray_SFTP.
        '''</summary>
        Friend ReadOnly Property CopyFilesProtocolStringArray_SFTP() As String
            Get
                Return ResourceManager.GetString("CopyFilesProtocolStringArray_SFTP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Core.
        '''</summary>
        Friend ReadOnly Property Core() As String
            Get
                Return ResourceManager.GetString("Core", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to DefaultSShPort.
        '''</summary>
        Friend ReadOnly Property DefaultSShPort() As String
            Get
                Return ResourceManager.GetString("DefaultSShPort", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to EmbeddedManagedDll_AssemblyResolve__dll.
        '''</summary>
        Friend ReadOnly Property EmbeddedManagedDll_AssemblyResolve__dll() As String
            Get
                Return ResourceManager.GetString("EmbeddedManagedDll_AssemblyResolve__dll", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to EmbeddedManagedDll_AssemblyResolve_Renci.
        '''</summary>
        Friend ReadOnly Property EmbeddedManagedDll_AssemblyResolve_Renci() As String
            Get
                Return ResourceManager.GetString("EmbeddedManagedDll_AssemblyResolve_Renci", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to EmptyString.
        '''</summary>
        Friend ReadOnly Property EmptyString() As String
            Get
                Return ResourceManager.GetString("EmptyString", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg.
        '''</summary>
        Friend ReadOnly Property Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg() As String
            Get
                Return ResourceManager.GetString("Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg2.
        '''</summary>
        Friend ReadOnly Property Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg2() As String
            Get
                Return ResourceManager.GetString("Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg3.
        '''</summary>
        Friend ReadOnly Property Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg3() As String
            Get
                Return ResourceManager.GetString("Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg4.
        '''</summary>
        Friend ReadOnly Property Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg4() As String
            Get
                Return ResourceManager.GetString("Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsMsg.
        '''</summary>
        Friend ReadOnly Property Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsMsg() As String
            Get
                Return ResourceManager.GetString("Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsMsg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsTitle.
        '''</summary>
        Friend ReadOnly Property Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsTitle() As String
            Get
                Return ResourceManager.GetString("Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsTitle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Preferences_AddCredentialErrorMsg.
        '''</summary>
        Friend ReadOnly Property Form_Preferences_AddCredentialErrorMsg() As String
            Get
                Return ResourceManager.GetString("Form_Preferences_AddCredentialErrorMsg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Preferences_LocateToolCopyErrorMsg.
        '''</summary>
        Friend ReadOnly Property Form_Preferences_LocateToolCopyErrorMsg() As String
            Get
                Return ResourceManager.GetString("Form_Preferences_LocateToolCopyErrorMsg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Preferences_LocateToolErrorProcessIsRunningMsg.
        '''</summary>
        Friend ReadOnly Property Form_Preferences_LocateToolErrorProcessIsRunningMsg() As String
            Get
                Return ResourceManager.GetString("Form_Preferences_LocateToolErrorProcessIsRunningMsg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Form_Preferences_LocateToolMsg.
        '''</summary>
        Friend ReadOnly Property Form_Preferences_LocateToolMsg() As String
            Get
                Return ResourceManager.GetString("Form_Preferences_LocateToolMsg", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Found.
        '''</summary>
        Friend ReadOnly Property Found() As String
            Get
                Return ResourceManager.GetString("Found", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to fsconnections.
        '''</summary>
        Friend ReadOnly Property fsconnections() As String
            Get
                Return ResourceManager.GetString("fsconnections", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to globalProxySessionName.
        '''</summary>
        Friend ReadOnly Property globalProxySessionName() As String
            Get
                Return ResourceManager.GetString("globalProxySessionName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to globalProxySessionName_ScriptRunner.
        '''</summary>
        Friend ReadOnly Property globalProxySessionName_ScriptRunner() As String
            Get
                Return ResourceManager.GetString("globalProxySessionName_ScriptRunner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to globalSessionName.
        '''</summary>
        Friend ReadOnly Property globalSessionName() As String
            Get
                Return ResourceManager.GetString("globalSessionName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to globalSessionName_ScriptRunner.
        '''</summary>
        Friend ReadOnly Property globalSessionName_ScriptRunner() As String
            Get
                Return ResourceManager.GetString("globalSessionName_ScriptRunner", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to globalSessionName_WST.
        '''</summary>
        Friend ReadOnly Property globalSessionName_WST() As String
            Get
                Return ResourceManager.GetString("globalSessionName_WST", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource HomePath).
        '''</summary>
        Friend ReadOnly Property HomePath() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("HomePath", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to htmlQuoteDbl.
        '''</summary>
        Friend ReadOnly Property htmlQuoteDbl() As String
            Get
                Return ResourceManager.GetString("htmlQuoteDbl", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to IssueDetectedTitleText.
        '''</summary>
        Friend ReadOnly Property IssueDetectedTitleText() As String
            Get
                Return ResourceManager.GetString("IssueDetectedTitleText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to key_begin.
        '''</summary>
        Friend ReadOnly Property key_begin() As String
            Get
                Return ResourceManager.GetString("key_begin", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to KeyFileName.
        '''</summary>
        Friend ReadOnly Property KeyFileName() As String
            Get
                Return ResourceManager.GetString("KeyFileName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Langstr_GenXmlValidationEllipsis.
        '''</summary>
        Friend ReadOnly Property Langstr_GenXmlValidationEllipsis() As String
            Get
                Return ResourceManager.GetString("Langstr_GenXmlValidationEllipsis", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Langstr_GenXmlValidationEllipsisSuffix.
        '''</summary>
        Friend ReadOnly Property Langstr_GenXmlValidationEllipsisSuffix() As String
            Get
                Return ResourceManager.GetString("Langstr_GenXmlValidationEllipsisSuffix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Langstr_GenXmlValidationLineNumberPrefix.
        '''</summary>
        Friend ReadOnly Property Langstr_GenXmlValidationLineNumberPrefix() As String
            Get
                Return ResourceManager.GetString("Langstr_GenXmlValidationLineNumberPrefix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Langstr_GenXmlValidationLineNumberSuffix.
        '''</summary>
        Friend ReadOnly Property Langstr_GenXmlValidationLineNumberSuffix() As String
            Get
                Return ResourceManager.GetString("Langstr_GenXmlValidationLineNumberSuffix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to LayoutFileName.
        '''</summary>
        Friend ReadOnly Property LayoutFileName() As String
            Get
                Return ResourceManager.GetString("LayoutFileName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to LayoutNameClassic.
        '''</summary>
        Friend ReadOnly Property LayoutNameClassic() As String
            Get
                Return ResourceManager.GetString("LayoutNameClassic", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to LayoutNameSimpleV2.
        '''</summary>
        Friend ReadOnly Property LayoutNameSimpleV2() As String
            Get
                Return ResourceManager.GetString("LayoutNameSimpleV2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to LogTypeStringArray_AllSessionOutput.
        '''</summary>
        Friend ReadOnly Property LogTypeStringArray_AllSessionOutput() As String
            Get
                Return ResourceManager.GetString("LogTypeStringArray_AllSessionOutput", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to LogTypeStringArray_None.
        '''</summary>
        Friend ReadOnly Property LogTypeStringArray_None() As String
            Get
                Return ResourceManager.GetString("LogTypeStringArray_None", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to LogTypeStringArray_PrintableOutput.
        '''</summary>
        Friend ReadOnly Property LogTypeStringArray_PrintableOutput() As String
            Get
                Return ResourceManager.GetString("LogTypeStringArray_PrintableOutput", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to mmfName.
        '''</summary>
        Friend ReadOnly Property mmfName() As String
            Get
                Return ResourceManager.GetString("mmfName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to MsgCfgSaved.
        '''</summary>
        Friend ReadOnly Property MsgCfgSaved() As String
            Get
                Return ResourceManager.GetString("MsgCfgSaved", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to MsNamespace.
        '''</summary>
        Friend ReadOnly Property MsNamespace() As String
            Get
                Return ResourceManager.GetString("MsNamespace", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  The same text as EmptyString.
        '''</summary>
        Friend ReadOnly Property MultipleOccurrences_Empty() As String
            Get
                Return EmptyString
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to MultipleOccurrences_ExceptionSaveSettings.
        '''</summary>
        Friend ReadOnly Property MultipleOccurrences_ExceptionSaveSettings() As String
            Get
                Return ResourceManager.GetString("MultipleOccurrences_ExceptionSaveSettings", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to MultipleOccurrences_ExceptionSaveTreeConnections.
        '''</summary>
        Friend ReadOnly Property MultipleOccurrences_ExceptionSaveTreeConnections() As String
            Get
                Return ResourceManager.GetString("MultipleOccurrences_ExceptionSaveTreeConnections", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Name.
        '''</summary>
        Friend ReadOnly Property Name() As String
            Get
                Return ResourceManager.GetString("Name", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to NoteDarkLayout.
        '''</summary>
        Friend ReadOnly Property NoteDarkLayout() As String
            Get
                Return ResourceManager.GetString("NoteDarkLayout", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to NoteFavoritesLostWithoutPassword.
        '''</summary>
        Friend ReadOnly Property NoteFavoritesLostWithoutPassword() As String
            Get
                Return ResourceManager.GetString("NoteFavoritesLostWithoutPassword", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to NoteLightLayout.
        '''</summary>
        Friend ReadOnly Property NoteLightLayout() As String
            Get
                Return ResourceManager.GetString("NoteLightLayout", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to NoteResetLayoutToDefault.
        '''</summary>
        Friend ReadOnly Property NoteResetLayoutToDefault() As String
            Get
                Return ResourceManager.GetString("NoteResetLayoutToDefault", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to NotFound.
        '''</summary>
        Friend ReadOnly Property NotFound() As String
            Get
                Return ResourceManager.GetString("NotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to NoticeTitle.
        '''</summary>
        Friend ReadOnly Property NoticeTitle() As String
            Get
                Return ResourceManager.GetString("NoticeTitle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to OpenIn.
        '''</summary>
        Friend ReadOnly Property OpenIn() As String
            Get
                Return ResourceManager.GetString("OpenIn", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Preferences_TerminalEmptyFontsListDefaultText.
        '''</summary>
        Friend ReadOnly Property Preferences_TerminalEmptyFontsListDefaultText() As String
            Get
                Return ResourceManager.GetString("Preferences_TerminalEmptyFontsListDefaultText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  The same text as Global.WinSSHTerm.Language.strconnectionWindowNameEditor.
        '''</summary>
        Friend ReadOnly Property ProtocolKVM() As String
            Get
                Return Global.WinSSHTerm.Language.strconnectionWindowNameEditor
            End Get
        End Property

        '''<summary>
        '''  The same text as Global.WinSSHTerm.Language.strconnectionWindowNameSFTP.
        '''</summary>
        Friend ReadOnly Property ProtocolMFTP() As String
            Get
                Return Global.WinSSHTerm.Language.strconnectionWindowNameSFTP
            End Get
        End Property

        '''<summary>
        '''  The same text as Global.WinSSHTerm.Language.strconnectionWindowNameRDP.
        '''</summary>
        Friend ReadOnly Property ProtocolRDP() As String
            Get
                Return Global.WinSSHTerm.Language.strconnectionWindowNameRDP
            End Get
        End Property

        '''<summary>
        '''  The same text as Global.WinSSHTerm.Language.strconnectionWindowNameTerminal.
        '''</summary>
        Friend ReadOnly Property ProtocolSSH() As String
            Get
                Return Global.WinSSHTerm.Language.strconnectionWindowNameTerminal
            End Get
        End Property

        '''<summary>
        '''  The same text as stringFalse.
        '''</summary>
        Friend ReadOnly Property PSshProxyStringArray_AuthenticationProfile() As String
            Get
                Return stringFalse
            End Get
        End Property

        '''<summary>
        '''  The same text as stringTrue.
        '''</summary>
        Friend ReadOnly Property PSshProxyStringArray_OveridingAuthenticationProfile() As String
            Get
                Return stringTrue
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PTypeStringArray_OpenSSHursCopora.
        '''</summary>
        Friend ReadOnly Property PTypeStringArray_OpenSSHursCopora() As String
            Get
                Return ResourceManager.GetString("PTypeStringArray_OpenSSHursCopora", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PTypeStringArray_SSH1Only.
        '''</summary>
        Friend ReadOnly Property PTypeStringArray_SSH1Only() As String
            Get
                Return ResourceManager.GetString("PTypeStringArray_SSH1Only", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PTypeStringArray_SSH2Only.
        '''</summary>
        Friend ReadOnly Property PTypeStringArray_SSH2Only() As String
            Get
                Return ResourceManager.GetString("PTypeStringArray_SSH2Only", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PTypeStringArray_SSHCom1.
        '''</summary>
        Friend ReadOnly Property PTypeStringArray_SSHCom1() As String
            Get
                Return ResourceManager.GetString("PTypeStringArray_SSHCom1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PTypeStringArray_SSHCom2.
        '''</summary>
        Friend ReadOnly Property PTypeStringArray_SSHCom2() As String
            Get
                Return ResourceManager.GetString("PTypeStringArray_SSHCom2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to QuickConnectFormResetQuestion.
        '''</summary>
        Friend ReadOnly Property QuickConnectFormResetQuestion() As String
            Get
                Return ResourceManager.GetString("QuickConnectFormResetQuestion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to QuickConnectSaveNotification1.
        '''</summary>
        Friend ReadOnly Property QuickConnectSaveNotification1() As String
            Get
                Return ResourceManager.GetString("QuickConnectSaveNotification1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to QuickConnectSaveNotification2.
        '''</summary>
        Friend ReadOnly Property QuickConnectSaveNotification2() As String
            Get
                Return ResourceManager.GetString("QuickConnectSaveNotification2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to RegistrySessionsBasePath.
        '''</summary>
        Friend ReadOnly Property RegistrySessionsBasePath() As String
            Get
                Return ResourceManager.GetString("RegistrySessionsBasePath", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to RegistrySshHostCAsBasePath.
        '''</summary>
        Friend ReadOnly Property RegistrySshHostCAsBasePath() As String
            Get
                Return ResourceManager.GetString("RegistrySshHostCAsBasePath", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ScrollbarStringArray_None.
        '''</summary>
        Friend ReadOnly Property ScrollbarStringArray_None() As String
            Get
                Return ResourceManager.GetString("ScrollbarStringArray_None", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ScrollbarStringArray_Rigth.
        '''</summary>
        Friend ReadOnly Property ScrollbarStringArray_Rigth() As String
            Get
                Return ResourceManager.GetString("ScrollbarStringArray_Rigth", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalCloseOnExit.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalCloseOnExit() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalCloseOnExit", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalCopyPaste.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalCopyPaste() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalCopyPaste", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalCursorBehaviour.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalCursorBehaviour() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalCursorBehaviour", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalCursorType.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalCursorType() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalCursorType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalFont.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalFont() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalFont", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalFontSize.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalFontSize() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalFontSize", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalNoRemoteWinTitle.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalNoRemoteWinTitle() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalNoRemoteWinTitle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalSelectClipboardMode.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalSelectClipboardMode() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalSelectClipboardMode", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalSelectClipboardModeConfigPath.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalSelectClipboardModeConfigPath() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalSelectClipboardModeConfigPath", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalSelectClipboardModeConfigPath0.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalSelectClipboardModeConfigPath0() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalSelectClipboardModeConfigPath0", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalSelectClipboardModeConfigPath1.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalSelectClipboardModeConfigPath1() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalSelectClipboardModeConfigPath1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalSendTCPKeepalives.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalSendTCPKeepalives() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalSendTCPKeepalives", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalSendTCPKeepaliveSeconds.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalSendTCPKeepaliveSeconds() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalSendTCPKeepaliveSeconds", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalTerminalDisableScrollBar.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalTerminalDisableScrollBar() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalTerminalDisableScrollBar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalTerminalScrollbackToBottomKeyBehaviour.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalTerminalScrollbackToBottomKeyBehaviour() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalTerminalScrollbackToBottomKeyBehaviour", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalTerminalType.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalTerminalType() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalTerminalType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalTerminalTypeConfigPath.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalTerminalTypeConfigPath() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalTerminalTypeConfigPath", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to SessionCfgTerminalXDisplayLocation.
        '''</summary>
        Friend ReadOnly Property SessionCfgTerminalXDisplayLocation() As String
            Get
                Return ResourceManager.GetString("SessionCfgTerminalXDisplayLocation", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to StatusValidationFailed.
        '''</summary>
        Friend ReadOnly Property StatusValidationFailed() As String
            Get
                Return ResourceManager.GetString("StatusValidationFailed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  The same text as EmptyString.
        '''</summary>
        Friend ReadOnly Property strEmpty() As String
            Get
                Return EmptyString
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to strExportConnectionString.
        '''</summary>
        Friend ReadOnly Property strExportConnectionString() As String
            Get
                Return ResourceManager.GetString("strExportConnectionString", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to stringFalse.
        '''</summary>
        Friend ReadOnly Property stringFalse() As String
            Get
                Return ResourceManager.GetString("stringFalse", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to stringRadioButton.
        '''</summary>
        Friend ReadOnly Property stringRadioButton() As String
            Get
                Return ResourceManager.GetString("stringRadioButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to stringTrue.
        '''</summary>
        Friend ReadOnly Property stringTrue() As String
            Get
                Return ResourceManager.GetString("stringTrue", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TCPKeepAliveStringArray_No.
        '''</summary>
        Friend ReadOnly Property TCPKeepAliveStringArray_No() As String
            Get
                Return ResourceManager.GetString("TCPKeepAliveStringArray_No", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TCPKeepAliveStringArray_Yes.
        '''</summary>
        Friend ReadOnly Property TCPKeepAliveStringArray_Yes() As String
            Get
                Return ResourceManager.GetString("TCPKeepAliveStringArray_Yes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TemplateVariableDefaultValue.
        '''</summary>
        Friend ReadOnly Property TemplateVariableDefaultValue() As String
            Get
                Return ResourceManager.GetString("TemplateVariableDefaultValue", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TemplateVariableIsBeingDeleted.
        '''</summary>
        Friend ReadOnly Property TemplateVariableIsBeingDeleted() As String
            Get
                Return ResourceManager.GetString("TemplateVariableIsBeingDeleted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TemplateVariableIsBeingDeleted_Title.
        '''</summary>
        Friend ReadOnly Property TemplateVariableIsBeingDeleted_Title() As String
            Get
                Return ResourceManager.GetString("TemplateVariableIsBeingDeleted_Title", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TemplateVarsFilledWithOutMasterPasswordNotice.
        '''</summary>
        Friend ReadOnly Property TemplateVarsFilledWithOutMasterPasswordNotice() As String
            Get
                Return ResourceManager.GetString("TemplateVarsFilledWithOutMasterPasswordNotice", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to templVarEndcosingChar.
        '''</summary>
        Friend ReadOnly Property templVarEndcosingChar() As String
            Get
                Return ResourceManager.GetString("templVarEndcosingChar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to templVarNames_MustBeUpper.
        '''</summary>
        Friend ReadOnly Property templVarNames_MustBeUpper() As String
            Get
                Return ResourceManager.GetString("templVarNames_MustBeUpper", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TemplVarsHiddenAreSetButNoMasterPasswordSetYet.
        '''</summary>
        Friend ReadOnly Property TemplVarsHiddenAreSetButNoMasterPasswordSetYet() As String
            Get
                Return ResourceManager.GetString("TemplVarsHiddenAreSetButNoMasterPasswordSetYet", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to templVarToEnclosingChar.
        '''</summary>
        Friend ReadOnly Property templVarToEnclosingChar() As String
            Get
                Return ResourceManager.GetString("templVarToEnclosingChar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TerminalFirstFontString.
        '''</summary>
        Friend ReadOnly Property TerminalFirstFontString() As String
            Get
                Return ResourceManager.GetString("TerminalFirstFontString", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TerminalOneLineFontString.
        '''</summary>
        Friend ReadOnly Property TerminalOneLineFontString() As String
            Get
                Return ResourceManager.GetString("TerminalOneLineFontString", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TerminalTypeStringArray_Automatic.
        '''</summary>
        Friend ReadOnly Property TerminalTypeStringArray_Automatic() As String
            Get
                Return ResourceManager.GetString("TerminalTypeStringArray_Automatic", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TerminalTypeStringArray_Emulation_Linux.
        '''</summary>
        Friend ReadOnly Property TerminalTypeStringArray_Emulation_Linux() As String
            Get
                Return ResourceManager.GetString("TerminalTypeStringArray_Emulation_Linux", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TerminalTypeStringArray_Emulation_VT100.
        '''</summary>
        Friend ReadOnly Property TerminalTypeStringArray_Emulation_VT100() As String
            Get
                Return ResourceManager.GetString("TerminalTypeStringArray_Emulation_VT100", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TerminalTypeStringArray_Emulation_VT220.
        '''</summary>
        Friend ReadOnly Property TerminalTypeStringArray_Emulation_VT220() As String
            Get
                Return ResourceManager.GetString("TerminalTypeStringArray_Emulation_VT220", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TerminalTypeStringArray_Emulation_Xterm.
        '''</summary>
        Friend ReadOnly Property TerminalTypeStringArray_Emulation_Xterm() As String
            Get
                Return ResourceManager.GetString("TerminalTypeStringArray_Emulation_Xterm", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource tools_putty).
        '''</summary>
        Friend ReadOnly Property tools_putty() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("tools_putty", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource tools_putty_pageant).
        '''</summary>
        Friend ReadOnly Property tools_putty_pageant() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("tools_putty_pageant", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource tools_putty_plink).
        '''</summary>
        Friend ReadOnly Property tools_putty_plink() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("tools_putty_plink", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource tools_putty_puttygen).
        '''</summary>
        Friend ReadOnly Property tools_putty_puttygen() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("tools_putty_puttygen", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource tools_winscp).
        '''</summary>
        Friend ReadOnly Property tools_winscp() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("tools_winscp", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource tools_xserver).
        '''</summary>
        Friend ReadOnly Property tools_xserver() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("tools_xserver", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  A path part starting with the directory separator (resource ToolsPath).
        '''</summary>
        Friend ReadOnly Property ToolsPath() As String
            Get
                Return Global.System.IO.Path.DirectorySeparatorChar & ResourceManager.GetString("ToolsPath", resourceCulture).Replace("/"c, Global.System.IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to UniqueIdentifier.
        '''</summary>
        Friend ReadOnly Property UniqueIdentifier() As String
            Get
                Return ResourceManager.GetString("UniqueIdentifier", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLDonate.
        '''</summary>
        Friend ReadOnly Property URLDonate() As String
            Get
                Return ResourceManager.GetString("URLDonate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLFaq.
        '''</summary>
        Friend ReadOnly Property URLFaq() As String
            Get
                Return ResourceManager.GetString("URLFaq", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLGithubLaunchTools.
        '''</summary>
        Friend ReadOnly Property URLGithubLaunchTools() As String
            Get
                Return ResourceManager.GetString("URLGithubLaunchTools", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLHome.
        '''</summary>
        Friend ReadOnly Property URLHome() As String
            Get
                Return ResourceManager.GetString("URLHome", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLPageant.
        '''</summary>
        Friend ReadOnly Property URLPageant() As String
            Get
                Return ResourceManager.GetString("URLPageant", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLPlink.
        '''</summary>
        Friend ReadOnly Property URLPlink() As String
            Get
                Return ResourceManager.GetString("URLPlink", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLPuTTY.
        '''</summary>
        Friend ReadOnly Property URLPuTTY() As String
            Get
                Return ResourceManager.GetString("URLPuTTY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLPuttygen.
        '''</summary>
        Friend ReadOnly Property URLPuttygen() As String
            Get
                Return ResourceManager.GetString("URLPuttygen", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLPuTTYWST.
        '''</summary>
        Friend ReadOnly Property URLPuTTYWST() As String
            Get
                Return ResourceManager.GetString("URLPuTTYWST", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLPuttyWstProject.
        '''</summary>
        Friend ReadOnly Property URLPuttyWstProject() As String
            Get
                Return ResourceManager.GetString("URLPuttyWstProject", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLSupport.
        '''</summary>
        Friend ReadOnly Property URLSupport() As String
            Get
                Return ResourceManager.GetString("URLSupport", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLWinSCP.
        '''</summary>
        Friend ReadOnly Property URLWinSCP() As String
            Get
                Return ResourceManager.GetString("URLWinSCP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLWslStarterProject.
        '''</summary>
        Friend ReadOnly Property URLWslStarterProject() As String
            Get
                Return ResourceManager.GetString("URLWslStarterProject", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLXServer.
        '''</summary>
        Friend ReadOnly Property URLXServer() As String
            Get
                Return ResourceManager.GetString("URLXServer", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to URLUpdateCheck.
        '''</summary>
        Friend ReadOnly Property URLUpdateCheck() As String
            Get
                Return ResourceManager.GetString("URLUpdateCheck", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ValidationFailedProperty.
        '''</summary>
        Friend ReadOnly Property ValidationFailedProperty() As String
            Get
                Return ResourceManager.GetString("ValidationFailedProperty", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to W3Namespace.
        '''</summary>
        Friend ReadOnly Property W3Namespace() As String
            Get
                Return ResourceManager.GetString("W3Namespace", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to webconnections.
        '''</summary>
        Friend ReadOnly Property webconnections() As String
            Get
                Return ResourceManager.GetString("webconnections", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to WinSCP_Zip.
        '''</summary>
        Friend ReadOnly Property WinSCP_Zip() As String
            Get
                Return ResourceManager.GetString("WinSCP_Zip", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to WinSSHTerm_WinSCP_pw.
        '''</summary>
        Friend ReadOnly Property WinSSHTerm_WinSCP_pw() As String
            Get
                Return ResourceManager.GetString("WinSSHTerm_WinSCP_pw", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to X11ForwardStringArray_No.
        '''</summary>
        Friend ReadOnly Property X11ForwardStringArray_No() As String
            Get
                Return ResourceManager.GetString("X11ForwardStringArray_No", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  The same text as EmptyString.
        '''</summary>
        Friend ReadOnly Property X11ForwardStringsArray_Empty() As String
            Get
                Return EmptyString
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to x86.
        '''</summary>
        Friend ReadOnly Property x86() As String
            Get
                Return ResourceManager.GetString("x86", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to xsd_selector_xpath_Row.
        '''</summary>
        Friend ReadOnly Property xsd_selector_xpath_Row() As String
            Get
                Return ResourceManager.GetString("xsd_selector_xpath_Row", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to XServerDefaultArguments.
        '''</summary>
        Friend ReadOnly Property XServerDefaultArguments() As String
            Get
                Return ResourceManager.GetString("XServerDefaultArguments", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a resource of type System.Drawing.Icon; Nothing while the resx holds no such image.
        '''</summary>
        Friend ReadOnly Property AppIcon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("AppIcon", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a resource of type System.Drawing.Icon; Nothing while the resx holds no such image.
        '''</summary>
        Friend ReadOnly Property Config() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Config", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a resource of type System.Drawing.Bitmap; Nothing while the resx holds no such image.
        '''</summary>
        Friend ReadOnly Property _26x26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_26x26", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a resource of type System.Drawing.Bitmap; Nothing while the resx holds no such image.
        '''</summary>
        Friend ReadOnly Property copy_26x26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy_26x26", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  The texts of the windows (the one holder is Global.WinSSHTerm.Language).
        '''</summary>
        Friend Class Language
            Inherits Global.WinSSHTerm.Language
        End Class

        '''<summary>
        '''  Images of the designer files; Nothing while the resx holds no such image.
        '''</summary>
        Friend Class Resources
            Friend Shared ReadOnly Property ClockIcon() As System.Drawing.Bitmap
                Get
                    Dim obj As Object = ResourceManager.GetObject("ClockIcon", resourceCulture)
                    Return CType(obj, System.Drawing.Bitmap)
                End Get
            End Property
            Friend Shared ReadOnly Property Group_Connector() As System.Drawing.Icon
                Get
                    Dim obj As Object = ResourceManager.GetObject("Group_Connector", resourceCulture)
                    Return CType(obj, System.Drawing.Icon)
                End Get
            End Property
            Friend Shared ReadOnly Property document_open_8() As System.Drawing.Bitmap
                Get
                    Dim obj As Object = ResourceManager.GetObject("document_open_8", resourceCulture)
                    Return CType(obj, System.Drawing.Bitmap)
                End Get
            End Property
            Friend Shared ReadOnly Property winsshtermIcon() As System.Drawing.Icon
                Get
                    Dim obj As Object = ResourceManager.GetObject("winsshtermIcon", resourceCulture)
                    Return CType(obj, System.Drawing.Icon)
                End Get
            End Property
        End Class

        '''<summary>
        '''  Texts of the color scheme rename dialog.
        '''</summary>
        Friend Class FormStrings
            Friend Shared ReadOnly Property PreferencesColorSchemeRenameForm_Resw_105() As String
                Get
                    Return Global.WinSSHTerm.Language.TextCancel
                End Get
            End Property
            Friend Shared ReadOnly Property PreferencesColorSchemeRenameForm_Resw_106() As String
                Get
                    Return Global.WinSSHTerm.ResStrings.btnOk1
                End Get
            End Property
            Friend Shared ReadOnly Property PreferencesColorSchemeRenameForm_Resw_119() As String
                Get
                    Return Global.WinSSHTerm.Language.btnCancel
                End Get
            End Property
            Friend Shared ReadOnly Property PreferencesColorSchemeRenameForm_Resw_120() As String
                Get
                    Return Global.WinSSHTerm.ResStrings.btnOk
                End Get
            End Property
            Friend Shared ReadOnly Property PreferencesColorSchemeRenameForm_Resw_171() As String
                Get
                    Return ResourceManager.GetString("PreferencesColorSchemeRenameForm_Resw_171", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property PreferencesColorSchemeRenameForm_Resw_338() As String
                Get
                    Return ResourceManager.GetString("PreferencesColorSchemeRenameForm_Resw_338", resourceCulture)
                End Get
            End Property
            Friend Shared ReadOnly Property PreferencesColorSchemeRenameForm_Resw_368() As String
                Get
                    Return ResourceManager.GetString("PreferencesColorSchemeRenameForm_Resw_368", resourceCulture)
                End Get
            End Property
        End Class
    End Module
End Namespace
