Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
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
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2010_localhost_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2010_localhost_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.updates.example/download/spc/spcupdatesvc/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2010_com_spc_nrrdr_www_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2010_com_spc_nrrdr_www_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property localhost_SPCUpdSvc() As String
            Get
                Return CType(Me("localhost_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.updates.example/download/spc/spcupdatesvc/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property spc_nrrdr_SPCUpdSvc() As String
            Get
                Return CType(Me("spc_nrrdr_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Engage-SPC 2008")>  _
        Public ReadOnly Property ProgramVersion() As String
            Get
                Return CType(Me("ProgramVersion"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public ReadOnly Property ProjectPath() As String
            Get
                Return CType(Me("ProjectPath"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ScaleBounds")>  _
        Public Property DefaultScaleMode() As String
            Get
                Return CType(Me("DefaultScaleMode"),String)
            End Get
            Set
                Me("DefaultScaleMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2011_localhost_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2011_localhost_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.updates.example/download/spc/spcupdatesvc/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2011_com_spc_nrrdr_www_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2011_com_spc_nrrdr_www_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2012_localhost_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2012_localhost_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.updates.example/download/spc/spcupdatesvc/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2012_com_spc_nrrdr_www_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2012_com_spc_nrrdr_www_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2013_localhost_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2013_localhost_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.updates.example/download/spc/spcupdatesvc/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property SPC2013_com_spc_nrrdr_www_SPCUpdSvc() As String
            Get
                Return CType(Me("SPC2013_com_spc_nrrdr_www_SPCUpdSvc"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.updates.example/download/spc/spcupdatesvc/SPCUpdSvc.asmx")>  _
        Public ReadOnly Property CCT2013_com_spc_nrrdr_www_SPCUpdSvc() As String
            Get
                Return CType(Me("CCT2013_com_spc_nrrdr_www_SPCUpdSvc"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.CCT2013.My.MySettings
            Get
                Return Global.CCT2013.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
