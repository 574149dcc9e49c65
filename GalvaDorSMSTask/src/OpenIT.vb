Imports System.Data.DataTable
Imports System.Collections.ArrayList
Imports System

Public Class OpenIT
    Implements IService

    Const strName As String = "OpenIT"
    Const strURL As String = "sms.openit.de/put.php?"
    ''' <summary>
    ''' Unlike URL, ServiceURL includes its scheme, which suggests it is not passed through Web.
    ''' </summary>
    Const strHelp As String = ""
    Const strServiceURL As String = "http://www.openit.de"

    Private dtType As DataTable
    Private arrType As ArrayList = New ArrayList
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

    Public ReadOnly Property Types() As SMSType Implements IService.Types
        Get
            Dim st As SMSType = New SMSType
            ' One entry whose first field is "1"; Send passes the Type property as the "type"
            ' parameter, so a caller can use this value there.
            st.Add("1", "Standard", "160", False)
            Return st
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
    ''' Lists six extra parameter names. All are optional, and each starts with an empty Value in a
    ''' fresh table on every read. If a caller fills Value, serializes the table with
    ''' Services.SerializeObject and assigns the result to Parameter, SetParameter sends every row
    ''' as name=value. "orig" is also added from Sender, so a filled orig row adds that name a
    ''' second time.
    ''' </summary>
    Public ReadOnly Property AdditionalParameter() As DataTable Implements IService.AdditionalParameter
        Get
            Dim addParam As AdditionalParameter = New AdditionalParameter
            addParam.Add("enc", True)
            addParam.Add("maxparts", True)
            addParam.Add("orig", True)
            addParam.Add("personalised", True)
            addParam.Add("project", True)
            addParam.Add("registered_delivery", True)
            Return addParam.Get
        End Get
    End Property

    ''' <summary>
    ''' Same flow as the Clickatell version. Decoding and the cast can throw to the caller, while
    ''' errors inside the row loop are swallowed and keep the rows already added.
    ''' </summary>
    Private Sub SetParameter(ByRef w As Web)
        If Not IsNothing(Parameter) Then
            dtParameter = Services.DeserializeObject(Parameter)
            Try
                If Not IsNothing(dtParameter) Then
                    For Each r As DataRow In dtParameter.Rows
                        w.AddParameter(r("Name").ToString, r("Value").ToString, False)
                    Next
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Clickatell Info, this calls w.Request rather than returning w.URL. It also adds
    ''' debug as the integer 1 before the extra parameters, so the request differs from Send only by
    ''' that one parameter.
    ''' </summary>
    Public Function Info() As Object Implements IService.Info
        Dim w As Web = New Web(URL, HTTPS)
        w.AddParameter("user", Username, True)
        w.AddParameter("pass", Password, True)
        w.AddParameter("orig", Sender, True)
        w.AddParameter("dest", Recipient, True)
        w.AddParameter("type", Type, False)
        w.AddParameter("data", Text, True)
        w.AddParameter("start_date", Delay, False)
        w.AddParameter("debug", 1, False)
        SetParameter(w)
        Return w.Request
    End Function

    ''' <summary>
    ''' Uses the same parameter order as Info, without debug, and returns the result of w.Request.
    ''' </summary>
    Public Function Send() As Object Implements IService.Send
        Dim w As Web = New Web(URL, HTTPS)

        w.AddParameter("user", Username, True)
        w.AddParameter("pass", Password, True)
        w.AddParameter("orig", Sender, True)
        w.AddParameter("dest", Recipient, True)
        w.AddParameter("type", Type, False)
        w.AddParameter("data", Text, True)
        w.AddParameter("start_date", Delay, False)
        SetParameter(w)
        Return w.Request()
    End Function
End Class
