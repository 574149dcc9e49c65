Imports Xunit

''' <summary>
''' The gateway adapters, found as the task finds them: by Name among Services.
''' </summary>
Public Class AdapterTests

    ''' <summary>
    ''' Single throws unless exactly one adapter has this Name. The password mixes &amp;, +, space
    ''' and # so that every test shows the encoding: "se&amp;cr+t #1" becomes se%26cr%2bt+%231, with
    ''' &amp; as %26, + as %2b, space as + and # as %23.
    ''' </summary>
    Private Shared Function Adapter(ByVal name As String) As IService
        Dim service = New Services().IServices.Single(Function(s) s.Name = name)
        service.Username = "me"
        service.Password = "se&cr+t #1"
        service.Recipient = "+49170123"
        service.Sender = "My Shop"
        service.Type = "V2"
        service.Text = "Hi there"
        service.Delay = "2026-12-24"
        Return service
    End Function

    <Fact>
    Public Sub ServicesListsEveryAdapterByName()
        ' Ordinal order puts "SMS Kaufen" before "SMS4", because a space (0x20) sorts below '4'
        ' (0x34).
        Assert.Equal({"Clickatell", "OpenIT", "SMS Kaufen", "SMS4", "SMS77", "SMSOut", "TeamMessage"},
                     New Services().Names.Cast(Of String).OrderBy(Function(n) n, StringComparer.Ordinal))
    End Sub

    ''' <summary>
    ''' The listener replies with the URL it was asked for, so Send's return equals the request. The
    ''' second assert proves there was exactly one request. The SMS4 row carries only four
    ''' parameters, with no sender, type or delay.
    ''' </summary>
    <Theory>
    <InlineData("Clickatell", "http://api.clickatell.com/http/sendmsg?user=me&password=se%26cr%2bt+%231&from=My+Shop&to=%2b49170123&type=V2&text=Hi+there&deliv_time=2026-12-24")>
    <InlineData("OpenIT", "http://sms.openit.de/put.php?user=me&pass=se%26cr%2bt+%231&orig=My+Shop&dest=%2b49170123&type=V2&data=Hi+there&start_date=2026-12-24")>
    <InlineData("SMS4", "http://www.sms4.de/cgi-bin/sms_out.pl?user=me&pwd=se%26cr%2bt+%231&handynr=%2b49170123&text=Hi+there")>
    <InlineData("SMS77", "http://gateway.sms77.de/?u=me&p=se%26cr%2bt+%231&from=My+Shop&to=%2b49170123&type=V2&text=Hi+there&delay=2026-12-24")>
    <InlineData("TeamMessage", "http://www.teammessage.de/mbr/sendtmsg.php?tm=me&fm=se%26cr%2bt+%231&fsms=My+Shop&tsms=%2b49170123&SMSType=V2&msg=Hi+there&date=2026-12-24")>
    <InlineData("SMSOut", "http://www.smsout.de/client/sendsms.php?Username=me&Password=se%26cr%2bt+%231&AltDisplayText=My+Shop&SMSTo=%2b49170123&SMSType=V2&SMSText=Hi+there&SendDateTime=2026-12-24")>
    <InlineData("SMS Kaufen", "http://www.smskaufen.com/sms/gateway/sms.php?id=me&pw=se%26cr%2bt+%231&absender=My+Shop&empfaenger=%2b49170123&type=V2&text=Hi+there&termin=2026-12-24")>
    Public Sub SendAsksTheGatewayUnderTheAdaptersOwnNamesAndReturnsItsReply(ByVal name As String, ByVal request As String)
        Using gateway As New GatewayListener
            Assert.Equal(request, Adapter(name).Send())
            Assert.Equal({request}, gateway.Requests)
        End Using
    End Sub

    ''' <summary>
    ''' Where asks is False, Info returns the URL it built, with the scheme in capitals, and no
    ''' request reaches the listener. Where asks is True, exactly one request is made and its URL
    ''' comes back. The SMSOut row matches _SMSOut.Info: credentials plus GetAccountData=1.
    ''' </summary>
    <Theory>
    <InlineData("Clickatell", "HTTP://api.clickatell.com/http/sendmsg?user=me&password=se%26cr%2bt+%231&from=My+Shop&to=%2b49170123&type=V2&text=Hi+there&deliv_time=2026-12-24", False)>
    <InlineData("SMS4", "HTTP://www.sms4.de/cgi-bin/sms_out.pl?user=me&pwd=se%26cr%2bt+%231&handynr=%2b49170123&text=Hi+there", False)>
    <InlineData("SMS77", "HTTP://gateway.sms77.de/?u=me&p=se%26cr%2bt+%231&from=My+Shop&to=%2b49170123&type=V2&text=Hi+there&delay=2026-12-24", False)>
    <InlineData("SMS Kaufen", "HTTP://www.smskaufen.com/sms/gateway/sms.php?id=me&pw=se%26cr%2bt+%231&absender=My+Shop&empfaenger=%2b49170123&type=V2&text=Hi+there&termin=2026-12-24", False)>
    <InlineData("OpenIT", "http://sms.openit.de/put.php?user=me&pass=se%26cr%2bt+%231&orig=My+Shop&dest=%2b49170123&type=V2&data=Hi+there&start_date=2026-12-24&debug=1", True)>
    <InlineData("TeamMessage", "http://www.teammessage.de/mbr/sendtmsg.php?tm=me&fm=se%26cr%2bt+%231", True)>
    <InlineData("SMSOut", "http://www.smsout.de/client/sendsms.php?Username=me&Password=se%26cr%2bt+%231&GetAccountData=1", True)>
    Public Sub InfoGivesTheRequestsUrlOrAsksTheGateway(ByVal name As String, ByVal info As String, ByVal asks As Boolean)
        Using gateway As New GatewayListener
            Assert.Equal(info, Adapter(name).Info())
            Assert.Equal(asks, gateway.Requests.Count = 1)
        End Using
    End Sub

    ''' <summary>
    ''' No listener is needed, because SMS4's Info does not contact the gateway (see the row above).
    ''' The empty Username leaves out user=. Row 0 of the additional table, kdnr, is appended last
    ''' as kdnr=42. The ü is sent as its UTF-8 bytes, %c3%bc. HTTPS switches the scheme.
    ''' </summary>
    <Fact>
    Public Sub RequestLeavesOutEmptyFieldsEncodesTheTextAndAppendsTheProviderParameters()
        Dim service = Adapter("SMS4")
        Dim parameters = service.AdditionalParameter
        parameters.Rows(0)("Value") = "42"
        service.Parameter = Services.SerializeObject(parameters)
        service.Username = ""
        service.Text = "a b&c=ü"
        service.HTTPS = True
        Assert.Equal("HTTPS://www.sms4.de/cgi-bin/sms_out.pl?pwd=se%26cr%2bt+%231&handynr=%2b49170123&text=a+b%26c%3d%c3%bc&kdnr=42", service.Info())
    End Sub

    <Fact>
    Public Sub AGatewayThatCannotBeReachedGivesNothing()
        ' The proxy is left pointing at a listener that has stopped, so no gateway answers.
        Using gateway As New GatewayListener
        End Using
        ' An unreachable gateway makes Send return Nothing rather than throw.
        Assert.Null(Adapter("SMS77").Send())
    End Sub
End Class
