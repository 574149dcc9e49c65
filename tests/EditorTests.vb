Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.SqlServer.Dts.Runtime
Imports Microsoft.SqlServer.Dts.Runtime.Design
Imports Xunit

''' <summary>
''' The editor as the SSIS designer opens it: SMSTaskUI.Initialize on a TaskHost, then GetView,
''' driven through the form's controls.
''' </summary>
Public Class EditorTests
    Implements IServiceProvider, IDtsConnectionService

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts from a fresh SMSTask. Within
    ''' one test, reopening the editor reuses this host, which lets it see what OK saved.
    ''' </summary>
    Private ReadOnly taskHost As New TaskHost With {.InnerObject = New SMSTask, .Name = "Task 'Send SMS'"}

    ''' <summary>
    ''' Returns Me for any service type, so the editor's IDtsConnectionService gives an empty
    ''' Connections.
    ''' </summary>
    Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
        Return Me
    End Function

    Public Function GetConnections() As Connections Implements IDtsConnectionService.GetConnections
        Return New Connections
    End Function

    ''' <summary>
    ''' Show, unlike ShowDialog, returns at once, so the test can drive the controls while the form
    ''' is open.
    ''' </summary>
    Private Function Open() As Form
        Dim ui As New SMSTaskUI
        ui.Initialize(taskHost, Me)
        Dim form = CType(ui.GetView(), Form)
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Passing True makes Find search nested containers too. Single throws if the name matches no
    ''' control or more than one.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' When no item equals service, IndexOf gives -1, and setting SelectedIndex to -1 clears the
    ''' selection instead of throwing.
    ''' </summary>
    Private Shared Sub Choose(ByVal form As Form, ByVal service As String)
        Dim services = Find(Of ComboBox)(form, "cbServices")
        services.SelectedIndex = services.Items.IndexOf(service)
    End Sub

    ''' <summary>
    ''' Clicks the button and gives the text of the message box that it opens (Mono's own form), closing it.
    ''' </summary>
    Private Shared Function Message(ByVal form As Form, ByVal button As String) As String
        ' Stays Nothing when the click opens no message box.
        Dim shown As String = Nothing
        ' PerformClick blocks inside the modal box's message loop, and this timer still ticks
        ' there on the UI thread. Each tick reads the text through reflection and closes every
        ' open form other than the editor, which lets PerformClick return.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList()
                                           shown = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            Find(Of Button)(form, button).PerformClick()
        End Using
        Return shown
    End Function

    ''' <summary>
    ''' Reads through DtsProperty, so Name comes from the TaskHost and every other name from the
    ''' SMSTask.
    ''' </summary>
    Private Function Saved(ByVal name As String) As Object
        Return taskHost.Properties(name).GetValue(taskHost)
    End Function

    <Fact>
    Public Sub ANewTaskOpensWithAServiceAndItsTypes()
        Using form = Open()
            Dim service = CStr(Find(Of ComboBox)(form, "cbServices").SelectedValue)
            Dim types = Find(Of ComboBox)(form, "cbSMSType")
            ' One combo item for each row of the chosen service's Types table, with the first item
            ' preselected.
            Assert.Equal(New Services().IServices.Single(Function(s) s.Name = service).Types.Get.Rows.Count, types.Items.Count)
            Assert.Equal(0, types.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub OKSavesEveryFieldCancelNothingAndReopeningBringsThemBack()
        Using form = Open()
            Choose(form, "SMS4")
            Find(Of TextBox)(form, "txtUsername").Text = "me"
            Find(Of TextBox)(form, "txtPassword").Text = "secret"
            Find(Of TextBox)(form, "txtRufnummer").Text = "0170123"
            Find(Of TextBox)(form, "txtDate").Text = "2026-12-24"
            Find(Of TextBox)(form, "txtSMSText").Text = "Hi there"
            Find(Of CheckBox)(form, "cbHTTPS").Checked = True
            Dim grid = Find(Of DataGridView)(form, "dgProviderParameter")
            ' IsNewRow drops the grid's blank entry row, leaving SMS4's four extra parameter names
            ' in order.
            Assert.Equal({"kdnr", "tarif", "kodierung", "replyto"}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("Name").Value))
            grid.Rows(0).Cells("Value").Value = "42"
            Find(Of Button)(form, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
        Assert.Equal({"SMS4", "me", "secret", "0170123", "2026-12-24", "Hi there", ""},
                     {"ServiceName", "Username", "Password", "Recipient", "Delay", "Text", "Type"}.Select(AddressOf Saved))
        Assert.True(CBool(Saved("HTTPS")))
        ' Parameter is saved as a serialized DataTable, so it is read back through
        ' DeserializeObject.
        Dim parameters = CType(Services.DeserializeObject(CStr(Saved("Parameter"))), DataTable)
        Assert.Equal("42", parameters.Rows(0)("Value"))

        ' Keeps the serialized string so the test can prove that Cancel leaves it untouched.
        Dim savedParameter = Saved("Parameter")
        Using form = Open()
            Assert.Equal("SMS4", Find(Of ComboBox)(form, "cbServices").SelectedValue)
            Assert.Equal("me", Find(Of TextBox)(form, "txtUsername").Text)
            Assert.Equal("Hi there", Find(Of TextBox)(form, "txtSMSText").Text)
            Assert.True(Find(Of CheckBox)(form, "cbHTTPS").Checked)
            Assert.Equal("42", Find(Of DataGridView)(form, "dgProviderParameter").Rows(0).Cells("Value").Value)

            ' Both a different service and a changed username are thrown away by Cancel.
            Choose(form, "SMS77")
            Find(Of TextBox)(form, "txtUsername").Text = "other"
            Find(Of Button)(form, "btnCancel").PerformClick()
            Assert.Equal(DialogResult.Cancel, form.DialogResult)
        End Using
        Assert.Equal("SMS4", Saved("ServiceName"))
        Assert.Equal("me", Saved("Username"))
        Assert.Equal(savedParameter, Saved("Parameter"))
    End Sub

    <Fact>
    Public Sub ChoosingAServiceShowsItsTypesNameAndAddress()
        Using form = Open()
            Choose(form, "SMSOut")
            ' The four rows are V1 to V4 from _SMSOut.Types.
            Assert.Equal(4, Find(Of ComboBox)(form, "cbSMSType").Items.Count)
            Assert.Equal("SMSOut", Find(Of Label)(form, "lblServiceName").Text)
            ' The link shows the service's ServiceURL, here _SMSOut's strServiceURL.
            Assert.Equal("http://www.smsout.de", Find(Of LinkLabel)(form, "linkServiceURL").Text)
            Choose(form, "SMS77")
            Assert.Equal("http://www.sms77.de", Find(Of LinkLabel)(form, "linkServiceURL").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheTypeSetsTheSenderBoxAndTheCharactersLeft()
        Using form = Open()
            Choose(form, "SMSOut")
            Dim types = Find(Of ComboBox)(form, "cbSMSType")
            Dim sender = Find(Of TextBox)(form, "txtAltDisplayText")
            Dim text = Find(Of TextBox)(form, "txtSMSText")
            Dim left = Find(Of TextBox)(form, "txtLength")
            ' V1 allows 160 characters and has no sender flag, so the sender box is disabled. 170
            ' characters leave 160 − 170 = −10, shown in red.
            types.SelectedValue = "V1"
            Assert.False(sender.Enabled)
            text.Text = New String("x"c, 170)
            Assert.Equal("-10", left.Text)
            Assert.Equal(Color.Red, left.BackColor)
            ' V4 sets the sender flag and allows 1560 characters, so 1560 − 170 = 1390 remain,
            ' shown in light gray.
            types.SelectedValue = "V4"
            Assert.True(sender.Enabled)
            Assert.Equal("1390", left.Text)
            Assert.Equal(Color.LightGray, left.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub TestSendsNowThroughTheChosenServiceAndShowsTheReply()
        Using gateway As New GatewayListener, form = Open()
            Choose(form, "SMS77")
            Find(Of TextBox)(form, "txtRufnummer").Text = "0170123"
            Find(Of TextBox)(form, "txtSMSText").Text = "Hi"
            ' The test sets only the recipient and the text. Empty fields are left out, and
            ' type=basicplus is the type the editor itself selected.
            Dim reply = "http://gateway.sms77.de/?to=0170123&type=basicplus&text=Hi"
            Assert.Equal(reply, Message(form, "btnTest"))
            Assert.Equal({reply}, gateway.Requests)
        End Using
    End Sub

    <Fact>
    Public Sub InfoShowsTheChosenServicesInfo()
        Using gateway As New GatewayListener, form = Open()
            Choose(form, "SMS4")
            Find(Of TextBox)(form, "txtRufnummer").Text = "0170123"
            ' SMS4's Info only builds the URL, so the listener records nothing. Only handynr
            ' appears because every other field is empty.
            Assert.Equal("HTTP://www.sms4.de/cgi-bin/sms_out.pl?handynr=0170123", Message(form, "btnInfo"))
            Assert.Empty(gateway.Requests)
        End Using
    End Sub
End Class
