' Turns the shared settings into a gateway's named fields: Username, Password, AltDisplayText,
' SMSTo, SMSType, SMSText and SendDateTime. Send builds a Web object from the fixed URL and the
' HTTPS flag, adds those seven fields, appends the user's extra rows through SetParameter and
' returns w.Request. Info adds only the login fields, GetAccountData with 1 and the extra rows,
' and it also returns w.Request. Types lists four types coded V1 to V4, two of which set the
' Sender flag.
Imports System.Data

Public Class _SMSOut
    Implements IService

    Private Const strName As String = "SMSOut"
    Private Const strURL As String = "www.smsout.de/client/sendsms.php?"
    Private Const strHelp As String = ""
    Private Const strServiceURL As String = "http://www.smsout.de"

    Private dtType As DataTable
    Private arrType As New ArrayList

    Private strDelay As String = Nothing
    Private bHTTPS As Boolean
    Private strPassword As String = Nothing
    Private strRecipient As String = Nothing
    Private strSender As String = Nothing
    Private strText As String = Nothing
    Private strUsername As String = Nothing
    Private strType As String = Nothing
    Private strParameter As String = Nothing
    Private dtParameter As DataTable

    Public ReadOnly Property Help() As String Implements IService.Help
        Get
            Return strHelp
        End Get
    End Property

    Public ReadOnly Property ServiceURL() As String Implements IService.ServiceURL
        Get
            Return strServiceURL
        End Get
    End Property


    Public Property Delay() As String Implements IService.Delay
        Get
            Return strDelay
        End Get
        Set(ByVal Value As String)
            strDelay = Value
        End Set
    End Property

    Public Property HTTPS() As Boolean Implements IService.HTTPS
        Get
            Return bHTTPS
        End Get
        Set(ByVal Value As Boolean)
            bHTTPS = Value
        End Set
    End Property

    Public ReadOnly Property Name() As String Implements IService.Name
        Get
            Return strName
        End Get
    End Property

    Public Property Password() As String Implements IService.Password
        Get
            Return strPassword
        End Get
        Set(ByVal Value As String)
            strPassword = Value
        End Set
    End Property

    Public Property Recipient() As String Implements IService.Recipient
        Get
            Return strRecipient
        End Get
        Set(ByVal Value As String)
            strRecipient = Value
        End Set
    End Property

    Public Property Sender() As String Implements IService.Sender
        Get
            Return strSender
        End Get
        Set(ByVal Value As String)
            strSender = Value
        End Set
    End Property

    Public Property Text() As String Implements IService.Text
        Get
            Return strText
        End Get
        Set(ByVal Value As String)
            strText = Value
        End Set
    End Property

    ''' <summary>
    ''' Only V2 and V4 pass True for Sender; V1 and V3 leave it at False. V4 allows 1560 characters
    ''' against 160 for the others, and 1560 still fits the Int16 Length column of SMSType.
    ''' </summary>
    Public ReadOnly Property Types() As SMSType Implements IService.Types
        Get
            Dim typeList As New SMSType
            typeList.Add("V1", "Standard", "160")
            typeList.Add("V2", "Standard SMS with sender", "160", True)
            typeList.Add("V3", "LowCost SMS without sender", "160")
            typeList.Add("V4", "Maxi-SMS up to 1560 characters", "1560", True)
            Return typeList
        End Get
    End Property

    Public ReadOnly Property URL() As String Implements IService.URL
        Get
            Return strURL
        End Get
    End Property

    Public Property Username() As String Implements IService.Username
        Get
            Return strUsername
        End Get
        Set(ByVal Value As String)
            strUsername = Value
        End Set
    End Property
    Public Property Type() As String Implements IService.Type
        Get
            Return strType
        End Get
        Set(ByVal Value As String)
            strType = Value
        End Set
    End Property

    Public Property Parameter() As String Implements IService.Parameter
        Get
            Return strParameter
        End Get
        Set(ByVal Value As String)
            strParameter = Value
        End Set
    End Property

    ''' <summary>
    ''' No names are added, so the table from ap.Get names no extra fields. Parameter rows are
    ''' appended by SetParameter regardless.
    ''' </summary>
    Public ReadOnly Property AdditionalParameter() As DataTable Implements IService.AdditionalParameter
        Get
            Dim ap As New AdditionalParameter

            Return ap.Get
        End Get
    End Property

    ''' <summary>
    ''' Deserializes Parameter to a DataTable and adds each row's Name and Value after the fixed
    ''' fields, with False as the third argument. When Parameter is Nothing, nothing extra is added.
    ''' Errors while reading rows are caught, and the rows added before the error remain.
    ''' </summary>
    Private Sub SetParameter(ByRef w As Web)

        If Not IsNothing(Parameter) Then
            dtParameter = CType(Services.DeserializeObject(Parameter), DataTable)
            Try
                If Not IsNothing(dtParameter) Then
                    For Each dr As DataRow In dtParameter.Rows
                        w.AddParameter(dr("Name").ToString, dr("Value").ToString, False)
                    Next
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Unlike Send, this leaves out sender, recipient, type, text and send time. It adds
    ''' GetAccountData with the value 1 after the login fields, then any extra rows from Parameter.
    ''' </summary>
    Public Function Info() As Object Implements IService.Info

        Dim w As New Web(URL, HTTPS)

        w.AddParameter("Username", Username, True)
        w.AddParameter("Password", Password, True)
        w.AddParameter("GetAccountData", 1, False)
        SetParameter(w)

        Return w.Request

    End Function

    ''' <summary>
    ''' Sender goes out as AltDisplayText, Recipient as SMSTo and Delay as SendDateTime. SMSType and
    ''' SendDateTime use False as the third argument and the other five fields use True. Delay is
    ''' passed exactly as set, including Nothing.
    ''' </summary>
    Public Function Send() As Object Implements IService.Send

        Dim w As New Web(URL, HTTPS)

        w.AddParameter("Username", Username, True)
        w.AddParameter("Password", Password, True)
        w.AddParameter("AltDisplayText", Sender, True)
        w.AddParameter("SMSTo", Recipient, True)
        w.AddParameter("SMSType", Type, False)
        w.AddParameter("SMSText", Text, True)
        w.AddParameter("SendDateTime", Delay, False)

        SetParameter(w)

        ' The w.Request result is returned as it is; SMSTask.Execute does not read it.
        Send = w.Request
    End Function

End Class
