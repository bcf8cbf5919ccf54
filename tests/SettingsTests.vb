' Job 6: the service address comes from the caller's config, and default credentials follow it.
Public Class SettingsTests
	<Fact>
	Public Sub UrlFromConfigAndCredentialsFollowIt()
		Dim client As New ws_for_wechat()
		Assert.Equal("http://localhost:8090/iPhone/ws/ws_for_wechat.asmx", client.Url)
		Assert.True(client.UseDefaultCredentials)
		client.Url = "http://example.invalid:8090/iPhone/ws/ws_for_wechat.asmx"
		Assert.False(client.UseDefaultCredentials)

		Dim chosen As New ws_for_wechat()
		chosen.UseDefaultCredentials = True
		chosen.Url = "http://example.invalid/iPhone/ws/ws_for_wechat.asmx"
		Assert.True(chosen.UseDefaultCredentials)
	End Sub
End Class
