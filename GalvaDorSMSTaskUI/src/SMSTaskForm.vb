''' <summary>
''' A settings dialog for a SQL Server Integration Services task host that sends SMS messages
''' through a pluggable service. The constructor copies the task's saved text fields into the
''' controls. Load then fills the service list and reselects the saved service and message type.
''' Choosing a service sets the shared Service, Type and dtParameter fields. SetService pushes the
''' control values into that service before Test, Info or OK uses it, and OK writes the values back
''' to the task host properties.
''' </summary>
Public Class SMSTaskForm

    
#Region " Declarations "
    Private Services As Services
    ''' <summary>
    ''' Character limit for the selected message type. It stays at 160 until a row of Type is
    ''' picked, and CalculateText counts down from it.
    ''' </summary>
    Private intTextLength As Integer = 160
    Private m_taskHost As Microsoft.SqlServer.Dts.Runtime.TaskHost
    Private Service As IService
    ''' <summary>
    ''' Message types of the current service, bound to cbSMSType. A row index here equals the
    ''' combo's SelectedIndex, and its Name, Value, Length and Sender columns are read.
    ''' </summary>
    Private Type As DataTable
    Private strParameter As String = Nothing
    ''' <summary>
    ''' Provider parameters shown in the grid. SetService serializes this table into
    ''' Service.Parameter, so edits made in the grid are carried along.
    ''' </summary>
    Private dtParameter As DataTable
    ''' <summary>
    ''' Target of linkServiceURL, replaced by SetHelp whenever a service is chosen.
    ''' </summary>
    Private ServiceURL As String = "http://www.tasktools.example"
    Private ServiceHelp As String = Nothing
#End Region

#Region " Initialize "
    Public Sub New(ByVal th As Microsoft.SqlServer.Dts.Runtime.TaskHost, ByVal connection As Microsoft.SqlServer.Dts.Runtime.Connections)

        InitializeComponent()
        Me.m_taskHost = th

        Try
            ' A non-null ServiceName marks a task that was configured before. Otherwise the
            ' parameter table starts as a copy of the service defaults.
            If IsNothing(m_taskHost.Properties("ServiceName").GetValue(m_taskHost)) = False Then
                txtUsername.Text = CType(m_taskHost.Properties("Username").GetValue(m_taskHost), String)
                txtPassword.Text = CType(m_taskHost.Properties("Password").GetValue(m_taskHost), String)
                txtRufnummer.Text = CType(m_taskHost.Properties("Recipient").GetValue(m_taskHost), String)
                txtSMSText.Text = CType(m_taskHost.Properties("Text").GetValue(m_taskHost), String)
                txtDate.Text = CType(m_taskHost.Properties("Delay").GetValue(m_taskHost), String)
                txtAltDisplayText.Text = CType(m_taskHost.Properties("Sender").GetValue(m_taskHost), String)
                cbHTTPS.Checked = CType(m_taskHost.Properties("HTTPS").GetValue(m_taskHost), Boolean)
                strParameter = CType(m_taskHost.Properties("Parameter").GetValue(m_taskHost), String)
                dtParameter = Services.DeserializeObject(strParameter)
            Else
                dtParameter = Service.AdditionalParameter.Copy
            End If
            dgProviderParameter.DataSource = dtParameter
            ' Column widths assume the parameter table has at least three columns.
            dgProviderParameter.Columns(0).Width = 160
            dgProviderParameter.Columns(1).Width = 57
            dgProviderParameter.Columns(2).Width = 160
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " Events "
    Private Sub cbSMSType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSMSType.SelectedIndexChanged
        Try
            ' Changing the type resets the limit and recounts. With Length 160 and a 170-character
            ' text, the counter shows -10 in red.
            intTextLength = Type.Rows(cbSMSType.SelectedIndex)("Length")
            txtLength.Text = Type.Rows(cbSMSType.SelectedIndex)("Length")
            ' The type's Sender value decides whether an alternate sender may be entered.
            txtAltDisplayText.Enabled = Type.Rows(cbSMSType.SelectedIndex)("Sender")
            CalculateText()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' SetService runs first so Service holds the current control values. Each value is then stored
    ''' in the task host property of the same role. The saved ServiceName is what Load uses to
    ''' reselect the service.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SetService()
        m_taskHost.Properties("Username").SetValue(m_taskHost, Service.Username)
        m_taskHost.Properties("Password").SetValue(m_taskHost, Service.Password)
        m_taskHost.Properties("ServiceName").SetValue(m_taskHost, Service.Name)
        m_taskHost.Properties("Recipient").SetValue(m_taskHost, Service.Recipient)
        m_taskHost.Properties("Sender").SetValue(m_taskHost, Service.Sender)
        m_taskHost.Properties("Text").SetValue(m_taskHost, Service.Text)
        m_taskHost.Properties("Delay").SetValue(m_taskHost, Service.Delay)
        m_taskHost.Properties("HTTPS").SetValue(m_taskHost, Service.HTTPS)
        ' Type stores the Value column of the chosen type, not its display name.
        m_taskHost.Properties("Type").SetValue(m_taskHost, Service.Type)
        m_taskHost.Properties("Parameter").SetValue(m_taskHost, Service.Parameter)
        ' Setting DialogResult closes the modal dialog with this result.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub txtSMSText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSMSText.TextChanged
        CalculateText()
    End Sub

    Private Sub CalculateText()
        ' With a limit of 160, a 165-character text shows "-5" on red, and a 150-character text
        ' shows "10" on light gray.
        txtLength.Text = CStr(intTextLength - txtSMSText.Text.Length)
        If intTextLength - txtSMSText.Text.Length < 0 Then
            txtLength.BackColor = Color.Red
        Else
            txtLength.BackColor = Color.LightGray
        End If
    End Sub


    ''' <summary>
    ''' Sends a message with the current, unsaved form values through the selected service and shows
    ''' any non-empty reply.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Try
            SetService()
            Dim result As String = Service.Send()
            If result <> "" And Not IsNothing(result) Then
                MsgBox(result)
            End If

        Catch exp As Exception
            MsgBox("An unexpected error occurred.")
        End Try


    End Sub


    ''' <summary>
    ''' Like Test, but calls the service's Info request with the current form values.
    ''' </summary>
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        Try
            SetService()
            Dim result As String = Service.Info()
            If result <> "" And Not IsNothing(result) Then
                MsgBox(result)
            End If
        Catch exp As Exception
            MsgBox("An unexpected error occurred.")
        End Try
    End Sub

    ''' <summary>
    ''' Binding the names fires cbServices_SelectedIndexChanged. That picks a service and replaces
    ''' dtParameter with the default parameters.
    ''' </summary>
    Private Sub SMSTaskForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Services = New Services
        cbServices.DataSource = Services.Names

        Try
            If IsNothing(m_taskHost.Properties("ServiceName").GetValue(m_taskHost)) = False Then
                ' Reselecting the saved service fires the selection handler again, which resets
                ' the types and parameters. For that reason the type is set afterwards, and the
                ' saved parameter table is restored after that.
                cbServices.SelectedIndex = cbServices.Items.IndexOf(m_taskHost.Properties("ServiceName").GetValue(m_taskHost))
                cbSMSType.SelectedValue = m_taskHost.Properties("Type").GetValue(m_taskHost)
                dtParameter = Services.DeserializeObject(strParameter)
                dgProviderParameter.DataSource = dtParameter
            End If

        Catch exp As Exception
        End Try
    End Sub

#End Region

#Region " Functions "
    ''' <summary>
    ''' The service is matched by name, and the last match wins. If nothing matches, the previous
    ''' Service stays, and SetHelp and SetNewParameter still run on it.
    ''' </summary>
    Private Sub cbServices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbServices.SelectedIndexChanged
        For Each oService As IService In Services.IServices
            If oService.Name = cbServices.SelectedValue Then
                Me.Service = oService
                Type = Service.Types.Get
                cbSMSType.DataSource = Type
                cbSMSType.DisplayMember = "Name"
                cbSMSType.ValueMember = "Value"
            End If
        Next
        SetHelp()
        SetNewParameter()
    End Sub

    Private Sub SetNewParameter()
        ' Copying keeps grid edits out of the service's own default table.
        dtParameter = Service.AdditionalParameter.Copy()

        dgProviderParameter.DataSource = dtParameter
        dgProviderParameter.Columns(0).Width = 160
        dgProviderParameter.Columns(1).Width = 57
        dgProviderParameter.Columns(2).Width = 160
    End Sub


    ''' <summary>
    ''' Needs a selected Service. Each call reserializes the grid table, so the latest parameter
    ''' edits are included.
    ''' </summary>
    Private Sub SetService()
        Service.Username = txtUsername.Text
        Service.Password = txtPassword.Text
        Service.Recipient = txtRufnummer.Text
        Service.Type = CStr(cbSMSType.SelectedValue)
        Service.Text = txtSMSText.Text
        ' The delay is passed on as raw text, with no parsing here.
        Service.Delay = txtDate.Text
        Service.Sender = txtAltDisplayText.Text
        Service.HTTPS = cbHTTPS.Checked
        Service.Parameter = Services.SerializeObject(dtParameter)

    End Sub

    ''' <summary>
    ''' Shows the chosen service's name and link, and keeps ServiceURL in step for the link handler.
    ''' </summary>
    Private Sub SetHelp()
        lblServiceName.Text = Service.Name
        linkServiceURL.Text = Service.ServiceURL
        ServiceURL = Service.ServiceURL
    End Sub
#End Region

    ''' <summary>
    ''' Opens a fixed page in the default browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://smstask.codeplex.com/")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("http://www.tasktools.example")
    End Sub

    ''' <summary>
    ''' Opens whichever address SetHelp stored last, or the initial default if no service has been
    ''' chosen.
    ''' </summary>
    Private Sub linkServiceURL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkServiceURL.LinkClicked
        System.Diagnostics.Process.Start(ServiceURL)
    End Sub
End Class
