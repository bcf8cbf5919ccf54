' Job 5: the Async forms raise their Completed events, through the client and the running stand-in.
Public Class AsyncTests
	''' <summary>
	''' Waits for the event-driven call for at most 10 seconds. Task.WhenAny hands back whichever
	''' task finished first, so the Same check fails the test when the Completed event never fires,
	''' instead of leaving it hanging. By the time Result is read, the task has already finished and
	''' does not block.
	''' </summary>
	Private Shared Async Function Within(Of T)(completion As Task(Of T)) As Task(Of T)
		Assert.Same(completion, Await Task.WhenAny(completion, Task.Delay(10000)))
		Return completion.Result
	End Function

	<Fact>
	Public Async Function ProvincesAsyncMatchBlockingCall() As Task
		Dim client As New ws_for_wechat()
		' The TaskCompletionSource turns the Completed event into something the test can Await:
		' the handler's SetResult completes done.Task.
		Dim done As New TaskCompletionSource(Of Get_Province_InfoCompletedEventArgs)()
		AddHandler client.Get_Province_InfoCompleted, Sub(sender, e) done.SetResult(e)
		Dim state As New Object()
		' The state object given here as userState must come back, by reference, as UserState in
		' the event args.
		client.Get_Province_InfoAsync(state)
		Dim args As Get_Province_InfoCompletedEventArgs = Await Within(done.Task)
		Assert.Same(state, args.UserState)
		' Both calls must return the same ce_province values in the same order.
		Assert.Equal(ServiceTests.Column(client.Get_Province_Info(), "ce_province"), ServiceTests.Column(args.Result, "ce_province"))
	End Function

	<Fact>
	Public Async Function RegistrationAsyncIsStored() As Task
		Dim client As New ws_for_wechat()
		Dim done As New TaskCompletionSource(Of Insert_Cust_Register_detailCompletedEventArgs)()
		AddHandler client.Insert_Cust_Register_detailCompleted, Sub(sender, e) done.SetResult(e)
		' A fresh Guid makes this run's line unique in registrations.txt, which is only ever
		' appended to, so lines left by earlier runs cannot satisfy Registered.
		Dim value As String = Guid.NewGuid().ToString()
		client.Insert_Cust_Register_detailAsync(ServiceTests.Registration(value))
		Assert.True((Await Within(done.Task)).Result)
		Assert.True(ServiceTests.Registered(value))
	End Function

	<Fact>
	Public Async Function FailedOrCancelledCallsSayso() As Task
		Dim client As New ws_for_wechat()
		Dim done As New TaskCompletionSource(Of Get_City_Info_ByProvinceCompletedEventArgs)()
		AddHandler client.Get_City_Info_ByProvinceCompleted, Sub(sender, e) done.SetResult(e)
		' The client is pointed at a port where no listener is expected, so the call fails. Error
		' is then set, and reading Result throws.
		client.Url = "http://localhost:1/iPhone/ws/ws_for_wechat.asmx"
		client.Get_City_Info_ByProvinceAsync("Jiangsu")
		Dim failed As Get_City_Info_ByProvinceCompletedEventArgs = Await Within(done.Task)
		Assert.NotNull(failed.Error)
		Assert.ThrowsAny(Of Exception)(Function() failed.Result)

		Dim other As New ws_for_wechat()
		Dim cancelled As New TaskCompletionSource(Of Get_Center_Info_ByProvinceCityCompletedEventArgs)()
		AddHandler other.Get_Center_Info_ByProvinceCityCompleted, Sub(sender, e) cancelled.SetResult(e)
		Dim state As New Object()
		other.Get_Center_Info_ByProvinceCityAsync("Guangdong", "Guangzhou", state)
		' CancelAsync finds the pending call by the same userState object. The Completed event
		' still fires, with Cancelled set to True.
		other.CancelAsync(state)
		Assert.True((Await Within(cancelled.Task)).Cancelled)
	End Function
End Class
