Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property z_pe() As Boolean
            Get
                Return CType(Me("z_pe"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("z_pe") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ad_ag() As Boolean
            Get
                Return CType(Me("ad_ag"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ad_ag") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property bit_ly() As Boolean
            Get
                Return CType(Me("bit_ly"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("bit_ly") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property krz_ch() As Boolean
            Get
                Return CType(Me("krz_ch"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("krz_ch") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property idek_net() As Boolean
            Get
                Return CType(Me("idek_net"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("idek_net") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property chilp_it() As Boolean
            Get
                Return CType(Me("chilp_it"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chilp_it") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property unfake_it() As Boolean
            Get
                Return CType(Me("unfake_it"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("unfake_it") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property tinyurl_com() As Boolean
            Get
                Return CType(Me("tinyurl_com"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tinyurl_com") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property is_gd() As Boolean
            Get
                Return CType(Me("is_gd"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("is_gd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property blnClipboardMessageBox() As Boolean
            Get
                Return CType(Me("blnClipboardMessageBox"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("blnClipboardMessageBox") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property blnSortByLength() As Boolean
            Get
                Return CType(Me("blnSortByLength"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("blnSortByLength") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property fwd4_me() As Boolean
            Get
                Return CType(Me("fwd4_me"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("fwd4_me") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property xrl_us() As Boolean
            Get
                Return CType(Me("xrl_us"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("xrl_us") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property j_mp() As Boolean
            Get
                Return CType(Me("j_mp"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("j_mp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property arm_in() As Boolean
            Get
                Return CType(Me("arm_in"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("arm_in") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property safe_mn() As Boolean
            Get
                Return CType(Me("safe_mn"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("safe_mn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property vl_am() As Boolean
            Get
                Return CType(Me("vl_am"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vl_am") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property tinyarro_ws() As Boolean
            Get
                Return CType(Me("tinyarro_ws"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tinyarro_ws") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property hex_io() As Boolean
            Get
                Return CType(Me("hex_io"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("hex_io") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property to_ly() As Boolean
            Get
                Return CType(Me("to_ly"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("to_ly") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property qurl_com() As Boolean
            Get
                Return CType(Me("qurl_com"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("qurl_com") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property linkee_com() As Boolean
            Get
                Return CType(Me("linkee_com"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("linkee_com") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property lin_io() As Boolean
            Get
                Return CType(Me("lin_io"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("lin_io") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ikr_me() As Boolean
            Get
                Return CType(Me("ikr_me"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ikr_me") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property voizle_com() As Boolean
            Get
                Return CType(Me("voizle_com"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("voizle_com") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property urli_nl() As Boolean
            Get
                Return CType(Me("urli_nl"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("urli_nl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property slki_ru() As Boolean
            Get
                Return CType(Me("slki_ru"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("slki_ru") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property short_ie() As Boolean
            Get
                Return CType(Me("short_ie"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("short_ie") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property migre_me() As Boolean
            Get
                Return CType(Me("migre_me"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("migre_me") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property siteo_us() As Boolean
            Get
                Return CType(Me("siteo_us"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("siteo_us") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ta_gd() As Boolean
            Get
                Return CType(Me("ta_gd"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ta_gd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property xr_com() As Boolean
            Get
                Return CType(Me("xr_com"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("xr_com") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property smfu_in() As Boolean
            Get
                Return CType(Me("smfu_in"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("smfu_in") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property gkurl_us() As Boolean
            Get
                Return CType(Me("gkurl_us"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("gkurl_us") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property ur_ly() As Boolean
            Get
                Return CType(Me("ur_ly"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ur_ly") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.URL_Shortener.My.MySettings
            Get
                Return Global.URL_Shortener.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
