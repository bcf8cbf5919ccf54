' Jobs 1 to 4, through the client against the running stand-in service (stubs/).
Public Class ServiceTests
	Public Shared Function Column(data As DataSet, name As String) As String()
		' Reads one column of the first table as strings, keeping row order, so callers can
		' compare order as well as content.
		Return data.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(name))).ToArray()
	End Function

	Public Shared Function Registered(value As String) As Boolean
		Dim file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "registrations.txt")
		Return IO.File.ReadAllLines(file).Contains("name=Li" & ControlChars.Tab & "code=" & value)
	End Function

	Public Shared Function Registration(value As String) As WeChat.ws_iPhone_for_wechat.DictionaryEntry()
		Return {New WeChat.ws_iPhone_for_wechat.DictionaryEntry With {.Key = "name", .Value = "Li"}, New WeChat.ws_iPhone_for_wechat.DictionaryEntry With {.Key = "code", .Value = value}}
	End Function

	<Fact>
	Public Sub ProvincesAreListed()
		' The province list is compared in the order the service returns it, not sorted.
		Assert.Equal({"Guangdong", "Jiangsu", "Sichuan"}, Column(New ws_for_wechat().Get_Province_Info(), "ce_province"))
	End Sub

	<Fact>
	Public Sub CitiesOfOneProvinceOnly()
		Dim client As New ws_for_wechat()
		Assert.Equal({"Nanjing", "Suzhou"}, Column(client.Get_City_Info_ByProvince("Jiangsu"), "ce_city"))
		' A province with no centers gives an empty table rather than an error.
		Assert.Empty(Column(client.Get_City_Info_ByProvince("Atlantis"), "ce_city"))
	End Sub

	<Fact>
	Public Sub CentersOfOneCityOnly()
		Dim data As DataSet = New ws_for_wechat().Get_Center_Info_ByProvinceCity("Guangdong", "Guangzhou")
		' Names and addresses are checked row by row, so each center's address stays paired with
		' its name.
		Assert.Equal({"Tianhe Center", "Haizhu Center"}, Column(data, "ce_name"))
		Assert.Equal({"88 Tianhe Road", "12 Binjiang Road"}, Column(data, "ce_address"))
	End Sub

	<Fact>
	Public Sub RegistrationIsStored()
		Dim value As String = Guid.NewGuid().ToString()
		Assert.True(New ws_for_wechat().Insert_Cust_Register_detail(Registration(value)))
		Assert.True(Registered(value))
	End Sub
End Class
