Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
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
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WindowText")>  _
        Public Property Colorrengi() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colorrengi"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colorrengi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property fonttipi() As Global.System.Drawing.Font
            Get
                Return CType(Me("fonttipi"),Global.System.Drawing.Font)
            End Get
            Set
                Me("fonttipi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property oransec1() As Boolean
            Get
                Return CType(Me("oransec1"),Boolean)
            End Get
            Set
                Me("oransec1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property oransec2() As Boolean
            Get
                Return CType(Me("oransec2"),Boolean)
            End Get
            Set
                Me("oransec2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")>  _
        Public Property verifonttipi() As Global.System.Drawing.Font
            Get
                Return CType(Me("verifonttipi"),Global.System.Drawing.Font)
            End Get
            Set
                Me("verifonttipi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WindowText")>  _
        Public Property veriyazirengi() As Global.System.Drawing.Color
            Get
                Return CType(Me("veriyazirengi"),Global.System.Drawing.Color)
            End Get
            Set
                Me("veriyazirengi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("İNŞAAT İŞLERİ")>  _
        Public Property branssec() As String
            Get
                Return CType(Me("branssec"),String)
            End Get
            Set
                Me("branssec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMİR PROFİLLER")>  _
        Public Property prfkitap() As String
            Get
                Return CType(Me("prfkitap"),String)
            End Get
            Set
                Me("prfkitap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2022 ÇEVRE VE ŞEHİRCİLİK BAKANLIĞI İNŞAAT BİRİM FİYAT KİTABI")>  _
        Public Property pkitapsec() As String
            Get
                Return CType(Me("pkitapsec"),String)
            End Get
            Set
                Me("pkitapsec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ELEKTRİK İŞLERİ")>  _
        Public Property elkbrans() As String
            Get
                Return CType(Me("elkbrans"),String)
            End Get
            Set
                Me("elkbrans") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2022 ÇEVRE VE ŞEHİRCİLİK BAKANLIĞI ELEKTRİK TESİSAT BİRİM FİYAT KİTABI")>  _
        Public Property elkkitap() As String
            Get
                Return CType(Me("elkkitap"),String)
            End Get
            Set
                Me("elkkitap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ANA BİLGİSAYAR PROFİL")>  _
        Public Property elkprfkitap() As String
            Get
                Return CType(Me("elkprfkitap"),String)
            End Get
            Set
                Me("elkprfkitap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("TEFRİŞ-PEYZAJ İŞLERİ")>  _
        Public Property tefrisbrans() As String
            Get
                Return CType(Me("tefrisbrans"),String)
            End Get
            Set
                Me("tefrisbrans") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2022 ORMAN GENEL MÜD. BİRİM FİYAT KİTABI")>  _
        Public Property tefriskitap() As String
            Get
                Return CType(Me("tefriskitap"),String)
            End Get
            Set
                Me("tefriskitap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ANA BİLGİSAYAR PROFİL")>  _
        Public Property tefrisprfkitap() As String
            Get
                Return CType(Me("tefrisprfkitap"),String)
            End Get
            Set
                Me("tefrisprfkitap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("TESİSAT İŞLERİ")>  _
        Public Property tesisatbrans() As String
            Get
                Return CType(Me("tesisatbrans"),String)
            End Get
            Set
                Me("tesisatbrans") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2022 ÇEVRE VE ŞEHİRCİLİK BAKANLIĞI MEKANİK TESİSAT BİRİM FİYAT KİTABI")>  _
        Public Property tesisatkitap() As String
            Get
                Return CType(Me("tesisatkitap"),String)
            End Get
            Set
                Me("tesisatkitap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ANA BİLGİSAYAR PROFİL")>  _
        Public Property tesisatprfkitap() As String
            Get
                Return CType(Me("tesisatprfkitap"),String)
            End Get
            Set
                Me("tesisatprfkitap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property Hakedisfont() As Global.System.Drawing.Font
            Get
                Return CType(Me("Hakedisfont"),Global.System.Drawing.Font)
            End Get
            Set
                Me("Hakedisfont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("WindowText")>  _
        Public Property Hakedisyazirengi() As Global.System.Drawing.Color
            Get
                Return CType(Me("Hakedisyazirengi"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Hakedisyazirengi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("İNŞAAT İŞLERİ")>  _
        Public Property birimbransec() As String
            Get
                Return CType(Me("birimbransec"),String)
            End Get
            Set
                Me("birimbransec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2022 ÇEVRE VE ŞEHİRCİLİK BAKANLIĞI İNŞAAT İŞÇİLİK-ARAÇ VE GEREÇ RAYİÇ LİSTESİ")>  _
        Public Property birimkitapsec() As String
            Get
                Return CType(Me("birimkitapsec"),String)
            End Get
            Set
                Me("birimkitapsec") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\yamveriguncel.s3db")>  _
        Public ReadOnly Property yamveriyenim() As String
            Get
                Return CType(Me("yamveriyenim"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\kamgunvericel.s3db")>  _
        Public ReadOnly Property yamveriyenim1() As String
            Get
                Return CType(Me("yamveriyenim1"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\samcelverigun.s3db")>  _
        Public ReadOnly Property yamveriyenim2() As String
            Get
                Return CType(Me("yamveriyenim2"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Yakguncel_gotur() As Boolean
            Get
                Return CType(Me("Yakguncel_gotur"),Boolean)
            End Get
            Set
                Me("Yakguncel_gotur") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Yakguncel_bftek() As Boolean
            Get
                Return CType(Me("Yakguncel_bftek"),Boolean)
            End Get
            Set
                Me("Yakguncel_bftek") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Pvyer_odem() As String
            Get
                Return CType(Me("Pvyer_odem"),String)
            End Get
            Set
                Me("Pvyer_odem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Vyazimtarih() As String
            Get
                Return CType(Me("Vyazimtarih"),String)
            End Get
            Set
                Me("Vyazimtarih") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.galrotia.My.MySettings
            Get
                Return Global.galrotia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
