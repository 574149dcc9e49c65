Imports Microsoft.SqlServer.Dts.Runtime
Imports Xunit

''' <summary>
''' The task as the SSIS runtime runs it: a TaskHost around an SMSTask, its properties set by name.
''' </summary>
Public Class TaskTests
    Implements IDTSComponentEvents

    ''' <summary>
    ''' Collects each FireError description. Since every test gets a new instance, the list starts
    ''' empty.
    ''' </summary>
    Private ReadOnly errors As New List(Of String)

    Public Sub FireError(ByVal errorCode As Integer, ByVal subComponent As String, ByVal description As String, ByVal helpFile As String, ByVal helpContext As Integer) Implements IDTSComponentEvents.FireError
        errors.Add(description)
    End Sub

    ''' <summary>
    ''' Arguments come as name/value pairs, and an odd count throws at properties(i + 1). Validate
    ''' must pass even for an unknown service, so any failure seen here comes from Execute.
    ''' </summary>
    Private Function Run(ByVal ParamArray properties() As String) As DTSExecResult
        Dim taskHost As New TaskHost With {.InnerObject = New SMSTask, .Name = "Task 'Send SMS'"}
        For i As Integer = 0 To properties.Length - 1 Step 2
            taskHost.Properties(properties(i)).SetValue(taskHost, properties(i + 1))
        Next
        Dim task = CType(taskHost.InnerObject, Task)
        task.InitializeTask(New Connections, New VariableDispenser, Nothing, Nothing, New EventInfos, New LogEntryInfos, New ObjectReferenceTracker)
        Assert.Equal(DTSExecResult.Success, task.Validate(New Connections, New VariableDispenser, Me, Nothing))
        Return task.Execute(New Connections, New VariableDispenser, Me, Nothing, Nothing)
    End Function

    <Fact>
    Public Sub ExecuteSendsTheMessageThroughTheNamedService()
        Using gateway As New GatewayListener
            Dim result = Run("ServiceName", "SMS77", "Username", "me", "Password", "secret", "Recipient", "0170123",
                             "Sender", "Shop", "Type", "quality", "Text", "Hello world", "Delay", "1700000000")
            Assert.Equal(DTSExecResult.Success, result)
            Assert.Empty(errors)
            ' Each value passes through unchanged except that the space in the text becomes +.
            Assert.Equal({"http://gateway.sms77.de/?u=me&p=secret&from=Shop&to=0170123&type=quality&text=Hello+world&delay=1700000000"},
                         gateway.Requests)
        End Using
    End Sub

    <Fact>
    Public Sub UnknownOrEmptyServiceFailsWithoutSending()
        Using gateway As New GatewayListener
            ' A wrong ServiceName and a missing one fail the same way. Each fires exactly one
            ' error, and neither sends anything.
            Assert.Equal(DTSExecResult.Failure, Run("ServiceName", "Nope", "Text", "Hi"))
            Assert.Equal(DTSExecResult.Failure, Run("Text", "Hi"))
            Assert.Equal({"You must specify a SMS Service.", "You must specify a SMS Service."}, errors)
            Assert.Empty(gateway.Requests)
        End Using
    End Sub

    <Fact>
    Public Sub AnExceptionWhileSendingFiresItsMessageAndFails()
        ' The Parameter string is not a serialized table, so sending throws. Execute reports this
        ' as a single error whose text differs from the missing-service message.
        Assert.Equal(DTSExecResult.Failure, Run("ServiceName", "SMS4", "Parameter", "not a parameter table"))
        Assert.Single(errors)
        Assert.NotEqual("You must specify a SMS Service.", errors(0))
    End Sub
End Class
