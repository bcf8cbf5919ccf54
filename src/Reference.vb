' Wraps a SOAP web service so that each of four remote operations can be called in two ways: a
' blocking call that waits for the reply, or a call that returns at once and later raises a
' completion event. Each blocking method passes its arguments to Invoke and casts the first
' element of the reply array to its result type. Each Async method creates a callback once, hands
' it to InvokeAsync, and that callback wraps the outcome in an operation-specific event-args
' object raised through a public event. The constructor reads the address from application
' settings. The Url and UseDefaultCredentials properties share a private flag, so that default
' credentials turned on automatically for a localhost address are dropped when the address moves
' elsewhere.
Option Strict Off
Option Explicit On



''' <summary>
''' XmlInclude of the entry array type lets an array of key/value pairs be serialized wherever
''' the service's message expects a general object.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ws_for_wechatSoap", [Namespace]:="http://tempuri.org/"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DictionaryEntry()))>  _
Public Class ws_for_wechat
	Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
	
	''' <summary>
	''' One completion callback per operation, left empty until the first asynchronous call of
	''' that operation creates it and then reused for later calls.
	''' </summary>
	Private Get_Province_InfoOperationCompleted As System.Threading.SendOrPostCallback
	
	Private Get_City_Info_ByProvinceOperationCompleted As System.Threading.SendOrPostCallback
	
	Private Get_Center_Info_ByProvinceCityOperationCompleted As System.Threading.SendOrPostCallback
	
	Private Insert_Cust_Register_detailOperationCompleted As System.Threading.SendOrPostCallback
	
	''' <summary>
	''' True once a caller has chosen the credentials setting, which stops the Url setter from
	''' changing it; False only while the constructor's automatic localhost choice is still in
	''' force.
	''' </summary>
	Private useDefaultCredentialsSetExplicitly As Boolean
	
	'''<remarks/>
	Public Sub New()
		MyBase.New
		' This assignment goes through the shadowed Url setter below, not straight to the base
		' property.
		Me.Url = Global.WeChat.ws_iPhone_for_wechat.My.MySettings.Default.WeChat_ws_iPhone_for_wechat_ws_for_wechat
		If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
			Me.UseDefaultCredentials = true
			' Must follow the line above, because the shadowed UseDefaultCredentials setter
			' marks the flag True; resetting it records that this choice was automatic, so a
			' later move to a non-local Url may undo it.
			Me.useDefaultCredentialsSetExplicitly = false
		Else
			Me.useDefaultCredentialsSetExplicitly = true
		End If
	End Sub
	
	Public Shadows Property Url() As String
		Get
			Return MyBase.Url
		End Get
		Set
			If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
						AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
						AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
				' Written through MyBase so the explicit-choice flag stays False.
				MyBase.UseDefaultCredentials = false
			End If
			MyBase.Url = value
		End Set
	End Property
	
	Public Shadows Property UseDefaultCredentials() As Boolean
		Get
			Return MyBase.UseDefaultCredentials
		End Get
		Set
			MyBase.UseDefaultCredentials = value
			' Any assignment, even False, counts as a caller's choice, so later Url changes
			' leave the credentials alone.
			Me.useDefaultCredentialsSetExplicitly = true
		End Set
	End Property
	
	'''<remarks/>
	Public Event Get_Province_InfoCompleted As Get_Province_InfoCompletedEventHandler
	
	'''<remarks/>
	Public Event Get_City_Info_ByProvinceCompleted As Get_City_Info_ByProvinceCompletedEventHandler
	
	'''<remarks/>
	Public Event Get_Center_Info_ByProvinceCityCompleted As Get_Center_Info_ByProvinceCityCompletedEventHandler
	
	'''<remarks/>
	Public Event Insert_Cust_Register_detailCompleted As Insert_Cust_Register_detailCompletedEventHandler
	
	'''<remarks/>
	<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Get_Province_Info", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
	Public Function Get_Province_Info() As System.Data.DataSet
		' New Object(-1) {} is an empty argument array, because this operation takes no
		' parameters.
		Dim results() As Object = Me.Invoke("Get_Province_Info", New Object(-1) {})
		' The reply array holds the return value at index 0.
		Return CType(results(0),System.Data.DataSet)
	End Function
	
	'''<remarks/>
	Public Overloads Sub Get_Province_InfoAsync()
		Me.Get_Province_InfoAsync(Nothing)
	End Sub
	
	'''<remarks/>
	Public Overloads Sub Get_Province_InfoAsync(ByVal userState As Object)
		' Creating the callback only once means repeated asynchronous calls do not allocate a
		' new delegate each time.
		If (Me.Get_Province_InfoOperationCompleted Is Nothing) Then
			Me.Get_Province_InfoOperationCompleted = AddressOf Me.OnGet_Province_InfoOperationCompleted
		End If
		Me.InvokeAsync("Get_Province_Info", New Object(-1) {}, Me.Get_Province_InfoOperationCompleted, userState)
	End Sub
	
	Private Sub OnGet_Province_InfoOperationCompleted(ByVal arg As Object)
		' Get_Province_InfoCompletedEvent is the delegate field behind the event; when no
		' handler is attached, the result is dropped without building event args.
		If (Not (Me.Get_Province_InfoCompletedEvent) Is Nothing) Then
			Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
			RaiseEvent Get_Province_InfoCompleted(Me, New Get_Province_InfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
		End If
	End Sub
	
	'''<remarks/>
	<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Get_City_Info_ByProvince", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
	Public Function Get_City_Info_ByProvince(ByVal ce_province As String) As System.Data.DataSet
		' The province string is sent as the operation's single parameter, in the order the
		' service declares.
		Dim results() As Object = Me.Invoke("Get_City_Info_ByProvince", New Object() {ce_province})
		Return CType(results(0),System.Data.DataSet)
	End Function
	
	'''<remarks/>
	Public Overloads Sub Get_City_Info_ByProvinceAsync(ByVal ce_province As String)
		Me.Get_City_Info_ByProvinceAsync(ce_province, Nothing)
	End Sub
	
	'''<remarks/>
	Public Overloads Sub Get_City_Info_ByProvinceAsync(ByVal ce_province As String, ByVal userState As Object)
		If (Me.Get_City_Info_ByProvinceOperationCompleted Is Nothing) Then
			Me.Get_City_Info_ByProvinceOperationCompleted = AddressOf Me.OnGet_City_Info_ByProvinceOperationCompleted
		End If
		Me.InvokeAsync("Get_City_Info_ByProvince", New Object() {ce_province}, Me.Get_City_Info_ByProvinceOperationCompleted, userState)
	End Sub
	
	Private Sub OnGet_City_Info_ByProvinceOperationCompleted(ByVal arg As Object)
		If (Not (Me.Get_City_Info_ByProvinceCompletedEvent) Is Nothing) Then
			Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
			RaiseEvent Get_City_Info_ByProvinceCompleted(Me, New Get_City_Info_ByProvinceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
		End If
	End Sub
	
	'''<remarks/>
	<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Get_Center_Info_ByProvinceCity", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
	Public Function Get_Center_Info_ByProvinceCity(ByVal ce_province As String, ByVal ce_city As String) As System.Data.DataSet
		' Argument order must match the service's parameter order: province first, then city.
		Dim results() As Object = Me.Invoke("Get_Center_Info_ByProvinceCity", New Object() {ce_province, ce_city})
		Return CType(results(0),System.Data.DataSet)
	End Function
	
	'''<remarks/>
	Public Overloads Sub Get_Center_Info_ByProvinceCityAsync(ByVal ce_province As String, ByVal ce_city As String)
		Me.Get_Center_Info_ByProvinceCityAsync(ce_province, ce_city, Nothing)
	End Sub
	
	'''<remarks/>
	Public Overloads Sub Get_Center_Info_ByProvinceCityAsync(ByVal ce_province As String, ByVal ce_city As String, ByVal userState As Object)
		If (Me.Get_Center_Info_ByProvinceCityOperationCompleted Is Nothing) Then
			Me.Get_Center_Info_ByProvinceCityOperationCompleted = AddressOf Me.OnGet_Center_Info_ByProvinceCityOperationCompleted
		End If
		' The userState passed here comes back in the completion event and is the key that
		' CancelAsync uses to find this call.
		Me.InvokeAsync("Get_Center_Info_ByProvinceCity", New Object() {ce_province, ce_city}, Me.Get_Center_Info_ByProvinceCityOperationCompleted, userState)
	End Sub
	
	Private Sub OnGet_Center_Info_ByProvinceCityOperationCompleted(ByVal arg As Object)
		If (Not (Me.Get_Center_Info_ByProvinceCityCompletedEvent) Is Nothing) Then
			Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
			RaiseEvent Get_Center_Info_ByProvinceCityCompleted(Me, New Get_Center_Info_ByProvinceCityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
		End If
	End Sub
	
	'''<remarks/>
	<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Insert_Cust_Register_detail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
	Public Function Insert_Cust_Register_detail(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal dir_para() As DictionaryEntry) As Boolean
		' The whole entry array is sent as one parameter; each DictionaryEntry becomes one
		' item of the wrapped array in the request.
		Dim results() As Object = Me.Invoke("Insert_Cust_Register_detail", New Object() {dir_para})
		' A Boolean reply from the service is returned as is; any failure raised by Invoke
		' reaches the caller as an exception instead of a False result.
		Return CType(results(0),Boolean)
	End Function
	
	'''<remarks/>
	Public Overloads Sub Insert_Cust_Register_detailAsync(ByVal dir_para() As DictionaryEntry)
		Me.Insert_Cust_Register_detailAsync(dir_para, Nothing)
	End Sub
	
	'''<remarks/>
	Public Overloads Sub Insert_Cust_Register_detailAsync(ByVal dir_para() As DictionaryEntry, ByVal userState As Object)
		If (Me.Insert_Cust_Register_detailOperationCompleted Is Nothing) Then
			Me.Insert_Cust_Register_detailOperationCompleted = AddressOf Me.OnInsert_Cust_Register_detailOperationCompleted
		End If
		Me.InvokeAsync("Insert_Cust_Register_detail", New Object() {dir_para}, Me.Insert_Cust_Register_detailOperationCompleted, userState)
	End Sub
	
	Private Sub OnInsert_Cust_Register_detailOperationCompleted(ByVal arg As Object)
		If (Not (Me.Insert_Cust_Register_detailCompletedEvent) Is Nothing) Then
			Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
			RaiseEvent Insert_Cust_Register_detailCompleted(Me, New Insert_Cust_Register_detailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
		End If
	End Sub
	
	'''<remarks/>
	Public Shadows Sub CancelAsync(ByVal userState As Object)
		' Lets callers cancel a pending asynchronous call by the same userState object they
		' passed to it; the completion event then reports Cancelled.
		MyBase.CancelAsync(userState)
	End Sub
	
	Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
		If ((url Is Nothing)  _
					OrElse (url Is String.Empty)) Then
			' Nothing or an empty address counts as not local, so the Url setter can run
			' before any address has been set.
			Return false
		End If
		' A relative or malformed address makes this constructor throw UriFormatException,
		' which propagates out of the Url setter or the constructor.
		Dim wsUri As System.Uri = New System.Uri(url)
		If ((wsUri.Port >= 1024)  _
					AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
			Return true
		End If
		Return false
	End Function
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.81.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
Public Class DictionaryEntry
	
	''' <summary>
	''' Key and value are typed as Object, so the serializer writes each one with its runtime
	''' type; the sender decides what types the registration fields carry.
	''' </summary>
	Private keyField As Object
	
	Private valueField As Object
	
	'''<remarks/>
	Public Property Key() As Object
		Get
			Return Me.keyField
		End Get
		Set
			Me.keyField = value
		End Set
	End Property
	
	'''<remarks/>
	Public Property Value() As Object
		Get
			Return Me.valueField
		End Get
		Set
			Me.valueField = value
		End Set
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Get_Province_InfoCompletedEventArgs
	Inherits System.ComponentModel.AsyncCompletedEventArgs
	
	''' <summary>
	''' Holds the reply array from InvokeAsync; index 0 is read only through Result.
	''' </summary>
	Private results() As Object
	
	Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
		MyBase.New(exception, cancelled, userState)
		Me.results = results
	End Sub
	
	'''<remarks/>
	Public ReadOnly Property Result() As System.Data.DataSet
		Get
			' Throws if the call failed or was cancelled, so handlers should check Error and
			' Cancelled before reading Result.
			Me.RaiseExceptionIfNecessary
			Return CType(Me.results(0),System.Data.DataSet)
		End Get
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Get_City_Info_ByProvinceCompletedEventArgs
	Inherits System.ComponentModel.AsyncCompletedEventArgs
	
	Private results() As Object
	
	Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
		MyBase.New(exception, cancelled, userState)
		Me.results = results
	End Sub
	
	'''<remarks/>
	Public ReadOnly Property Result() As System.Data.DataSet
		Get
			Me.RaiseExceptionIfNecessary
			Return CType(Me.results(0),System.Data.DataSet)
		End Get
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Get_Center_Info_ByProvinceCityCompletedEventArgs
	Inherits System.ComponentModel.AsyncCompletedEventArgs
	
	Private results() As Object
	
	Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
		MyBase.New(exception, cancelled, userState)
		Me.results = results
	End Sub
	
	'''<remarks/>
	Public ReadOnly Property Result() As System.Data.DataSet
		Get
			Me.RaiseExceptionIfNecessary
			' Same pattern as the other event args: the DataSet is the first reply element,
			' read only after the error check above.
			Return CType(Me.results(0),System.Data.DataSet)
		End Get
	End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.81.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Insert_Cust_Register_detailCompletedEventArgs
	Inherits System.ComponentModel.AsyncCompletedEventArgs
	
	Private results() As Object
	
	Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
		MyBase.New(exception, cancelled, userState)
		Me.results = results
	End Sub
	
	'''<remarks/>
	Public ReadOnly Property Result() As Boolean
		Get
			' On a failed or cancelled call this throws before the cast, so a False result
			' always comes from the service's reply.
			Me.RaiseExceptionIfNecessary
			Return CType(Me.results(0),Boolean)
		End Get
	End Property
End Class
