' Declares four delegate types with one shape: a sender typed Object plus an argument object
' specific to one operation, so the second parameter's type decides which completed result a
' handler receives.
Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.6.81.0")>
Public Delegate Sub Insert_Cust_Register_detailCompletedEventHandler(ByVal sender As Object, ByVal e As Insert_Cust_Register_detailCompletedEventArgs)

''' <summary>
''' Because sender is typed Object, a handler that needs the raising object must cast it first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.6.81.0")>
Public Delegate Sub Get_City_Info_ByProvinceCompletedEventHandler(ByVal sender As Object, ByVal e As Get_City_Info_ByProvinceCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.6.81.0")>
Public Delegate Sub Get_Province_InfoCompletedEventHandler(ByVal sender As Object, ByVal e As Get_Province_InfoCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCode("System.Web.Services", "4.6.81.0")>
Public Delegate Sub Get_Center_Info_ByProvinceCityCompletedEventHandler(ByVal sender As Object, ByVal e As Get_Center_Info_ByProvinceCityCompletedEventArgs)
