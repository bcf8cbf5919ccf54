Option Strict On
Option Explicit On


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
		
		<Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("http://172.16.16.75/support/Service1.asmx")>  _
		Public ReadOnly Property WeChat_cn_com_sogservice_www_Service1() As String
			Get
				Return CType(Me("WeChat_cn_com_sogservice_www_Service1"),String)
			End Get
		End Property
		
		<Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("http://172.16.16.75/app/wsrecord/WSChangePWD.asmx")>  _
		Public ReadOnly Property WeChat_ChangePWD_WSChangePWD() As String
			Get
				Return CType(Me("WeChat_ChangePWD_WSChangePWD"),String)
			End Get
		End Property
		
		<Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("http://172.16.16.75/WELRITRAAdmin/ws/ws_center_info_from_sogadmin.asmx")>  _
		Public ReadOnly Property WeChat_ehr_ws_wechat() As String
			Get
				Return CType(Me("WeChat_ehr_ws_wechat"),String)
			End Get
		End Property
		
		<Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("http://172.16.16.75/prs/ws/partner_data.asmx")>  _
		Public ReadOnly Property WeChat_prs_partner_data() As String
			Get
				Return CType(Me("WeChat_prs_partner_data"),String)
			End Get
		End Property
		
		<Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("http://192.168.10.224/iPhone/ws/ws_for_wechat.asmx")>  _
		Public ReadOnly Property WeChat_ws_iPhone_for_wechat_ws_for_wechat() As String
			Get
				Return CType(Me("WeChat_ws_iPhone_for_wechat_ws_for_wechat"),String)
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
		Friend ReadOnly Property Settings() As Global.WeChat.ws_iPhone_for_wechat.My.MySettings
			Get
				Return Global.WeChat.ws_iPhone_for_wechat.My.MySettings.Default
			End Get
		End Property
	End Module
End Namespace
