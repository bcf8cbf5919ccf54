' Example: lists the provinces, the cities of a province and the centers of a city, then sends
' one registration. Usage: Example.exe province city [key=value ...]

Module Program
	Sub Main(args() As String)
		Dim client As New ws_for_wechat()
		Console.WriteLine("Service: " & client.Url)
		Print("Provinces", client.Get_Province_Info())
		If args.Length > 0 Then Print("Cities of " & args(0), client.Get_City_Info_ByProvince(args(0)))
		If args.Length > 1 Then Print("Centers of " & args(0) & ", " & args(1), client.Get_Center_Info_ByProvinceCity(args(0), args(1)))
		If args.Length > 2 Then
			Dim pairs = args.Skip(2).Select(Function(a) New WeChat.ws_iPhone_for_wechat.DictionaryEntry With {.Key = a.Split("="c)(0), .Value = a.Substring(a.IndexOf("="c) + 1)}).ToArray()
			Console.WriteLine("Registration answered: " & client.Insert_Cust_Register_detail(pairs))
		End If
	End Sub

	Sub Print(title As String, data As DataSet)
		Console.WriteLine(title & ":")
		For Each row As DataRow In data.Tables(0).Rows
			Console.WriteLine("  " & String.Join(" | ", row.ItemArray))
		Next
	End Sub
End Module
