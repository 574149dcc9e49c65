<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMSTaskForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SMSTaskForm))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tbcProperties = New System.Windows.Forms.TabControl()
        Me.tpProperties = New System.Windows.Forms.TabPage()
        Me.cbServices = New System.Windows.Forms.ComboBox()
        Me.lblService = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.lblSMSText = New System.Windows.Forms.Label()
        Me.lblSender = New System.Windows.Forms.Label()
        Me.lblSendDateTime = New System.Windows.Forms.Label()
        Me.lblSMSType = New System.Windows.Forms.Label()
        Me.lblPhoneNumber = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.cbHTTPS = New System.Windows.Forms.CheckBox()
        Me.txtLength = New System.Windows.Forms.TextBox()
        Me.txtSMSText = New System.Windows.Forms.TextBox()
        Me.txtAltDisplayText = New System.Windows.Forms.TextBox()
        Me.cbSMSType = New System.Windows.Forms.ComboBox()
        Me.txtRufnummer = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.tpProviderParameter = New System.Windows.Forms.TabPage()
        Me.dgProviderParameter = New System.Windows.Forms.DataGridView()
        Me.tpHelp = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblServiceName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.linkServiceURL = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tpInfo = New System.Windows.Forms.TabPage()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCodeplex = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbcProperties.SuspendLayout()
        Me.tpProperties.SuspendLayout()
        Me.tpProviderParameter.SuspendLayout()
        CType(Me.dgProviderParameter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHelp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(297, 429)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(216, 429)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tbcProperties
        '
        Me.tbcProperties.Controls.Add(Me.tpProperties)
        Me.tbcProperties.Controls.Add(Me.tpProviderParameter)
        Me.tbcProperties.Controls.Add(Me.tpHelp)
        Me.tbcProperties.Controls.Add(Me.tpInfo)
        Me.tbcProperties.Location = New System.Drawing.Point(12, 12)
        Me.tbcProperties.Name = "tbcProperties"
        Me.tbcProperties.SelectedIndex = 0
        Me.tbcProperties.Size = New System.Drawing.Size(360, 411)
        Me.tbcProperties.TabIndex = 0
        '
        'tpProperties
        '
        Me.tpProperties.Controls.Add(Me.cbServices)
        Me.tpProperties.Controls.Add(Me.lblService)
        Me.tpProperties.Controls.Add(Me.txtDate)
        Me.tpProperties.Controls.Add(Me.lblSMSText)
        Me.tpProperties.Controls.Add(Me.lblSender)
        Me.tpProperties.Controls.Add(Me.lblSendDateTime)
        Me.tpProperties.Controls.Add(Me.lblSMSType)
        Me.tpProperties.Controls.Add(Me.lblPhoneNumber)
        Me.tpProperties.Controls.Add(Me.lblPassword)
        Me.tpProperties.Controls.Add(Me.cbHTTPS)
        Me.tpProperties.Controls.Add(Me.txtLength)
        Me.tpProperties.Controls.Add(Me.txtSMSText)
        Me.tpProperties.Controls.Add(Me.txtAltDisplayText)
        Me.tpProperties.Controls.Add(Me.cbSMSType)
        Me.tpProperties.Controls.Add(Me.txtRufnummer)
        Me.tpProperties.Controls.Add(Me.txtPassword)
        Me.tpProperties.Controls.Add(Me.lblUsername)
        Me.tpProperties.Controls.Add(Me.txtUsername)
        Me.tpProperties.Location = New System.Drawing.Point(4, 22)
        Me.tpProperties.Name = "tpProperties"
        Me.tpProperties.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProperties.Size = New System.Drawing.Size(352, 385)
        Me.tpProperties.TabIndex = 0
        Me.tpProperties.Text = "Properties"
        Me.tpProperties.UseVisualStyleBackColor = True
        '
        'cbServices
        '
        Me.cbServices.FormattingEnabled = True
        Me.cbServices.Location = New System.Drawing.Point(103, 84)
        Me.cbServices.Name = "cbServices"
        Me.cbServices.Size = New System.Drawing.Size(243, 21)
        Me.cbServices.TabIndex = 3
        Me.cbServices.Text = "SMSOut.de"
        '
        'lblService
        '
        Me.lblService.AutoSize = True
        Me.lblService.Location = New System.Drawing.Point(6, 87)
        Me.lblService.Name = "lblService"
        Me.lblService.Size = New System.Drawing.Size(46, 13)
        Me.lblService.TabIndex = 16
        Me.lblService.Text = "Service:"
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(103, 138)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(243, 20)
        Me.txtDate.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.txtDate, "Format: JJJJ-MM-TT HH:NN:SS")
        '
        'lblSMSText
        '
        Me.lblSMSText.AutoSize = True
        Me.lblSMSText.Location = New System.Drawing.Point(6, 193)
        Me.lblSMSText.Name = "lblSMSText"
        Me.lblSMSText.Size = New System.Drawing.Size(31, 13)
        Me.lblSMSText.TabIndex = 15
        Me.lblSMSText.Text = "Text:"
        '
        'lblSender
        '
        Me.lblSender.AutoSize = True
        Me.lblSender.Location = New System.Drawing.Point(6, 167)
        Me.lblSender.Name = "lblSender"
        Me.lblSender.Size = New System.Drawing.Size(44, 13)
        Me.lblSender.TabIndex = 14
        Me.lblSender.Text = "Sender:"
        '
        'lblSendDateTime
        '
        Me.lblSendDateTime.AutoSize = True
        Me.lblSendDateTime.Location = New System.Drawing.Point(6, 141)
        Me.lblSendDateTime.Name = "lblSendDateTime"
        Me.lblSendDateTime.Size = New System.Drawing.Size(37, 13)
        Me.lblSendDateTime.TabIndex = 13
        Me.lblSendDateTime.Text = "Delay:"
        '
        'lblSMSType
        '
        Me.lblSMSType.AutoSize = True
        Me.lblSMSType.Location = New System.Drawing.Point(6, 114)
        Me.lblSMSType.Name = "lblSMSType"
        Me.lblSMSType.Size = New System.Drawing.Size(60, 13)
        Me.lblSMSType.TabIndex = 12
        Me.lblSMSType.Text = "SMS Type:"
        '
        'lblPhoneNumber
        '
        Me.lblPhoneNumber.AutoSize = True
        Me.lblPhoneNumber.Location = New System.Drawing.Point(6, 61)
        Me.lblPhoneNumber.Name = "lblPhoneNumber"
        Me.lblPhoneNumber.Size = New System.Drawing.Size(55, 13)
        Me.lblPhoneNumber.TabIndex = 11
        Me.lblPhoneNumber.Text = "Recipient:"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(6, 35)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblPassword.TabIndex = 10
        Me.lblPassword.Text = "Password:"
        '
        'cbHTTPS
        '
        Me.cbHTTPS.AutoSize = True
        Me.cbHTTPS.Location = New System.Drawing.Point(103, 362)
        Me.cbHTTPS.Name = "cbHTTPS"
        Me.cbHTTPS.Size = New System.Drawing.Size(140, 17)
        Me.cbHTTPS.TabIndex = 8
        Me.cbHTTPS.Text = "Send SMS over HTTPS"
        Me.cbHTTPS.UseVisualStyleBackColor = True
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(103, 336)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.ReadOnly = True
        Me.txtLength.Size = New System.Drawing.Size(67, 20)
        Me.txtLength.TabIndex = 7
        Me.txtLength.Text = "160"
        '
        'txtSMSText
        '
        Me.txtSMSText.Location = New System.Drawing.Point(103, 190)
        Me.txtSMSText.Multiline = True
        Me.txtSMSText.Name = "txtSMSText"
        Me.txtSMSText.Size = New System.Drawing.Size(243, 140)
        Me.txtSMSText.TabIndex = 7
        '
        'txtAltDisplayText
        '
        Me.txtAltDisplayText.Enabled = False
        Me.txtAltDisplayText.Location = New System.Drawing.Point(103, 164)
        Me.txtAltDisplayText.Name = "txtAltDisplayText"
        Me.txtAltDisplayText.Size = New System.Drawing.Size(243, 20)
        Me.txtAltDisplayText.TabIndex = 6
        '
        'cbSMSType
        '
        Me.cbSMSType.FormattingEnabled = True
        Me.cbSMSType.Items.AddRange(New Object() {"Standard SMS", "Standard SMS with sender", "LowCost SMS without sender", "Maxi-SMS up to 1560 characters"})
        Me.cbSMSType.Location = New System.Drawing.Point(103, 111)
        Me.cbSMSType.Name = "cbSMSType"
        Me.cbSMSType.Size = New System.Drawing.Size(243, 21)
        Me.cbSMSType.TabIndex = 4
        Me.cbSMSType.Text = "Standard SMS"
        '
        'txtRufnummer
        '
        Me.txtRufnummer.Location = New System.Drawing.Point(103, 58)
        Me.txtRufnummer.Name = "txtRufnummer"
        Me.txtRufnummer.Size = New System.Drawing.Size(243, 20)
        Me.txtRufnummer.TabIndex = 2
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(103, 32)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(243, 20)
        Me.txtPassword.TabIndex = 1
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Location = New System.Drawing.Point(6, 9)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(58, 13)
        Me.lblUsername.TabIndex = 1
        Me.lblUsername.Text = "Username:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(103, 6)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(243, 20)
        Me.txtUsername.TabIndex = 0
        '
        'tpProviderParameter
        '
        Me.tpProviderParameter.Controls.Add(Me.dgProviderParameter)
        Me.tpProviderParameter.Location = New System.Drawing.Point(4, 22)
        Me.tpProviderParameter.Name = "tpProviderParameter"
        Me.tpProviderParameter.Padding = New System.Windows.Forms.Padding(3)
        Me.tpProviderParameter.Size = New System.Drawing.Size(352, 385)
        Me.tpProviderParameter.TabIndex = 1
        Me.tpProviderParameter.Text = "Provider Prameter"
        Me.tpProviderParameter.UseVisualStyleBackColor = True
        '
        'dgProviderParameter
        '
        Me.dgProviderParameter.AllowUserToOrderColumns = True
        Me.dgProviderParameter.AllowUserToResizeColumns = False
        Me.dgProviderParameter.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.YellowGreen
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgProviderParameter.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgProviderParameter.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgProviderParameter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.YellowGreen
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgProviderParameter.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgProviderParameter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.YellowGreen
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgProviderParameter.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgProviderParameter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgProviderParameter.Location = New System.Drawing.Point(3, 3)
        Me.dgProviderParameter.Name = "dgProviderParameter"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.YellowGreen
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgProviderParameter.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgProviderParameter.RowHeadersWidth = 25
        Me.dgProviderParameter.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgProviderParameter.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.YellowGreen
        Me.dgProviderParameter.Size = New System.Drawing.Size(346, 379)
        Me.dgProviderParameter.TabIndex = 0
        '
        'tpHelp
        '
        Me.tpHelp.Controls.Add(Me.Panel1)
        Me.tpHelp.Location = New System.Drawing.Point(4, 22)
        Me.tpHelp.Name = "tpHelp"
        Me.tpHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHelp.Size = New System.Drawing.Size(352, 385)
        Me.tpHelp.TabIndex = 3
        Me.tpHelp.Text = "Help"
        Me.tpHelp.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblServiceName)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.linkServiceURL)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(346, 50)
        Me.Panel1.TabIndex = 0
        '
        'lblServiceName
        '
        Me.lblServiceName.AutoSize = True
        Me.lblServiceName.Location = New System.Drawing.Point(55, 6)
        Me.lblServiceName.Name = "lblServiceName"
        Me.lblServiceName.Size = New System.Drawing.Size(111, 13)
        Me.lblServiceName.TabIndex = 22
        Me.lblServiceName.Text = "TaskTools.example"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "URL:"
        '
        'linkServiceURL
        '
        Me.linkServiceURL.AutoSize = True
        Me.linkServiceURL.Location = New System.Drawing.Point(55, 27)
        Me.linkServiceURL.Name = "linkServiceURL"
        Me.linkServiceURL.Size = New System.Drawing.Size(161, 13)
        Me.linkServiceURL.TabIndex = 20
        Me.linkServiceURL.TabStop = True
        Me.linkServiceURL.Text = "http://www.tasktools.example"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Service:"
        '
        'tpInfo
        '
        Me.tpInfo.Controls.Add(Me.LinkLabel3)
        Me.tpInfo.Controls.Add(Me.LinkLabel2)
        Me.tpInfo.Controls.Add(Me.Label1)
        Me.tpInfo.Controls.Add(Me.PictureBox2)
        Me.tpInfo.Controls.Add(Me.Label2)
        Me.tpInfo.Controls.Add(Me.lblCodeplex)
        Me.tpInfo.Controls.Add(Me.LinkLabel1)
        Me.tpInfo.Controls.Add(Me.PictureBox1)
        Me.tpInfo.Location = New System.Drawing.Point(4, 22)
        Me.tpInfo.Name = "tpInfo"
        Me.tpInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInfo.Size = New System.Drawing.Size(352, 385)
        Me.tpInfo.TabIndex = 2
        Me.tpInfo.Text = "Info"
        Me.tpInfo.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(6, 200)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(161, 13)
        Me.LinkLabel3.TabIndex = 9
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "http://www.tasktools.example"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 221)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(141, 13)
        Me.LinkLabel2.TabIndex = 8
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "http://www.vendor.example"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 179)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "by John Sample"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.SMS
        Me.PictureBox2.Location = New System.Drawing.Point(266, 6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Version 1.2"
        '
        'lblCodeplex
        '
        Me.lblCodeplex.AutoSize = True
        Me.lblCodeplex.Location = New System.Drawing.Point(6, 110)
        Me.lblCodeplex.Name = "lblCodeplex"
        Me.lblCodeplex.Size = New System.Drawing.Size(294, 13)
        Me.lblCodeplex.TabIndex = 2
        Me.lblCodeplex.Text = "This project is hosted on Codplex and licensed under MS-PL."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 133)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(159, 13)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://SMSTask.codeplex.com/"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(340, 87)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(93, 429)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 23)
        Me.btnTest.TabIndex = 10
        Me.btnTest.Text = "Test"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'btnInfo
        '
        Me.btnInfo.Location = New System.Drawing.Point(12, 429)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(75, 23)
        Me.btnInfo.TabIndex = 9
        Me.btnInfo.Text = "Info"
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'SMSTaskForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 462)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.tbcProperties)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(400, 500)
        Me.MinimumSize = New System.Drawing.Size(400, 500)
        Me.Name = "SMSTaskForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send SMS"
        Me.tbcProperties.ResumeLayout(False)
        Me.tpProperties.ResumeLayout(False)
        Me.tpProperties.PerformLayout()
        Me.tpProviderParameter.ResumeLayout(False)
        CType(Me.dgProviderParameter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHelp.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpInfo.ResumeLayout(False)
        Me.tpInfo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tbcProperties As System.Windows.Forms.TabControl
    Friend WithEvents tpProperties As System.Windows.Forms.TabPage
    Friend WithEvents cbHTTPS As System.Windows.Forms.CheckBox
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtSMSText As System.Windows.Forms.TextBox
    Friend WithEvents txtAltDisplayText As System.Windows.Forms.TextBox
    Friend WithEvents cbSMSType As System.Windows.Forms.ComboBox
    Friend WithEvents txtRufnummer As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblSMSText As System.Windows.Forms.Label
    Friend WithEvents lblSender As System.Windows.Forms.Label
    Friend WithEvents lblSendDateTime As System.Windows.Forms.Label
    Friend WithEvents lblSMSType As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents cbServices As System.Windows.Forms.ComboBox
    Friend WithEvents lblService As System.Windows.Forms.Label
    Friend WithEvents tpProviderParameter As System.Windows.Forms.TabPage
    Friend WithEvents dgProviderParameter As System.Windows.Forms.DataGridView
    Friend WithEvents tpInfo As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCodeplex As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents tpHelp As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents linkServiceURL As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblServiceName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
