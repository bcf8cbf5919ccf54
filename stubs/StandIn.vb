' Stand-in for the ws_for_wechat SOAP service (http://tempuri.org/), which can't be had here.
' It listens on localhost only and answers the four operations of src/Reference.vb over SOAP 1.1,
' document/literal, wrapped. The tables come from centers.txt beside this file; each registration
' is appended as one line to registrations.txt there.
' Usage: WsForWechatStandIn.exe [port, default 8090]
Module StandIn
	Const Soap As String = "http://schemas.xmlsoap.org/soap/envelope/"
	Const Tempuri As String = "http://tempuri.org/"
	ReadOnly Folder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", ".."))
	ReadOnly Centers As New DataTable("Table")

	Sub Main(args() As String)
		Dim port As String = If(args.Length > 0, args(0), "8090")
		Dim lines() As String = File.ReadAllLines(Path.Combine(Folder, "centers.txt"))
		For Each column As String In lines(0).Split(ControlChars.Tab)
			Centers.Columns.Add(column)
		Next
		For Each line As String In lines.Skip(1).Where(Function(l) l.Trim() <> "")
			Centers.Rows.Add(line.Split(ControlChars.Tab))
		Next
		Dim listener As New HttpListener()
		listener.Prefixes.Add("http://localhost:" & port & "/")
		listener.Start()
		Console.WriteLine("ws_for_wechat stand-in listening on http://localhost:" & port & "/iPhone/ws/ws_for_wechat.asmx")
		Do
			Dim context As HttpListenerContext = listener.GetContext()
			Threading.ThreadPool.QueueUserWorkItem(Sub()
				Try
					Answer(context)
				Catch ex As Exception
					Console.WriteLine("Answer not sent: " & ex.Message)
				End Try
			End Sub)
		Loop
	End Sub

	Sub Answer(context As HttpListenerContext)
		Try
			Dim request As New XmlDocument()
			request.Load(context.Request.InputStream)
			Dim names As New XmlNamespaceManager(request.NameTable)
			names.AddNamespace("s", Soap)
			names.AddNamespace("t", Tempuri)
			Dim operation As XmlElement = CType(request.SelectSingleNode("/s:Envelope/s:Body/t:*", names), XmlElement)
			Dim province As String = operation.SelectSingleNode("t:ce_province", names)?.InnerText
			Dim city As String = operation.SelectSingleNode("t:ce_city", names)?.InnerText
			Dim result As Object
			Select Case operation.LocalName
				Case "Get_Province_Info"
					result = New DataView(Centers).ToTable("Table", True, "ce_province")
				Case "Get_City_Info_ByProvince"
					result = Matching("ce_province = " & Quoted(province)).ToTable("Table", True, "ce_city")
				Case "Get_Center_Info_ByProvinceCity"
					result = Matching("ce_province = " & Quoted(province) & " AND ce_city = " & Quoted(city)).ToTable("Table")
				Case "Insert_Cust_Register_detail"
					result = Register(operation.SelectNodes("t:dir_para/t:DictionaryEntry", names))
				Case Else
					Throw New InvalidOperationException("Unknown operation " & operation.LocalName)
			End Select
			Reply(context, 200, Sub(w)
				w.WriteStartElement(operation.LocalName & "Response", Tempuri)
				w.WriteStartElement(operation.LocalName & "Result", Tempuri)
				If TypeOf result Is DataTable Then
					Dim data As New DataSet("NewDataSet")
					data.Tables.Add(CType(result, DataTable))
					data.WriteXmlSchema(w)
					data.WriteXml(w, XmlWriteMode.DiffGram)
				Else
					w.WriteString(XmlConvert.ToString(CBool(result)))
				End If
				w.WriteEndElement()
				w.WriteEndElement()
			End Sub)
		Catch ex As Exception
			Console.WriteLine(ex.Message)
			Reply(context, 500, Sub(w)
				w.WriteStartElement("soap", "Fault", Soap)
				w.WriteElementString("faultcode", "soap:Server")
				w.WriteElementString("faultstring", ex.Message)
				w.WriteEndElement()
			End Sub)
		End Try
	End Sub

	Function Matching(filter As String) As DataView
		Return New DataView(Centers, filter, "", DataViewRowState.CurrentRows)
	End Function

	Function Quoted(value As String) As String
		Return "'" & (value & "").Replace("'", "''") & "'"
	End Function

	Function Register(entries As XmlNodeList) As Boolean
		Dim pairs As New List(Of String)
		For Each entry As XmlElement In entries
			pairs.Add(entry("Key", Tempuri)?.InnerText & "=" & entry("Value", Tempuri)?.InnerText)
		Next
		SyncLock Centers
			File.AppendAllText(Path.Combine(Folder, "registrations.txt"), String.Join(ControlChars.Tab, pairs) & Environment.NewLine)
		End SyncLock
		Console.WriteLine("registered: " & String.Join(", ", pairs))
		Return True
	End Function

	Sub Reply(context As HttpListenerContext, status As Integer, body As Action(Of XmlWriter))
		context.Response.StatusCode = status
		context.Response.ContentType = "text/xml; charset=utf-8"
		Using w As XmlWriter = XmlWriter.Create(context.Response.OutputStream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
			w.WriteStartElement("soap", "Envelope", Soap)
			w.WriteStartElement("soap", "Body", Soap)
			body(w)
			w.WriteEndElement()
			w.WriteEndElement()
		End Using
		context.Response.Close()
	End Sub
End Module
