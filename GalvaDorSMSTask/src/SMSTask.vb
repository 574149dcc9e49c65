' An SSIS control-flow task that sends one SMS through a gateway chosen by name at run time.
' Public properties hold the gateway name, credentials, message data, HTTPS flag, delay and a
' serialized extra-parameter string. Execute creates a new Services object and walks its
' IServices. For the first entry whose Name equals ServiceName, it copies the settings onto that
' entry, calls Send and returns the base Execute result. When no service matches, or when any
' exception occurs, an error event is raised and Failure is returned.
Imports System.Web
Imports Microsoft.SqlServer.Dts.Runtime
Imports VB = Microsoft.VisualBasic

''' <summary>
''' The DtsTask attribute registers the display name, description, icon resource and editor type
''' that SSIS uses to present this task.
''' </summary>
<DtsTask( _
    DisplayName:="Task 'Send SMS'", _
    Description:="Send SMS over the Internet", _
    IconResource:="GalvaDor.SMSTask.SMS.ico", _
    UITypeName:="GalvaDor.SMSTask.SMSTaskUI, GalvaDor.DTS.Tasks.SMSTaskUI, Version=1.2.0.0, Culture=Neutral, PublicKeyToken=e29d7b7f099282ca", _
    TaskContact:="Jane Doe, taskvendor.example", _
    RequiredProductLevel:=DTSProductLevel.None, _
    TaskType:="DTS100")> _
Public Class SMSTask
    Inherits Task

    ''' <summary>
    ''' Assigned a new instance at the start of each Execute and read only within that call.
    ''' </summary>
    Private Services As GalvaDor.SMSTask.Services

    Private _Username As String = Nothing
    Public Property Username() As String
        Get
            Return _Username
        End Get
        Set(ByVal Value As String)
            _Username = Value
        End Set
    End Property

    Private _Type As String = Nothing
    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set
    End Property

    Private _Text As String = Nothing
    Public Property Text() As String
        Get
            Return _Text
        End Get
        Set(ByVal Value As String)
            _Text = Value
        End Set
    End Property

    Private _Sender As String = Nothing
    Public Property Sender() As String
        Get
            Return _Sender
        End Get
        Set(ByVal Value As String)
            _Sender = Value
        End Set
    End Property

    Private _Recipient As String = Nothing
    Public Property Recipient() As String
        Get
            Return _Recipient
        End Get
        Set(ByVal Value As String)
            _Recipient = Value
        End Set
    End Property


    Private _Password As String = Nothing
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    Private _ServiceName As String = Nothing
    Public Property ServiceName() As String
        Get
            Return _ServiceName
        End Get
        Set(ByVal Value As String)
            _ServiceName = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialising a Boolean with Nothing gives False, so HTTPS stays off unless it is set.
    ''' </summary>
    Private _HTTPS As Boolean = Nothing
    Public Property HTTPS() As Boolean
        Get
            Return _HTTPS
        End Get
        Set(ByVal Value As Boolean)
            _HTTPS = Value
        End Set
    End Property

    Private _Delay As String = Nothing
    Public Property Delay() As String
        Get
            Return _Delay
        End Get
        Set(ByVal Value As String)
            _Delay = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds the serialized extra-parameter table as a string; Execute hands it unchanged to the
    ''' chosen service, whose SetParameter deserializes it.
    ''' </summary>
    Private _Parameter As String = Nothing
    Public Property Parameter() As String
        Get
            Return _Parameter
        End Get
        Set(ByVal Value As String)
            _Parameter = Value
        End Set
    End Property

    Public Overrides Sub InitializeTask(ByVal connections As Connections, _
                                         ByVal variableDispenser As VariableDispenser, _
                                         ByVal events As IDTSInfoEvents, _
                                         ByVal log As IDTSLogging, _
                                         ByVal eventInfos As EventInfos, _
                                         ByVal logEntryInfos As LogEntryInfos, _
                                         ByVal refTracker As ObjectReferenceTracker)
        MyBase.InitializeTask(connections, variableDispenser, events, log, eventInfos, logEntryInfos, refTracker)
    End Sub

    ''' <summary>
    ''' Adds no checks beyond the base class. An empty ServiceName or recipient therefore passes
    ''' validation and only surfaces during Execute.
    ''' </summary>
    Public Overrides Function Validate(ByVal connections As Connections, _
                                        ByVal variableDispenser As VariableDispenser, _
                                        ByVal componentEvents As IDTSComponentEvents, _
                                        ByVal log As IDTSLogging) As DTSExecResult

        If MyBase.Validate(connections, variableDispenser, componentEvents, log) <> DTSExecResult.Success Then
            componentEvents.FireError(0, "SMSTask", "Base validation failed", "", 0)
            Return DTSExecResult.Failure
        End If
        Return DTSExecResult.Success

    End Function

    ''' <summary>
    ''' Only the first service whose Name equals ServiceName is used, because the Return inside the
    ''' loop ends the method after that single send. The value Send returns is dropped, so the base
    ''' Execute result is returned unless Send throws.
    ''' </summary>
    Public Overrides Function Execute(ByVal connections As Connections, _
                                      ByVal variableDispenser As VariableDispenser, _
                                      ByVal componentEvents As IDTSComponentEvents, _
                                      ByVal log As IDTSLogging, _
                                      ByVal transaction As Object) As DTSExecResult
        Dim Result As DTSExecResult
        Try

            Dim bFound As Boolean = False
            Services = New GalvaDor.SMSTask.Services
            For Each c As GalvaDor.SMSTask.IService In Services.IServices
                ' The comparison uses each service's literal Name, for example "SMS Kaufen" with
                ' its space, so ServiceName has to carry that text.
                If c.Name = ServiceName Then

                    ' All properties except ServiceName are copied before Send, because each
                    ' service builds its request only from its own fields. A property left as
                    ' Nothing reaches the service as Nothing.
                    c.Delay = Delay
                    c.HTTPS = HTTPS
                    c.Password = Password
                    c.Recipient = Recipient
                    c.Sender = Sender
                    c.Text = Text
                    c.Type = Type
                    c.Username = Username

                    c.Parameter = Parameter

                    c.Send()
                    bFound = True
                    Return MyBase.Execute(connections, variableDispenser, componentEvents, log, transaction)
                End If
            Next
            ' Reached only when no service matched, since a match returns from inside the loop.
            If bFound = False Then
                componentEvents.FireError(0, "SMSTask", "You must specify a SMS Service.", "", 0)
                Return DTSExecResult.Failure
            End If

        Catch ex As Exception
            ' An exception from creating Services, copying properties or sending becomes an error
            ' event that carries the exception's message, and the task returns Failure.
            componentEvents.FireError(0, "SMSTask", ex.Message, "", 0)
            Return DTSExecResult.Failure
        End Try

        Return Result

    End Function

End Class
